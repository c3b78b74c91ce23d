CREATE TABLE Product (ProductName TEXT, Description TEXT, ProductCode TEXT);
INSERT INTO Product VALUES ('Demo', 'Demo Product 1.0', 'D100');
INSERT INTO Product VALUES ('Planner', 'Plant Planner 2.0', 'P200');
INSERT INTO Product VALUES ('Viewer', 'Model Viewer 3.0', 'V300');
