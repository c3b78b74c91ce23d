<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Borrow
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ExpTm As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RemMacName As System.Windows.Forms.TextBox
    Friend WithEvents RetLic As System.Windows.Forms.Button
    Friend WithEvents BorLic As System.Windows.Forms.Button
    Friend WithEvents CloDia As System.Windows.Forms.Button
    Friend WithEvents Details As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BrUsr As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Borrow))
        Me.Label1 = New System.Windows.Forms.Label
        Me.RemMacName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ExpDt = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RetLic = New System.Windows.Forms.Button
        Me.Details = New System.Windows.Forms.ListBox
        Me.ExpTm = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.BorLic = New System.Windows.Forms.Button
        Me.CloDia = New System.Windows.Forms.Button
        Me.BrUsr = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Borrow from Machine"
        '
        'RemMacName
        '
        Me.RemMacName.Location = New System.Drawing.Point(154, 18)
        Me.RemMacName.Name = "RemMacName"
        Me.RemMacName.Size = New System.Drawing.Size(153, 22)
        Me.RemMacName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(67, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Expiry Date"
        '
        'ExpDt
        '
        Me.ExpDt.AllowDrop = True
        Me.ExpDt.CustomFormat = "yyyy/MM/dd"
        Me.ExpDt.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpDt.Location = New System.Drawing.Point(154, 55)
        Me.ExpDt.Name = "ExpDt"
        Me.ExpDt.Size = New System.Drawing.Size(153, 22)
        Me.ExpDt.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RetLic)
        Me.GroupBox1.Controls.Add(Me.Details)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 185)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Borrowed License Details"
        '
        'RetLic
        '
        Me.RetLic.Location = New System.Drawing.Point(403, 148)
        Me.RetLic.Name = "RetLic"
        Me.RetLic.Size = New System.Drawing.Size(115, 27)
        Me.RetLic.TabIndex = 7
        Me.RetLic.Text = "Return License"
        '
        'Details
        '
        Me.Details.ItemHeight = 16
        Me.Details.Location = New System.Drawing.Point(10, 28)
        Me.Details.Name = "Details"
        Me.Details.Size = New System.Drawing.Size(508, 84)
        Me.Details.TabIndex = 0
        Me.Details.TabStop = False
        '
        'ExpTm
        '
        Me.ExpTm.AllowDrop = True
        Me.ExpTm.CustomFormat = "hh:mm:ss tt"
        Me.ExpTm.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpTm.Location = New System.Drawing.Point(403, 55)
        Me.ExpTm.Name = "ExpTm"
        Me.ExpTm.ShowUpDown = True
        Me.ExpTm.Size = New System.Drawing.Size(106, 22)
        Me.ExpTm.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(317, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Expiry Time"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(509, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 18)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "hh:mm:ss"
        '
        'BorLic
        '
        Me.BorLic.Location = New System.Drawing.Point(38, 305)
        Me.BorLic.Name = "BorLic"
        Me.BorLic.Size = New System.Drawing.Size(90, 26)
        Me.BorLic.TabIndex = 5
        Me.BorLic.Text = "Borrow"
        '
        'CloDia
        '
        Me.CloDia.Location = New System.Drawing.Point(442, 305)
        Me.CloDia.Name = "CloDia"
        Me.CloDia.Size = New System.Drawing.Size(90, 26)
        Me.CloDia.TabIndex = 6
        Me.CloDia.Text = "Close"
        '
        'BrUsr
        '
        Me.BrUsr.Location = New System.Drawing.Point(403, 18)
        Me.BrUsr.Name = "BrUsr"
        Me.BrUsr.Size = New System.Drawing.Size(106, 22)
        Me.BrUsr.TabIndex = 2
        Me.BrUsr.Text = "1"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(317, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 27)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "No. of Users"
        '
        'Borrow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(580, 345)
        Me.Controls.Add(Me.BrUsr)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CloDia)
        Me.Controls.Add(Me.BorLic)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ExpTm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ExpDt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RemMacName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Borrow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Borrow License"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ExpDt As System.Windows.Forms.DateTimePicker
End Class
