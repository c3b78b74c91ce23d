<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalyseTool
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalyseTool))
        Me.TCtrl = New System.Windows.Forms.TabControl
        Me.Analyse_Tool = New System.Windows.Forms.TabPage
        Me.SrvName = New System.Windows.Forms.TextBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ReStart = New System.Windows.Forms.Button
        Me.ClLogFile = New System.Windows.Forms.Button
        Me.VLogFile = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.clos = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.PrCode = New System.Windows.Forms.ComboBox
        Me.BorrowLic = New System.Windows.Forms.Button
        Me.SaveReport = New System.Windows.Forms.Button
        Me.SaveLic = New System.Windows.Forms.Button
        Me.Diagnose = New System.Windows.Forms.Button
        Me.akey = New System.Windows.Forms.TextBox
        Me.result = New System.Windows.Forms.ListBox
        Me.DeleteLic = New System.Windows.Forms.Button
        Me.HostID = New System.Windows.Forms.Button
        Me.InstallKey = New System.Windows.Forms.Button
        Me.Analyse = New System.Windows.Forms.Button
        Me.PrName = New System.Windows.Forms.ComboBox
        Me.PrDesc = New System.Windows.Forms.ComboBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GenPrKey = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.BorrowInfo = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.AbtPage = New System.Windows.Forms.TabPage
        Me.UnRegSSTLM = New System.Windows.Forms.Label
        Me.RegSSTLM = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.SaveLog = New System.Windows.Forms.SaveFileDialog
        Me.TCtrl.SuspendLayout()
        Me.Analyse_Tool.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.AbtPage.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TCtrl
        '
        Me.TCtrl.Controls.Add(Me.Analyse_Tool)
        Me.TCtrl.Controls.Add(Me.AbtPage)
        Me.TCtrl.Location = New System.Drawing.Point(8, 7)
        Me.TCtrl.Margin = New System.Windows.Forms.Padding(4)
        Me.TCtrl.Name = "TCtrl"
        Me.TCtrl.SelectedIndex = 0
        Me.TCtrl.Size = New System.Drawing.Size(793, 662)
        Me.TCtrl.TabIndex = 0
        '
        'Analyse_Tool
        '
        Me.Analyse_Tool.Controls.Add(Me.SrvName)
        Me.Analyse_Tool.Controls.Add(Me.GroupBox7)
        Me.Analyse_Tool.Controls.Add(Me.Button1)
        Me.Analyse_Tool.Controls.Add(Me.PrCode)
        Me.Analyse_Tool.Controls.Add(Me.BorrowLic)
        Me.Analyse_Tool.Controls.Add(Me.SaveReport)
        Me.Analyse_Tool.Controls.Add(Me.SaveLic)
        Me.Analyse_Tool.Controls.Add(Me.Diagnose)
        Me.Analyse_Tool.Controls.Add(Me.akey)
        Me.Analyse_Tool.Controls.Add(Me.result)
        Me.Analyse_Tool.Controls.Add(Me.DeleteLic)
        Me.Analyse_Tool.Controls.Add(Me.HostID)
        Me.Analyse_Tool.Controls.Add(Me.InstallKey)
        Me.Analyse_Tool.Controls.Add(Me.Analyse)
        Me.Analyse_Tool.Controls.Add(Me.PrName)
        Me.Analyse_Tool.Controls.Add(Me.PrDesc)
        Me.Analyse_Tool.Controls.Add(Me.CheckBox1)
        Me.Analyse_Tool.Controls.Add(Me.Label1)
        Me.Analyse_Tool.Controls.Add(Me.GroupBox1)
        Me.Analyse_Tool.Controls.Add(Me.GroupBox3)
        Me.Analyse_Tool.Controls.Add(Me.GroupBox5)
        Me.Analyse_Tool.Controls.Add(Me.Label2)
        Me.Analyse_Tool.Location = New System.Drawing.Point(4, 25)
        Me.Analyse_Tool.Margin = New System.Windows.Forms.Padding(4)
        Me.Analyse_Tool.Name = "Analyse_Tool"
        Me.Analyse_Tool.Padding = New System.Windows.Forms.Padding(4)
        Me.Analyse_Tool.Size = New System.Drawing.Size(785, 633)
        Me.Analyse_Tool.TabIndex = 0
        Me.Analyse_Tool.Text = "Analyse Tool"
        Me.Analyse_Tool.UseVisualStyleBackColor = True
        '
        'SrvName
        '
        Me.SrvName.Location = New System.Drawing.Point(319, 14)
        Me.SrvName.Margin = New System.Windows.Forms.Padding(4)
        Me.SrvName.Name = "SrvName"
        Me.SrvName.Size = New System.Drawing.Size(287, 22)
        Me.SrvName.TabIndex = 47
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ReStart)
        Me.GroupBox7.Controls.Add(Me.ClLogFile)
        Me.GroupBox7.Controls.Add(Me.VLogFile)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.clos)
        Me.GroupBox7.Location = New System.Drawing.Point(628, 460)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(149, 165)
        Me.GroupBox7.TabIndex = 46
        Me.GroupBox7.TabStop = False
        '
        'ReStart
        '
        Me.ReStart.Location = New System.Drawing.Point(11, 17)
        Me.ReStart.Margin = New System.Windows.Forms.Padding(4)
        Me.ReStart.Name = "ReStart"
        Me.ReStart.Size = New System.Drawing.Size(128, 28)
        Me.ReStart.TabIndex = 22
        Me.ReStart.Text = "Release License"
        '
        'ClLogFile
        '
        Me.ClLogFile.Location = New System.Drawing.Point(11, 92)
        Me.ClLogFile.Margin = New System.Windows.Forms.Padding(4)
        Me.ClLogFile.Name = "ClLogFile"
        Me.ClLogFile.Size = New System.Drawing.Size(128, 28)
        Me.ClLogFile.TabIndex = 21
        Me.ClLogFile.Text = "Clear Log File"
        '
        'VLogFile
        '
        Me.VLogFile.Location = New System.Drawing.Point(11, 54)
        Me.VLogFile.Margin = New System.Windows.Forms.Padding(4)
        Me.VLogFile.Name = "VLogFile"
        Me.VLogFile.Size = New System.Drawing.Size(128, 28)
        Me.VLogFile.TabIndex = 20
        Me.VLogFile.Text = "View Log File"
        '
        'GroupBox8
        '
        Me.GroupBox8.Location = New System.Drawing.Point(11, 167)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(149, 158)
        Me.GroupBox8.TabIndex = 19
        Me.GroupBox8.TabStop = False
        '
        'clos
        '
        Me.clos.Location = New System.Drawing.Point(11, 130)
        Me.clos.Margin = New System.Windows.Forms.Padding(4)
        Me.clos.Name = "clos"
        Me.clos.Size = New System.Drawing.Size(128, 28)
        Me.clos.TabIndex = 9
        Me.clos.Text = "Close"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(639, 331)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 28)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Clear"
        '
        'PrCode
        '
        Me.PrCode.Location = New System.Drawing.Point(489, 92)
        Me.PrCode.Margin = New System.Windows.Forms.Padding(4)
        Me.PrCode.Name = "PrCode"
        Me.PrCode.Size = New System.Drawing.Size(116, 24)
        Me.PrCode.TabIndex = 41
        Me.PrCode.Visible = False
        '
        'BorrowLic
        '
        Me.BorrowLic.Location = New System.Drawing.Point(639, 379)
        Me.BorrowLic.Margin = New System.Windows.Forms.Padding(4)
        Me.BorrowLic.Name = "BorrowLic"
        Me.BorrowLic.Size = New System.Drawing.Size(128, 28)
        Me.BorrowLic.TabIndex = 40
        Me.BorrowLic.Text = "Borrow License"
        '
        'SaveReport
        '
        Me.SaveReport.Location = New System.Drawing.Point(639, 292)
        Me.SaveReport.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveReport.Name = "SaveReport"
        Me.SaveReport.Size = New System.Drawing.Size(128, 28)
        Me.SaveReport.TabIndex = 39
        Me.SaveReport.Text = "Save Report"
        '
        'SaveLic
        '
        Me.SaveLic.Location = New System.Drawing.Point(639, 124)
        Me.SaveLic.Margin = New System.Windows.Forms.Padding(4)
        Me.SaveLic.Name = "SaveLic"
        Me.SaveLic.Size = New System.Drawing.Size(128, 28)
        Me.SaveLic.TabIndex = 38
        Me.SaveLic.Text = "Save License"
        '
        'Diagnose
        '
        Me.Diagnose.Location = New System.Drawing.Point(639, 252)
        Me.Diagnose.Margin = New System.Windows.Forms.Padding(4)
        Me.Diagnose.Name = "Diagnose"
        Me.Diagnose.Size = New System.Drawing.Size(128, 28)
        Me.Diagnose.TabIndex = 37
        Me.Diagnose.Text = "Diagnose"
        '
        'akey
        '
        Me.akey.BackColor = System.Drawing.Color.Silver
        Me.akey.Enabled = False
        Me.akey.Location = New System.Drawing.Point(9, 132)
        Me.akey.Margin = New System.Windows.Forms.Padding(4)
        Me.akey.Name = "akey"
        Me.akey.Size = New System.Drawing.Size(607, 22)
        Me.akey.TabIndex = 36
        '
        'result
        '
        Me.result.HorizontalScrollbar = True
        Me.result.ItemHeight = 16
        Me.result.Location = New System.Drawing.Point(9, 173)
        Me.result.Margin = New System.Windows.Forms.Padding(4)
        Me.result.Name = "result"
        Me.result.Size = New System.Drawing.Size(607, 452)
        Me.result.TabIndex = 35
        '
        'DeleteLic
        '
        Me.DeleteLic.Location = New System.Drawing.Point(639, 162)
        Me.DeleteLic.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteLic.Name = "DeleteLic"
        Me.DeleteLic.Size = New System.Drawing.Size(128, 28)
        Me.DeleteLic.TabIndex = 34
        Me.DeleteLic.Text = "Delete License"
        '
        'HostID
        '
        Me.HostID.Location = New System.Drawing.Point(639, 213)
        Me.HostID.Margin = New System.Windows.Forms.Padding(4)
        Me.HostID.Name = "HostID"
        Me.HostID.Size = New System.Drawing.Size(128, 28)
        Me.HostID.TabIndex = 33
        Me.HostID.Text = "System Info"
        '
        'InstallKey
        '
        Me.InstallKey.Location = New System.Drawing.Point(639, 86)
        Me.InstallKey.Margin = New System.Windows.Forms.Padding(4)
        Me.InstallKey.Name = "InstallKey"
        Me.InstallKey.Size = New System.Drawing.Size(128, 28)
        Me.InstallKey.TabIndex = 32
        Me.InstallKey.Text = "Install Key"
        '
        'Analyse
        '
        Me.Analyse.Location = New System.Drawing.Point(639, 48)
        Me.Analyse.Margin = New System.Windows.Forms.Padding(4)
        Me.Analyse.Name = "Analyse"
        Me.Analyse.Size = New System.Drawing.Size(128, 28)
        Me.Analyse.TabIndex = 31
        Me.Analyse.Text = "Analyse Key"
        '
        'PrName
        '
        Me.PrName.Location = New System.Drawing.Point(319, 92)
        Me.PrName.Margin = New System.Windows.Forms.Padding(4)
        Me.PrName.Name = "PrName"
        Me.PrName.Size = New System.Drawing.Size(148, 24)
        Me.PrName.TabIndex = 30
        Me.PrName.Visible = False
        '
        'PrDesc
        '
        Me.PrDesc.Location = New System.Drawing.Point(159, 53)
        Me.PrDesc.Margin = New System.Windows.Forms.Padding(4)
        Me.PrDesc.Name = "PrDesc"
        Me.PrDesc.Size = New System.Drawing.Size(447, 24)
        Me.PrDesc.TabIndex = 29
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(9, 92)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(277, 30)
        Me.CheckBox1.TabIndex = 28
        Me.CheckBox1.Text = "Install or Repair Activation Key"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 53)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 28)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Select Product"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GenPrKey)
        Me.GroupBox1.Location = New System.Drawing.Point(628, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(149, 194)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        '
        'GenPrKey
        '
        Me.GenPrKey.Location = New System.Drawing.Point(11, 10)
        Me.GenPrKey.Margin = New System.Windows.Forms.Padding(4)
        Me.GenPrKey.Name = "GenPrKey"
        Me.GenPrKey.Size = New System.Drawing.Size(128, 28)
        Me.GenPrKey.TabIndex = 48
        Me.GenPrKey.Text = "Generate Key"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Location = New System.Drawing.Point(628, 199)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(149, 167)
        Me.GroupBox3.TabIndex = 44
        Me.GroupBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(11, 167)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(149, 158)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.BorrowInfo)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(628, 367)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(149, 89)
        Me.GroupBox5.TabIndex = 45
        Me.GroupBox5.TabStop = False
        '
        'BorrowInfo
        '
        Me.BorrowInfo.Location = New System.Drawing.Point(11, 50)
        Me.BorrowInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.BorrowInfo.Name = "BorrowInfo"
        Me.BorrowInfo.Size = New System.Drawing.Size(128, 28)
        Me.BorrowInfo.TabIndex = 20
        Me.BorrowInfo.Text = "Borrowed Info"
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(11, 167)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(149, 158)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(288, 28)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "SSTLM Server Name / IP Address:"
        '
        'AbtPage
        '
        Me.AbtPage.Controls.Add(Me.UnRegSSTLM)
        Me.AbtPage.Controls.Add(Me.RegSSTLM)
        Me.AbtPage.Controls.Add(Me.GroupBox9)
        Me.AbtPage.Location = New System.Drawing.Point(4, 25)
        Me.AbtPage.Margin = New System.Windows.Forms.Padding(4)
        Me.AbtPage.Name = "AbtPage"
        Me.AbtPage.Padding = New System.Windows.Forms.Padding(4)
        Me.AbtPage.Size = New System.Drawing.Size(785, 633)
        Me.AbtPage.TabIndex = 1
        Me.AbtPage.Text = "About"
        Me.AbtPage.UseVisualStyleBackColor = True
        '
        'UnRegSSTLM
        '
        Me.UnRegSSTLM.AutoSize = True
        Me.UnRegSSTLM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnRegSSTLM.Location = New System.Drawing.Point(27, 529)
        Me.UnRegSSTLM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UnRegSSTLM.Name = "UnRegSSTLM"
        Me.UnRegSSTLM.Size = New System.Drawing.Size(288, 20)
        Me.UnRegSSTLM.TabIndex = 30
        Me.UnRegSSTLM.Text = "Unregister DALTATO License Manager"
        '
        'RegSSTLM
        '
        Me.RegSSTLM.AutoSize = True
        Me.RegSSTLM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegSSTLM.Location = New System.Drawing.Point(27, 470)
        Me.RegSSTLM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RegSSTLM.Name = "RegSSTLM"
        Me.RegSSTLM.Size = New System.Drawing.Size(271, 20)
        Me.RegSSTLM.TabIndex = 29
        Me.RegSSTLM.Text = "Register DALTATO License Manager"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.PictureBox1)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.lblTitle)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Image1)
        Me.GroupBox9.Location = New System.Drawing.Point(15, 17)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(748, 410)
        Me.GroupBox9.TabIndex = 28
        Me.GroupBox9.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(53, 303)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(261, 75)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Tel: +1-555-0102" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fax : +1-555-0103" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E-mail : sales@vendor-two.example"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(53, 154)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(241, 100)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Tel: +1-555-0100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fax: +1-555-0101" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email: sales@vendor.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Website: www.vendor.example"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(492, 154)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(152, 66)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(255, 87)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(186, 29)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Copyright 2023"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(168, 44)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTitle.Size = New System.Drawing.Size(385, 32)
        Me.lblTitle.TabIndex = 21
        Me.lblTitle.Text = "Manage License Tool V10.00"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(143, 310)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 17)
        Me.Label4.TabIndex = 24
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(492, 310)
        Me.Image1.Margin = New System.Windows.Forms.Padding(4)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(152, 66)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 23
        Me.Image1.TabStop = False
        '
        'AnalyseTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 672)
        Me.Controls.Add(Me.TCtrl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "AnalyseTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage License"
        Me.TCtrl.ResumeLayout(False)
        Me.Analyse_Tool.ResumeLayout(False)
        Me.Analyse_Tool.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.AbtPage.ResumeLayout(False)
        Me.AbtPage.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TCtrl As System.Windows.Forms.TabControl
    Public WithEvents Analyse_Tool As System.Windows.Forms.TabPage
    Public WithEvents AbtPage As System.Windows.Forms.TabPage
    Public WithEvents SrvName As System.Windows.Forms.TextBox
    Public WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Public WithEvents ReStart As System.Windows.Forms.Button
    Public WithEvents ClLogFile As System.Windows.Forms.Button
    Public WithEvents VLogFile As System.Windows.Forms.Button
    Public WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Public WithEvents clos As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents PrCode As System.Windows.Forms.ComboBox
    Public WithEvents BorrowLic As System.Windows.Forms.Button
    Public WithEvents SaveReport As System.Windows.Forms.Button
    Public WithEvents SaveLic As System.Windows.Forms.Button
    Public WithEvents Diagnose As System.Windows.Forms.Button
    Public WithEvents akey As System.Windows.Forms.TextBox
    Public WithEvents result As System.Windows.Forms.ListBox
    Public WithEvents DeleteLic As System.Windows.Forms.Button
    Public WithEvents HostID As System.Windows.Forms.Button
    Public WithEvents InstallKey As System.Windows.Forms.Button
    Public WithEvents PrName As System.Windows.Forms.ComboBox
    Public WithEvents PrDesc As System.Windows.Forms.ComboBox
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents BorrowInfo As System.Windows.Forms.Button
    Public WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblTitle As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Public WithEvents SaveLog As System.Windows.Forms.SaveFileDialog
    Public WithEvents Analyse As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UnRegSSTLM As System.Windows.Forms.Label
    Friend WithEvents RegSSTLM As System.Windows.Forms.Label
    Public WithEvents GenPrKey As System.Windows.Forms.Button
End Class
