' Implements a Windows form for querying and managing product licenses held by a license server.
' Most actions build a comma-separated command, send it with StartClient to the server in
' LicServer, and treat any reply containing "Error" as a failure to show the user; otherwise they
' split the reply and append the pieces to the result list box. Selecting a product runs
' RefreshInput, which loads the server's license details into shared globals (ProductKey,
' ActivationKey, QidBin and others) that the borrow, info and validation handlers read, with "Nil"
' marking an absent value. Editing the server name runs Init, which resets those globals, so
' PrNameReg stays empty and product actions fail input_ok until a product is selected again. Other
' handlers save the list or server troubleshooting data to text files, read or delete the local
' log, and register or unregister the license service with shell commands.
Imports Microsoft.VisualBasic.Compatibility

Public Class AnalyseTool
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
         
    End Sub

    ''' <summary>
    ''' Asks the server for its machine information and lists it. The machine name shown is the
    ''' LicServer text itself, not a reply field.
    ''' </summary>
    Private Sub hid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As String, result As String
        Dim ln() As String
        Try
            ' Only the server name is checked, because the MACHINE_INFO command carries no product
            ' argument.
            If LicServer = "" Then 'Msg to enter Lic server name
                MsgBox("SSTLM Server Name / IP Address is required.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
                Exit Sub
            End If
            cmd = MACHINE_INFO
            result = StartClient(LicServer, cmd)
            ' Any occurrence of "Error" anywhere in the reply counts as a failure, and the
            ' "Error," prefix is stripped before display. Every server call on this form uses this
            ' same test.
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ' For a reply "a,b,c", the MAC line shows "c" and the IP line shows "b". A reply with
            ' fewer than three fields throws on the index, and the Catch below shows that message.
            ln = result.Split(",")
            Me.result.Items.Add("Machine Name: " & LicServer)
            Me.result.Items.Add("MAC Address: " & ln(2))
            Me.result.Items.Add("IP Address: " & ln(1))
            Me.result.Items.Add("")
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the selected product's license on the server after a Yes/No confirmation. The
    ''' command carries the product's registry path and the Windows user name from the environment.
    ''' </summary>
    Private Sub delkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Pstr As String
        Dim cmd As String
        Dim result As String
        Try
            If input_ok() = 0 Then 'Msg to enter Lic server name
                Exit Sub
            End If
            'permission to delete license
            Dim resp As MsgBoxResult
            Pstr = "Delete the License information completely. Really want to proceed?."
            resp = MsgBox(Pstr, MsgBoxStyle.Critical + MsgBoxStyle.YesNo, Description)
            If resp <> MsgBoxResult.Yes Then Exit Sub
            cmd = DELETE_REMOTE_LICENSE & "," & PrNameReg & "," & Environ("UserName")
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ' Only the exact reply "TRUE" counts as removed; any other reply without "Error" ends
            ' silently.
            If result = "TRUE" Then
                MsgBox("License removed completely for " & _ProductDesc, MsgBoxStyle.Information, Description)
                'enable borrow button
                BorrowLic.Enabled = True
                ' RefreshInput disables BorrowLic and then sets it again from the reloaded keys,
                ' so the Enabled = True above lasts only when the reload stops early.
                RefreshInput()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub
	 Private Sub clos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns False through the Exit Function default when input_ok fails, or through Return 0 for
    ''' the two rejected key states. Both keys "Nil" means no license; a product key without an
    ''' activation key means it is not activated. Every other state returns True, including a
    ''' borrowed license where only the activation key is present.
    ''' </summary>
    Public Function ValidateProduct() As Boolean
        Try
            If input_ok() = 0 Then Exit Function 'check for valid param
            If ProductKey = "Nil" And ActivationKey = "Nil" Then
                MsgBox("License for the selected product not available", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
                Return 0
            ElseIf ProductKey <> "Nil" And ActivationKey = "Nil" Then
                MsgBox("Activation Key is not available for the selected product", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
                Return 0
            End If
            Return 1
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Checks the server name first and then the product path, and shows a message only for the
    ''' first missing value. The 0 and 1 returns become False and True, so callers that test "= 0"
    ''' see a failure as 0.
    ''' </summary>
    Function input_ok() As Boolean
        '*** 1 - LicServer
        If LicServer = "" Then 'Msg to enter Lic server name
            MsgBox("SSTLM Server Name / IP Address is required.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Return 0
        End If
        '*** 2 - PrnameReg
        If PrNameReg = "" Then 'Msg to select a product name
            MsgBox("Product not selected.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Return 0
        End If
        Return 1
    End Function
    ''' <summary>
    ''' Loads the selected product's license state from the server into the shared globals and sets
    ''' the borrow buttons to match. It always returns "", so callers use it only for its side
    ''' effects.
    ''' </summary>
    Function RefreshInput() As String
        Dim cmd As String, result As String, ln() As String

        ' Returns early while no product is selected, which happens when Load sets SelectedIndex
        ' to -1.
        If PrDesc.SelectedIndex < 0 Then Return ""
        'The following 3 global vars are used for module specific functions
        _ProductName = PrName.Items(PrDesc.SelectedIndex)
        _ProductDesc = PrDesc.Items(PrDesc.SelectedIndex)
        _ProductCode = PrCode.Items(PrDesc.SelectedIndex)
        ' For a product name "Cad", this gives "SOFTWARE\CAD"; every product command on this form
        ' sends this path.
        PrNameReg = "SOFTWARE\" & _ProductName.ToUpper
        LicServer = SrvName.Text
        If (input_ok() = 0) Then Return "" 'A check for all values

        ' Borrow stays disabled unless a full reply is parsed below, so an error reply or a short
        ' reply leaves it off.
        BorrowLic.Enabled = False
        SaveLic.Enabled = True
        cmd = GET_FULL_DETAILS & "," & PrNameReg
        result = StartClient(LicServer, cmd)
        If result.IndexOf("Error") <> -1 Then
            MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
            Return ""
        End If
        ln = result.Split(",")
        ' Eleven fields (indexes 0 to 10) are needed. UBound is one less than the field count, so
        ' a reply with ten fields gives 9 and is rejected.
        If UBound(ln) < 10 Then
            MsgBox("Error, something wrong! Not all required values are received - " & result, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Return ""
        End If
            ' The position of each field in the reply fixes its meaning, so the server's field
            ' order must match these assignments.
            ProductKey = ln(0)
            ActivationKey = ln(1)
            Pkey = ln(2)
            QidBin = ln(3)
            BorrowedTo = ln(4)
            BorrowedFrom = ln(5)
            RmachineName = ln(6)
            RMacAddress = ln(7)
            RmachineIP = ln(8)
            MPusr = ln(9)
            BrQid = ln(10)

            If ProductKey = "Nil" Then
                GenPrKey.Text = "Generate Key"
            Else
                GenPrKey.Text = "Show Key"
            End If

            ' A product key without an activation key enables Borrow, and the click handler then
            ' tells the user to delete that license first. With both keys Borrow is disabled.
            ' Without a product key Borrow is enabled, whether or not a license is borrowed.
            If ProductKey <> "Nil" And ActivationKey = "Nil" Then
                'Enabling borrow button
                BorrowLic.Enabled = True
            ElseIf ProductKey <> "Nil" And ActivationKey <> "Nil" Then
                BorrowLic.Enabled = False
            Else 'Borrowed license
                BorrowLic.Enabled = True
            End If

            ' A missing product key with an activation key present is the borrowed state, so the
            ' button offers to return the license.
            If (ProductKey = "Nil" And ActivationKey <> "Nil") Then
                BorrowLic.Text = "Return License"
            Else
                BorrowLic.Text = "Borrow License"
            End If

            ' Borrow info is offered when any of the three borrow-related fields holds a value.
            If (QidBin <> "Nil" Or BorrowedTo <> "Nil" Or BorrowedFrom <> "Nil") Then
                BorrowInfo.Enabled = True
            Else
                BorrowInfo.Enabled = False
            End If
            Return ""
    End Function
    ''' <summary>
    ''' Setting SrvName.Text raises TextChanged, which runs Init if the text changes, and Init runs
    ''' again at the end anyway. Setting SelectedIndex to -1 can raise SelectedIndexChanged, but
    ''' RefreshInput returns at once for a negative index.
    ''' </summary>
    Private Sub AnalyseTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Analyse_Database()
        Me.akey.BackColor = Color.Silver
        Me.akey.Enabled = False
        ' SaveLog is shared by SaveLic and SaveReport. Because CheckFileExists is False, a file
        ' name that does not exist yet can be chosen for output.
        Me.SaveLog.CheckFileExists = False
        Me.SaveLog.DefaultExt = "txt"
        Me.SaveLog.Filter = "Text Files *.txt|*.txt"
        Me.SaveLog.FileName = ""
        Me.CheckBox1.Checked = False
        Me.akey.Enabled = False
        Me.akey.Text = ""
        Me.PrDesc.SelectedIndex = -1
        Me.SrvName.Text = MachineName
        Init()
    End Sub
    Private Sub ClLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Puts every shared license field back to the state before any product was loaded. Key and
    ''' borrow fields use "Nil", the value the handlers compare against, and the machine and user
    ''' fields use "".
    ''' </summary>
    Sub Init()
        LicServer = ""
        ProductKey = "Nil"
        ActivationKey = "Nil"
        Pkey = "Nil"
        BorrowedTo = "Nil"
        QidBin = "Nil"
        RmachineName = ""
        RMacAddress = ""
        RmachineIP = ""
        BrQid = ""
        MPusr = ""
        BorrowedFrom = "Nil"
        PrNameReg = ""
        _ProductName = ""
        _ProductDesc = ""
        _ProductCode = ""
        ' LicServer is taken from the text box here, so the server typed so far becomes the target
        ' without a product being selected.
        If Me.SrvName.Text <> "" Then LicServer = Me.SrvName.Text
        Me.PrDesc.Text = ""
        Me.BorrowLic.Enabled = False
        Me.BorrowLic.Text = "Borrow License"
        Me.BorrowInfo.Enabled = False
        Me.SaveLic.Enabled = True
        Me.result.Items.Clear()
        Label3.Text = "Copyright © " & CStr(Now.Year)
    End Sub
    ''' <summary>
    ''' End stops the whole application at once, not just this form.
    ''' </summary>
    Private Sub clos_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clos.Click
		End
    End Sub

    ''' <summary>
    ''' Lists the product's analysis summary, one line per current license user, and the number of
    ''' free licenses. It sends two server commands, and the second runs only if the first succeeds.
    ''' </summary>
    Private Sub Analyse_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Analyse.Click
        Dim cmd As String, result As String, ln() As String
        Dim ll() As String, lr() As String
        Dim TotalField As Short, FreeLicenses As Short
        Dim var As String
        Try
            If input_ok() = 0 Then Exit Sub
            cmd = GET_ANALYSIS_RESULTS & "," & PrNameReg
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ' Fields 1 to 6 of the summary are listed as they arrive; field 0 is not shown.
            ln = result.Split(",")
            Me.result.Items.Add("Product :" & _ProductDesc)
            Me.result.Items.Add(ln(1))
            Me.result.Items.Add(ln(2))
            Me.result.Items.Add(ln(3))
            Me.result.Items.Add(ln(4))
            Me.result.Items.Add(ln(5))
            Me.result.Items.Add(ln(6))
            Me.result.Items.Add("-------------------------------------------------------------------------------------------------------")
            cmd = LICENSE_USAGE_DETAILS & "," & PrNameReg
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ' The usage reply is a list of ";"-separated records. Each record except the last is
            ' "machine,?,user", and the last element is the count of licenses in use. For example,
            ' "h1,x,u1;h2,x,u2;2" lists two users and gives a count of 2.
            ll = result.Split(";")
            If ll(0) <> "" Then
                ' The loop stops before the last element because that element is the count, not a
                ' record.
                For j As Integer = 0 To UBound(ll) - 1
                    lr = ll(j).Split(",")
                    Dim lRMachineName As String
                    Try
                        ' The first field of the record is resolved through DNS to a host name. If
                        ' the lookup fails, the raw value is shown instead.
                        lRMachineName = System.Net.Dns.GetHostEntry(lr(0)).HostName
                    Catch ex As Exception
                        lRMachineName = lr(0)
                    End Try
                    var = "Machine = " & lRMachineName & " UserName = " & lr(2) & " No. of license = 1"
                    Me.result.Items.Add(var)
                Next
            End If
            ' The total is read from the second-to-last summary field. IndexOf(":") + 2 skips the
            ' colon and the character after it, so "Total: 10" gives "10".
            TotalField = UBound(ln) - 1
            Dim str As String = ln(TotalField). _
                Substring(ln(TotalField).IndexOf(":") + 2).Trim
            ' Free licenses are the total minus the in-use count. Text that is not numeric makes
            ' Convert throw, and the message is shown by the Catch.
            FreeLicenses = Convert.ToInt16(str) - Convert.ToInt16(ll(UBound(ll)))
            Me.result.Items.Add("No. of free license(s) = " & FreeLicenses)
            Me.result.Items.Add("-------------------------------------------------------------------------------------------------------")
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

   Private Sub PrDesc_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrDesc.SelectedIndexChanged
        RefreshInput()
    End Sub

    ''' <summary>
    ''' Writes the server's troubleshooting data to a text file that the user chooses.
    ''' </summary>
    Private Sub SaveLic_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLic.Click
        Dim fname As String
        ' The file number is taken before the Try so the Catch can close the file too.
        Dim FreeN As Integer = FreeFile()
        Dim i As Integer
        Dim result As String
        Dim ln() As String
        Dim cmd As String
        Try
            If input_ok() = 0 Then Exit Sub
            cmd = TROUBLE_SHOOT_INFO & "," & PrNameReg
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ' The server is queried before the save dialog opens, so an error reply stops the save
            ' without prompting.
            If Me.SaveLog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If Me.SaveLog.FileName = "" Then Exit Sub
            fname = Me.SaveLog.FileName
            FileOpen(FreeN, fname, OpenMode.Output, OpenAccess.Write)
            ln = result.Split(",")
            ' Each comma field is written as its own line, except the last field.
            For i = 0 To UBound(ln) - 1
                PrintLine(FreeN, ln(i))
            Next
            FileClose(FreeN)
        Catch ex As System.Exception
            FileClose(FreeN)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Delete License button and does the same steps as delkey_Click: confirm, send the
    ''' delete command, and reload on a "TRUE" reply.
    ''' </summary>
    Private Sub DeleteLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteLic.Click
        Dim Pstr As String
        Dim cmd As String
        Dim result As String
        Try
            If input_ok() = 0 Then Exit Sub
            'permission to delete license
            Dim resp As MsgBoxResult
            Pstr = "Delete the License information completely. Really want to proceed?."
            resp = MsgBox(Pstr, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Description)
            If resp <> MsgBoxResult.Yes Then Exit Sub
            cmd = DELETE_REMOTE_LICENSE & "," & PrNameReg & "," & Environ("UserName")
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            If result = "TRUE" Then
                MsgBox("License removed completely for " & _ProductDesc, MsgBoxStyle.Information, Description)
                'enable borrow button
                BorrowLic.Enabled = True
                RefreshInput()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the Host ID button by sending MACHINE_INFO. It shows field 2 as the MAC address and
    ''' field 1 as the IP address.
    ''' </summary>
    Private Sub HostID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HostID.Click
        Dim cmd As String, result As String
        Dim ln() As String
        Try
            If LicServer = "" Then 'Msg to enter Lic server name
                MsgBox("SSTLM Server Name / IP Address is required.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
                Exit Sub
            End If
            cmd = MACHINE_INFO
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ln = result.Split(",")
            Me.result.Items.Add("Machine Name: " & LicServer)
            Me.result.Items.Add("MAC Address: " & ln(2))
            Me.result.Items.Add("IP Address: " & ln(1))
            Me.result.Items.Add("")
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the double-clicked list line in an InputBox so its text can be selected and copied.
    ''' The value returned by the box is ignored.
    ''' </summary>
    Private Sub result_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles result.DoubleClick
        Dim fld() As String
        If result.SelectedIndex < 0 Then Exit Sub
        ' For a "label: value" line, all the text after the first colon is prefilled so it can be
        ' copied. A line with no colon shows the whole line.
        fld = Split(result.Items(result.SelectedIndex), ":", 2)
        If UBound(fld) > 0 Then
            ' Trim removes the space that usually follows the colon in lines such as "MAC Address:
            ' x".
            InputBox(fld(0), fld(0), Trim(fld(1)))
        Else
            InputBox(fld(0), fld(0), fld(0))
        End If
    End Sub

    ''' <summary>
    ''' Sends a diagnose command that also carries the product code, and lists the non-empty fields
    ''' of the reply.
    ''' </summary>
    Private Sub Diagnose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Diagnose.Click
        Dim cmd As String, result As String, ln() As String
        Try
            If input_ok() = 0 Then Exit Sub
            cmd = DIAGNOSE_PRODUCT & "," & PrNameReg & "," & _ProductCode
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ln = result.Split(",")
            ' The last comma field is skipped and empty fields are dropped. Each listed value is
            ' trimmed.
            For i As Integer = 0 To UBound(ln) - 1
                If ln(i) <> "" Then Me.result.Items.Add(Trim(ln(i)))
            Next
            Me.result.Items.Add("")
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every line of the result list to a text file, in order. Nothing happens when the list
    ''' is empty.
    ''' </summary>
    Private Sub SaveReport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveReport.Click
        Dim FreeN As Integer = FreeFile()
        Dim fname As String, i As Integer
        Try
            If result.Items.Count = 0 Then Exit Sub
            If Me.SaveLog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If Me.SaveLog.FileName = "" Then Exit Sub
            fname = Me.SaveLog.FileName
            FileOpen(FreeN, fname, OpenMode.Output, OpenAccess.Write)
            For i = 0 To result.Items.Count - 1
                PrintLine(FreeN, result.Items(i))
            Next
            FileClose(FreeN)
        Catch ex As System.Exception
            FileClose(FreeN)
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

   
   ''' <summary>
   ''' Clears only the displayed list; no license state is changed.
   ''' </summary>
   Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        result.Items.Clear()
    End Sub

    ''' <summary>
    ''' Chooses the borrow action from the key state loaded by RefreshInput. Only the two states
    ''' without a product key open the Borrow dialog.
    ''' </summary>
    Private Sub BorrowLic_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrowLic.Click
        Try
            Dim Frm As New Borrow
            If input_ok() = 0 Then Exit Sub
            If (ProductKey <> "Nil" And ActivationKey = "Nil") Then
                MsgBox("Product Key for the original license is available without ActivationKey. Use Delete License, if you wish to Borrow", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            ElseIf (ProductKey <> "Nil" And ActivationKey <> "Nil") Then
                MsgBox("Original license for the selected product is available in this machine.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            ElseIf (ProductKey = "Nil" And ActivationKey <> "Nil") Then
                ' Product key missing with an activation key present is the borrowed state, so the
                ' dialog is opened with BorrowedLicense set.
                Frm.BorrowedLicense = True
                Frm.ShowDialog()
            Else
                ' Both keys "Nil": the dialog opens with default settings.
                Frm.ShowDialog()
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Shows borrow details, taking one of two paths. On a machine holding a borrowed license, it
    ''' shows the expiry date and the user count. On the lending machine, it lists where the license
    ''' was lent.
    ''' </summary>
    Private Sub BorrowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrowInfo.Click
        Dim cmd As String, result As String, ln() As String
        Dim usr As Integer
        Try
            If input_ok() = 0 Then Exit Sub
            If (ProductKey = "Nil" And ActivationKey <> "Nil") Then 'borrowed license
                ' MPusr is parsed as hexadecimal through the "&H" prefix and a fixed offset is
                ' applied to the result. When MPusr is empty, usr stays 0.
                If MPusr <> "" Then usr = Int(CLng("&H" & MPusr) - 6078 + 1234)
                cmd = GET_BORROWED_INFO & "," & PrNameReg
                result = StartClient(LicServer, cmd)
                If result.IndexOf("Error") <> -1 Then
                    MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                    Exit Sub
                End If
                Me.result.Items.Add("Borrowed License Information")
                Me.result.Items.Add("------------------------------------------------")
                Me.result.Items.Add("Product Desc = " & _ProductDesc)
                ' The whole reply to GET_BORROWED_INFO is shown as the expiry value without being
                ' split.
                Me.result.Items.Add("Expires on = " & result)
                Me.result.Items.Add("No. of Users = " & usr)
                Me.result.Items.Add("Borrowed from = " & BorrowedFrom)
                Me.result.Items.Add("")
                Exit Sub
            End If
            ' On the lending path, both Pkey and QidBin must hold values because both are sent in
            ' the GET_BORROWED_LIST command.
            If Pkey = "Nil" Then
                MsgBox("Error, Product Information altered/damaged. Use Diagnose to produce report", MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            If QidBin = "Nil" Then
                MsgBox("Product license is not borrowed to any machine.", MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            cmd = GET_BORROWED_LIST & "," & QidBin & "," & Pkey
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            ln = result.Split(",")
            ' Unlike the other listings on this form, this loop includes the last comma field.
            For i As Integer = 0 To UBound(ln)
                Me.result.Items.Add(ln(i))
            Next
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Releases a license held for the product on the server. The reply is passed to Decode, and a
    ''' result of 1 is reported as a release. This handler has no Try, so an exception from these
    ''' calls is not caught here.
    ''' </summary>
    Private Sub ReStart_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReStart.Click
        Dim cmd As String, result As String
        If input_ok() = 0 Then Exit Sub 'check for valid param
        cmd = RELEASE_LICENSE & "," & PrNameReg & "," & Environ("UserName")
        result = StartClient(LicServer, cmd)
        If result.IndexOf("Error") <> -1 Then
            MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
            Exit Sub
        End If
        If Decode(result) = 1 Then
            MsgBox("License released for " & _ProductDesc, MsgBoxStyle.Information, Description)
        Else
            MsgBox("No locked license for " & _ProductDesc & " is available to release.", MsgBoxStyle.Information, Description)
        End If
    End Sub

    ''' <summary>
    ''' Lists the log file from the App folder, so it runs only when the server name matches this
    ''' machine's name, compared without regard to case.
    ''' </summary>
    Private Sub VLogFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VLogFile.Click
        Try
            Dim FreeN As Integer = FreeFile()
            Dim fname As String, InString As String = ""
            ' LicServer is updated from the text box directly, without reloading product state.
            LicServer = Me.SrvName.Text
            If LicServer.ToLower <> MachineName.ToLower Then
                MsgBox("View Log command cannot read log file from remote machine " & LicServer, MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            If Not (System.IO.File.Exists(App & "\SSTLM.log")) Then
                MsgBox("SSTLM Log file does not exists.", MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
            fname = App & "\SSTLM.log"
            FileOpen(FreeN, fname, OpenMode.Input, OpenAccess.Read)
            Me.result.Items.Add("Showing contents of SSTLM log file ")
            Me.result.Items.Add(fname)
            Me.result.Items.Add("from machine " & MachineName)
            Me.result.Items.Add("-----------------------------------------------------------------------")
            ' Empty lines are skipped, so the listing may have fewer lines than the file.
            While (EOF(FreeN) = False)
                InString = LineInput(FreeN)
                If InString <> "" Then Me.result.Items.Add(InString)
            End While
            FileClose(FreeN)
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
        End Try
    End Sub

    ''' <summary>
    ''' On this machine, clears the list and deletes the local log file. For a remote server, sends
    ''' DELETE_LOG with the current product path and user name. A successful remote delete shows no
    ''' message.
    ''' </summary>
    Private Sub ClLogFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClLogFile.Click
        Dim cmd As String, result As String
        LicServer = Me.SrvName.Text
        If LicServer.ToLower = MachineName.ToLower Then
            Try
                Me.result.Items.Clear()
                If (System.IO.File.Exists(App & "\SSTLM.log")) Then
                    System.IO.File.Delete(App & "\SSTLM.log")
                End If
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
            End Try
        Else
            cmd = DELETE_LOG & "," & PrNameReg & "," & Environ("UserName")
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Installs the typed activation key for the current product on the server. The box must be
    ''' checked and the key text non-empty.
    ''' </summary>
    Private Sub InstallKey_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InstallKey.Click
        Dim cmd As String, result As String
        Try
            If CheckBox1.Checked = False Or akey.Text = "" Then
                MsgBox("Product not selected or Activation Key not entered", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
                Exit Sub
            End If
            ' The key is placed in a comma-separated command, so a comma inside the key text would
            ' add an extra field.
            cmd = INSTALL_LICENSE & "," & PrNameReg & "," & akey.Text & "," & Environ("UserName")
            result = StartClient(LicServer, cmd)
            If result.IndexOf("Error") <> -1 Then
                MsgBox(result.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            Else
                MsgBox("Installed successfully", MsgBoxStyle.Information, Description)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
        End Try
    End Sub

	 ''' <summary>
	 ''' After a Yes, stops the service and then uninstalls it. Shell is called with Wait set to
	 ''' True, so each hidden command finishes before the next one starts.
	 ''' </summary>
	 Private Sub UnRegSSTLM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnRegSSTLM.Click
        If Not (System.IO.File.Exists(App & "\SSTLM.exe")) Then
            MsgBox("DALTATO License Manager executable is not available in this machine to unregister", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Exit Sub
        Else
            Dim resp As MsgBoxResult
            resp = MsgBox("Remove the SSTLM Service from the Control Panel Service. Really want to proceed", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "SSTLM Service")
            If resp = MsgBoxResult.Yes Then
                Shell("cmd.exe /c net stop sstlm", AppWinStyle.Hide, True)
                Shell("installutil.exe /u sstlm.exe", AppWinStyle.Hide, True)
                MsgBox("DALTATO License Manager Service unregistered Successfully", MsgBoxStyle.Exclamation, Description)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Installs the service, configures it as an interactive own-process service, stores this
    ''' host's name in the system environment, and starts the service.
    ''' </summary>
    Private Sub RegSSTLM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegSSTLM.Click
        'Service runs in user interactive mode
        If Not (System.IO.File.Exists(App & "\SSTLM.exe")) Then
            MsgBox("DALTATO License Manager executable is not available in this machine to register", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            Exit Sub
        Else
            System.Windows.Forms.Cursor.Current = Cursors.AppStarting
            System.Windows.Forms.Cursor.Show()
            Try
                Shell("installutil sstlm.exe", AppWinStyle.Hide, True)
                Shell(VB6.GetPath & "\ConfigService.exe config sstlm  type= interact type= own", AppWinStyle.Hide, True)
                ' Writing under HKLM needs administrator rights. If this fails, the error is shown
                ' and net start below is not run.
                Using Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("system\CurrentControlSet\control\Session Manager\Environment", True)
                    Key.SetValue("SSTLM", System.Net.Dns.GetHostName)
                End Using
                ' The start command does not wait, so the success message can appear before the
                ' service is running.
                Shell("cmd.exe /c net start sstlm", AppWinStyle.MinimizedFocus, False)
                MsgBox("DALTATO License Manager Service Registered Successfully", MsgBoxStyle.Exclamation, Description)
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Description)
            End Try
            ' The cursor is restored after the Try, so it resets after both success and failure.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            System.Windows.Forms.Cursor.Show()
        End If
    End Sub

    ''' <summary>
    ''' Every edit to the server name, including each keystroke, runs Init and clears the loaded
    ''' product state and the result list.
    ''' </summary>
    Private Sub SrvName_TextChanged1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SrvName.TextChanged
        Init()
    End Sub

    ''' <summary>
    ''' The box enables the activation key field, and InstallKey also requires the box to be checked
    ''' before it sends the key.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            akey.BackColor = Color.White
            akey.Enabled = True
        Else
            akey.BackColor = Color.Silver
            akey.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the _Install dialog modally, only after the server name and product pass input_ok.
    ''' </summary>
    Private Sub GenPrKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenPrKey.Click
        If input_ok() = 0 Then Exit Sub
        _Install.ShowDialog()
    End Sub
End Class
