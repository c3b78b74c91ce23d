''' <summary>
''' A license-borrowing dialog that copies a product license from a remote machine to the local
''' license server and can later give it back. OnLoad chooses between two views: a read-only view of
''' the current borrowed license, or an editable form for making a new borrow. BorLic_Click runs a
''' chain of StartClient requests, in order: check the product on the remote machine, read its
''' license details, install a borrowed copy on LicServer, then register the borrow on the remote
''' machine. If that last step fails, the local copy is deleted. RetLic_Click sends the return to
''' the lending machine and deletes the local copy. After a borrow or return succeeds, the
''' BorrowedLicense flag is updated and OnLoad is called again so the controls match the new state.
''' </summary>
Public Class Borrow
    ''' <summary>
    ''' Used as the title of every message box in this dialog.
    ''' </summary>
    Public Description As String = "Borrow License"
    ''' <summary>
    ''' When True, OnLoad shows the borrowed-license view. A successful borrow sets it and a
    ''' successful return clears it.
    ''' </summary>
    Public BorrowedLicense As Boolean = False
    ''' <summary>
    ''' Holds the expiry date as compact "yyyyMMdd" text for the install request. BorLic_Click later
    ''' overwrites it with "dd-MMM-yyyy" text for the register request.
    ''' </summary>
    Public ExpiryDt As String
    ''' <summary>
    ''' Holds the expiry time as "HHmmss" text, built from the ExpTm picker.
    ''' </summary>
    Public ExpiryTime As String
    Public RemoteMachine As String
    Private Sub CloDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloDia.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs when the form loads and again after each successful borrow or return, so it must set
    ''' every control's enabled state in both branches.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Dim RtnMsg As String
        Dim UsrNo As Integer
        Try
            'If borrowed license Then display the borrowed license information
            If BorrowedLicense Or (ProductKey = "Nil" And ActivationKey <> "Nil") Then

                If MPusr <> "" Then
                    ' The "&H" prefix makes CLng parse MPusr as hexadecimal before the offsets are
                    ' applied. For example, "17BE" is 6078, which gives 1234. If MPusr is empty,
                    ' UsrNo keeps its default of 0.
                    UsrNo = CLng("&H" & MPusr) - 6078 + 1234
                End If
                Dim Info As String = GET_BORROWED_INFO & "," & PrNameReg
                RtnMsg = StartClient(LicServer, Info)
                ' A reply containing "Error" anywhere counts as a failure. The remaining controls
                ' are then left unchanged.
                If (RtnMsg.IndexOf("Error") <> -1) Then
                    MsgBox(RtnMsg.Replace("Error,", ""), MsgBoxStyle.Critical, Description)
                    Exit Sub
                Else
                    RemMacName.Enabled = False
                    ExpDt.Enabled = False
                    ExpTm.Enabled = False
                    BorLic.Enabled = False
                    BrUsr.Enabled = False
                    RetLic.Enabled = True

                    ' On success the whole reply must be a date/time string. Both pickers take it,
                    ' one showing the date and one the time. An unparseable reply raises and ends
                    ' up in the Catch below.
                    ExpDt.Value = Convert.ToDateTime(RtnMsg)
                    ExpTm.Value = Convert.ToDateTime(RtnMsg)

                    BrUsr.Text = UsrNo
                    RemMacName.Text = BorrowedFrom
                    Details.Items.Add("Borrowed License Information")
                    Details.Items.Add("------------------------------------------------")
                    Details.Items.Add("Product Desc = " & _ProductDesc)
                    Details.Items.Add("Expires on = " & RtnMsg)
                    Details.Items.Add("No. of Users = " & UsrNo)
                    Details.Items.Add("Borrowed from = " & BorrowedFrom)
                    Details.Items.Add("")
                End If
            Else
                ' The borrow-entry view: inputs are editable, Return is disabled, and any
                ' previously listed details are cleared.
                RemMacName.Enabled = True
                ExpDt.Enabled = True
                ExpTm.Enabled = True
                BorLic.Enabled = True
                BrUsr.Enabled = True
                RetLic.Enabled = False
                Details.Items.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Each network step must succeed before the next one starts. Every failure shows a message and
    ''' exits, and only the final registration step undoes earlier work.
    ''' </summary>
    Private Sub BorLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorLic.Click
        Dim RtnMsg As String
        Dim Pkey As String
        Dim ProductDesc As String
        Dim ActivationKey As String
        Dim LicType As String


        Dim NoUsers As Integer
        Dim i As Short
        Try

            ' The pickers are read into ExpiryDt and ExpiryTime before AnalyseTool.input_ok runs,
            ' so those fields are already current when validation takes place.
            ExpiryDt = Format(ExpDt.Value, "yyyy") & Format(ExpDt.Value, "MM") & Format(ExpDt.Value, "dd")
            ExpiryTime = Format(ExpTm.Value, "HH") & Format(ExpTm.Value, "mm") & Format(ExpTm.Value, "ss")
            If AnalyseTool.input_ok() = False Then Exit Sub
            'Check if the user has the lic for the selected product.

            Dim Info As String = CHECK_PRODUCT & "," & PrNameReg
            ' The product check goes to the remote machine named in the form, not to LicServer.
            RtnMsg = StartClient(RemMacName.Text, Info)
            If RtnMsg.IndexOf("Error") <> -1 Then
                MsgBox(RtnMsg.Replace("Error, ", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            Else
                'Read the return message

                If Decode(RtnMsg) = 22 Then
                    MsgBox("License for the selected product not available in Remote machine " & RemMacName.Text, MsgBoxStyle.Critical, Description)
                    Exit Sub
                End If
            End If
            'Check if the no of users specified for borrowing is valid

            NoUsers = CInt(BrUsr.Text)
            Info = BORROW_LICENSE_DETAILS & "," & PrNameReg
            RtnMsg = StartClient(RemMacName.Text, Info)
            If (RtnMsg.IndexOf("Error") <> -1) Or (RtnMsg.IndexOf("Unknown") <> -1) Then
                MsgBox(RtnMsg.Replace("Error, ", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            Else
                ' The reply is expected to contain at least five comma-separated fields: product
                ' key, description, activation key, license type and available user count. Fewer
                ' fields raise an index error.
                Dim MachLicInfo() As String = RtnMsg.Split(",")
                Pkey = MachLicInfo(0)
                ProductDesc = MachLicInfo(1)
                ActivationKey = MachLicInfo(2)
                LicType = MachLicInfo(3)
                i = Convert.ToInt16(MachLicInfo(4))
                ' Rejects a request for more users than the original license holds. For example, 5
                ' available with 8 requested is refused, while 5 requested is allowed.
                If i < NoUsers Then
                    MsgBox("Cannot borrow " & NoUsers & " users when only " & i & " users are available in the original license", MsgBoxStyle.Critical, Description)
                    Exit Sub
                End If
                ' The install request carries both the requested user count and the original
                ' license's count i, with the expiry still in compact form.
                Info = INSTALL_BORROWED_LICENSE & "," & Pkey & "," & PrNameReg & "," & RemMacName.Text & "," & ExpiryDt & "," & ExpiryTime & "," & ProductDesc & "," & ActivationKey & "," & CStr(NoUsers) & "," & LicType & "," & i
                RtnMsg = StartClient(LicServer, Info)
            End If
            If (RtnMsg.IndexOf("Error") <> -1) Or (RtnMsg.IndexOf("Unknown") <> -1) Then
                MsgBox(RtnMsg.Replace("Error, ", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            Else
                'Send the Borrowed license to Remote requestor
                Dim MachLicInfo() As String = RtnMsg.Split(",")
                Dim d As Date
                ' The first reply field is read as yyyyMMdd: four digits of year, then two of
                ' month, then two of day. It is then rebuilt as a Date and reformatted below.
                d = DateSerial(Integer.Parse(MachLicInfo(0).Substring(0, 4)), Integer.Parse(MachLicInfo(0).Substring(4, 2)), Integer.Parse(MachLicInfo(0).Substring(6, 2)))
                ExpiryDt = d.ToString("dd-MMM-yyyy")
                ' Tells the lending machine who borrowed what. It sends the server's returned
                ' fields 2 to 4, the local server name, the user count and the Windows user name
                ' from the environment.
                Info = REGISTER_BORROW_DETAILS & "," & PrNameReg & "," & ExpiryDt & "," & MachLicInfo(2) & "," & LicServer & "," & MachLicInfo(3) & "," & MachLicInfo(4) & "," & CStr(NoUsers) & "," & Environ("UserName")
                RtnMsg = StartClient(RemMacName.Text, Info)

                If RtnMsg.IndexOf("Error") <> -1 Then
                    MsgBox(RtnMsg.Replace("Error, ", ""), MsgBoxStyle.Critical, Description)
                    ' Rollback: the remote side did not accept the borrow, so the copy just
                    ' installed on LicServer is deleted to keep both sides consistent.
                    Info = DELETE_BORROWED_LICENSE & "," & PrNameReg
                    RtnMsg = StartClient(LicServer, Info)
                    Exit Sub
                Else
                    ' Only a decoded reply of 3001 counts as a confirmed borrow. Any other value
                    ' also triggers deletion of the local copy.
                    If Decode(RtnMsg) <> 3001 Then
                        MsgBox("Borrow not successfull. Not able to understand the response from server", MsgBoxStyle.Exclamation, Description)
                        Info = DELETE_BORROWED_LICENSE & "," & PrNameReg
                        RtnMsg = StartClient(AnalyseTool.SrvName.Text, Info)
                        Exit Sub
                    Else
                        MsgBox("Borrowed successfully", MsgBoxStyle.Exclamation, Description)
                        BorrowedLicense = True
                        AnalyseTool.RefreshInput()
                        ' Re-running OnLoad with BorrowedLicense now True switches the dialog to
                        ' the read-only borrowed view.
                        OnLoad(System.EventArgs.Empty)
                        AnalyseTool.BorrowLic.Text = "Return License"
                        AnalyseTool.BorrowInfo.Enabled = True
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every check passes. A blank machine name, a blank or non-positive
    ''' user count, or an expiry in the past each give False after a message.
    ''' </summary>
    Function ValidateInput() As Boolean
        Dim valstat As Boolean
        Try
            If RemMacName.Text = "" Then
                MsgBox("Remote machine name cannot be empty.", MsgBoxStyle.Critical, Description)
                valstat = False
                Exit Try
            End If
            If BrUsr.Text = "" Then
                MsgBox("No. of users cannot be empty.", MsgBoxStyle.Critical, Description)
                valstat = False
                Exit Try
            Else
                If Convert.ToInt32(BrUsr.Text) <= 0 Then
                    MsgBox("No. of users should be greater than or equal to 1", MsgBoxStyle.Critical, Description)
                    valstat = False
                    Exit Try
                End If
            End If
            ' Builds a Date from ExpiryDt and ExpiryTime joined by a space. Text that cannot
            ' convert raises, is caught below and gives False.
            Dim ExpTm As Date = ExpiryDt & " " & ExpiryTime
            If ExpTm < Now Then
                MsgBox("Expiry date and time cannot be less than current date and time.", MsgBoxStyle.Critical, Description)
                valstat = False
                Exit Try
            End If
            valstat = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
            valstat = False
        End Try

        Return valstat
    End Function

    ''' <summary>
    ''' Checks state held outside this class: Pkey and BorrowedFrom must not be "Nil", since the
    ''' return request needs the lending machine's name.
    ''' </summary>
    Function ValidateReturn() As Boolean
        Dim valstat As Boolean
        Try
            If Pkey = "Nil" Then
                MsgBox("Borrowed product code deleted.", MsgBoxStyle.Critical, Description)
                valstat = False
                Exit Try
            End If
            If BorrowedFrom = "Nil" Then
                MsgBox("Remote machine information not available/deleted from the Borrowed license", MsgBoxStyle.Critical, Description)
                valstat = False
                Exit Try
            End If
            valstat = True
        Catch e As System.Exception
            ' Reports through the Err object rather than the caught exception variable.
            MsgBox(Err.Number & ". " & Err.Description, MsgBoxStyle.Critical, Description)
            valstat = False
        End Try
        Return valstat
    End Function

    Private Sub RetLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RetLic.Click
        Dim Answer As MsgBoxResult
        Dim RtnMsg As String
        Try
            ' Nothing is sent unless the user answers Yes.
            Answer = MsgBox("Return the borrowed license. Really want to proceed.", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Description)

            If Answer = MsgBoxResult.No Then Exit Sub


            If AnalyseTool.input_ok() = False Then Exit Sub
            If ValidateReturn() = False Then Exit Sub
            ' The return goes to BorrowedFrom, the lending machine, and includes MPusr and BrQid
            ' so that machine can match the original borrow.
            Dim Info As String = RETURN_BORROWED_LICENSE & "," & PrNameReg & "," & MPusr & "," & BrQid & "," & Environ("UserName")
            RtnMsg = StartClient(BorrowedFrom, Info)
            If (RtnMsg.IndexOf("Error") <> -1) Then
                MsgBox(RtnMsg.Replace("Error, ", ""), MsgBoxStyle.Critical, Description)
                Exit Sub
            Else
                ' A decoded reply of 4001 confirms the return. Only then is the local borrowed
                ' copy deleted and the dialog reset to the borrow view.
                If Decode(RtnMsg) = 4001 Then
                    Info = DELETE_BORROWED_LICENSE & "," & PrNameReg
                    RtnMsg = StartClient(AnalyseTool.SrvName.Text, Info)
                    MsgBox("License Returned Successfully", MsgBoxStyle.OkOnly)
                    BorrowedLicense = False
                    AnalyseTool.RefreshInput()
                    OnLoad(System.EventArgs.Empty)
                    AnalyseTool.BorrowLic.Text = "Borrow License"
                    AnalyseTool.BorrowInfo.Enabled = False
                Else

                    ' The local borrowed license is kept when the reply is not understood, so the
                    ' return can be attempted again.
                    MsgBox("License not returned. Not able to understand the response from remote machine.", MsgBoxStyle.Critical, Description)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
            Exit Sub
        End Try
    End Sub


End Class
