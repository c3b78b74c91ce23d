Partial Public Class ValTools
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PrCode As System.Windows.Forms.ComboBox
    Friend WithEvents PrName As System.Windows.Forms.ComboBox
    Friend WithEvents PrDesc As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IPAd As System.Windows.Forms.TextBox
    Friend WithEvents MacAd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Curr As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ServerName As System.Windows.Forms.TextBox
    Friend WithEvents AnalyzeLicense As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PrCode = New System.Windows.Forms.ComboBox
        Me.PrName = New System.Windows.Forms.ComboBox
        Me.PrDesc = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.IPAd = New System.Windows.Forms.TextBox
        Me.MacAd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Curr = New System.Windows.Forms.DateTimePicker
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.ServerName = New System.Windows.Forms.TextBox
        Me.AnalyzeLicense = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PrCode
        '
        Me.PrCode.Location = New System.Drawing.Point(128, 304)
        Me.PrCode.Name = "PrCode"
        Me.PrCode.Size = New System.Drawing.Size(88, 21)
        Me.PrCode.TabIndex = 20
        Me.PrCode.Visible = False
        '
        'PrName
        '
        Me.PrName.Location = New System.Drawing.Point(8, 304)
        Me.PrName.Name = "PrName"
        Me.PrName.Size = New System.Drawing.Size(112, 21)
        Me.PrName.TabIndex = 19
        Me.PrName.Visible = False
        '
        'PrDesc
        '
        Me.PrDesc.Location = New System.Drawing.Point(120, 16)
        Me.PrDesc.Name = "PrDesc"
        Me.PrDesc.Size = New System.Drawing.Size(296, 21)
        Me.PrDesc.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Select Product"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(232, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 23)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "IP Address"
        '
        'IPAd
        '
        Me.IPAd.Location = New System.Drawing.Point(320, 48)
        Me.IPAd.Name = "IPAd"
        Me.IPAd.Size = New System.Drawing.Size(96, 20)
        Me.IPAd.TabIndex = 22
        Me.IPAd.Text = ""
        '
        'MacAd
        '
        Me.MacAd.Location = New System.Drawing.Point(120, 80)
        Me.MacAd.Name = "MacAd"
        Me.MacAd.Size = New System.Drawing.Size(296, 20)
        Me.MacAd.TabIndex = 24
        Me.MacAd.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "MAC Address"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Current DateTime"
        '
        'Curr
        '
        Me.Curr.CustomFormat = "yyyy/MM/dd hh:mm:ss tt"
        Me.Curr.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Curr.Location = New System.Drawing.Point(120, 112)
        Me.Curr.Name = "Curr"
        Me.Curr.Size = New System.Drawing.Size(296, 20)
        Me.Curr.TabIndex = 26
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 144)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(112, 23)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Check License"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(296, 184)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(112, 23)
        Me.Button2.TabIndex = 28
        Me.Button2.Text = "Close"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 184)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 23)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "Release License"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 144)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 23)
        Me.Button4.TabIndex = 30
        Me.Button4.Text = "Check Connection"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(152, 144)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(112, 23)
        Me.Button6.TabIndex = 32
        Me.Button6.Text = "Check Product"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(152, 184)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(112, 23)
        Me.Button8.TabIndex = 34
        Me.Button8.Text = "Terminate SSTLM"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Server Name"
        '
        'ServerName
        '
        Me.ServerName.Location = New System.Drawing.Point(120, 48)
        Me.ServerName.Name = "ServerName"
        Me.ServerName.Size = New System.Drawing.Size(96, 20)
        Me.ServerName.TabIndex = 36
        Me.ServerName.Text = ""
        '
        'AnalyzeLicense
        '
        Me.AnalyzeLicense.Location = New System.Drawing.Point(8, 224)
        Me.AnalyzeLicense.Name = "AnalyzeLicense"
        Me.AnalyzeLicense.Size = New System.Drawing.Size(112, 23)
        Me.AnalyzeLicense.TabIndex = 29
        Me.AnalyzeLicense.Text = "Analyze License"
        '
        'ValTool
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(430, 264)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ServerName, Me.Label5, Me.Button8, Me.Button6, Me.Button4, Me.Button3, Me.Button2, Me.Button1, Me.Curr, Me.Label4, Me.MacAd, Me.Label3, Me.IPAd, Me.Label2, Me.PrCode, Me.PrName, Me.PrDesc, Me.Label1, Me.AnalyzeLicense})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "_ValTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validation Tool"
        Me.ResumeLayout(False)

    End Sub

End Class
