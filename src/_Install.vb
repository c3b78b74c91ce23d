' Shows the product key and license expiry that a license server reports, collects the user's
' contact details, and turns them into an activation request. Every server exchange goes through
' StartClient(LicServer, Cmd), where Cmd is a numeric command code followed by comma-separated
' arguments, and the reply is split on commas. OnLoad reloads saved contact details, fetches the
' product key and then calls ShowDetails. Both buttons validate the contact fields, ask the server
' for license info and merge it with the Info.txt template. VB file numbers 1 and 2 are reused
' across methods, so each file is closed before the next method opens it.
Imports System.IO

Public Class _Install
    Public Description As String = "Install License"
    ''' <summary>
    ''' Command codes that become the first field of Cmd; this form sends GETPRODUCTKEY,
    ''' GETLICENSE_INFO and ANALYZELICENSE.
    ''' </summary>
    Public Const TERM As Integer = -1
    Public Const RELEASE_LICENSE As Integer = 0
    Public Const CHECK_CONNECTION As Integer = 10
    Public Const CHECK_PRODUCT As Integer = 20
    Public Const GENERATE_PRODUCTKEY As Integer = 30
    Public Const INSTALL_LICENSE As Integer = 40
    Public Const CHECK_LICENSE As Integer = 50
    Public Const GETLICENSE_INFO As Integer = 60
    Public Const RENEW_LICENSE As Integer = 70
    Public Const GETPRODUCTKEY As Integer = 80
    Public Const ANALYZELICENSE As Integer = 90

    Public Const CHECK_BORROWED As Integer = 1000
    Public Const BORROW_LICENSE As Integer = 2000
    Public Const REGISTER_BORROW As Integer = 3000
    Public Const RETURN_BORROW As Integer = 4000

    ''' <summary>
    ''' Controls only the expiry message box in ShowDetails; ExpDate and Nusers are filled either
    ''' way.
    ''' </summary>
    Public ShowMessage As Boolean = True

    ''' <summary>
    ''' Sends ANALYZELICENSE with the full registry product name and fills ExpDate and Nusers from
    ''' the comma-split reply.
    ''' </summary>
    Private Function ShowDetails()
        Try
            Dim Cmd As String
            Dim r As String
            Dim s() As String
            Dim DaysLeft As Long
            Cmd = CStr(ANALYZELICENSE) + "," + PrNameReg

            r = StartClient(LicServer, Cmd)
            s = r.Split(",")
            ' On an error reply it exits without a message, so ExpDate keeps the empty text OnLoad
            ' set.
            If s(0) = "Error" Then
                Exit Function
            End If
            ' A reply with eleven fields (upper bound 10) is read
            ' as a borrowed license: s(8) holds the days left and s(9) and s(10) the expiry. Any
            ' other field count reads the expiry date from s(2).
            If UBound(s) = 10 Then
                ' Borrowed License
                DaysLeft = Long.Parse(s(8))
            Else
                ' DateDiff counts calendar days from today, so an expiry three days ahead gives 3
                ' and yesterday gives -1.
                DaysLeft = DateDiff(DateInterval.Day, Today, Convert.ToDateTime(s(2)))
            End If
            If ShowMessage Then
                If DaysLeft > 0 Then
                    MsgBox("This License will expire in " & DaysLeft & " day(s) time.", _
                                    MsgBoxStyle.Information, DialogDesc)
                Else
                    ' DaysLeft of zero also lands here and reads "expired 0 day(s) ago"; Math.Abs
                    ' turns -1 into "1 day(s) ago".
                    MsgBox("License has expired " & Math.Abs(DaysLeft) & " day(s) ago.", _
                    MsgBoxStyle.Critical, DialogDesc)
                End If
            End If
            If UBound(s) = 10 Then
                ' Rejoins the two expiry fields with the comma that Split removed.
                ExpDate.Text = s(9) + "," + s(10)
            Else
                ExpDate.Text = Convert.ToDateTime(s(2)).ToShortDateString
            End If
            ' s(6) is read in both reply formats; a reply with fewer than seven fields throws and
            ' is reported by the catch below.
            Nusers.Text = s(6)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, DialogDesc)
        End Try
    End Function
    Public DialogDesc As String = "Product Key"
    ''' <summary>
    ''' Clears every field before reloading it, and strips the "SOFTWARE\" prefix from PrNameReg for
    ''' the window title.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Dim TheAcKey As String
        Dim Cmd As String
        Dim PrName As String
        Dim UserInfo() As String
        Dim i As Short
        PrName = PrNameReg.Replace("SOFTWARE\", "")
        Try
            ExpDate.Text = ""
            Me.Text = PrName + " Product Key"
            PrKey.Text = ""
            Nusers.Text = ""
            ClientName.Text = ""
            Company.Text = ""
            Email.Text = ""
            phone.Text = ""
            ' Lines go into a 1-based array that grows by one per line; a file with fewer than
            ' four lines throws at the copy below, and the catch then skips the product key
            ' request.
            If File.Exists(App + "\UserInfo.txt") Then
                i = 1
                FileOpen(1, App + "\UserInfo.txt", OpenMode.Input)
                Do While Not EOF(1)
                    ReDim Preserve UserInfo(i)
                    UserInfo(i) = LineInput(1)
                    i += 1
                Loop
                FileClose(1)
                ClientName.Text = UserInfo(1)
                Company.Text = UserInfo(2)
                Email.Text = UserInfo(3)
                phone.Text = UserInfo(4)
            End If
            ' Unlike the other commands, this one also carries _ProductCode.
            Cmd = CStr(GETPRODUCTKEY) + "," + PrNameReg + "," + _ProductCode

            TheAcKey = StartClient(LicServer, Cmd)
            ' A reply containing "Error" or "Unknown" anywhere counts as a failure, and
            ' ShowDetails is then not called.
            If TheAcKey.IndexOf("Error") <> -1 Or _
                TheAcKey.IndexOf("Unknown") <> -1 Then
                MsgBox(TheAcKey.Replace("Error,", ""), _
                                MsgBoxStyle.Critical, DialogDesc)
                Exit Sub
            End If
            PrKey.Text = TheAcKey
            Call ShowDetails()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, DialogDesc)
        End Try

    End Sub
    ''' <summary>
    ''' Checks fields in form order and reports only the first blank one; text made only of spaces
    ''' passes.
    ''' </summary>
    Private Function ValidateInput() As Boolean

        If ClientName.Text = "" Then
            MsgBox("Client Name cannot be blank", MsgBoxStyle.Critical, DialogDesc)
            Return False
        End If
        If Company.Text = "" Then
            MsgBox("Company Name cannot be blank", MsgBoxStyle.Critical, DialogDesc)
            Return False
        End If
        If Email.Text = "" Then
            MsgBox("Email cannot be blank", MsgBoxStyle.Critical, DialogDesc)
            Return False
        End If
        If phone.Text = "" Then
            MsgBox("Phone number cannot be blank", MsgBoxStyle.Critical, DialogDesc)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Writes the activation request to a temp text file, opens it, and saves the contact details
    ''' only after the file is written.
    ''' </summary>
    Private Sub ShowDtlBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDtlBtn.Click
        Dim PrName As String
        Dim TheAcKey As String
        Dim Cmd As String
        Dim s() As String
        Dim line As String
        Dim TmpFile As String
        Try
            PrName = PrNameReg.Replace("SOFTWARE\", "")
            If Not ValidateInput() Then
                Exit Sub
            End If
            Cmd = CStr(GETLICENSE_INFO) + "," + PrNameReg
            TheAcKey = StartClient(LicServer, Cmd)
            If TheAcKey.IndexOf("Error") <> -1 Then
                MsgBox(TheAcKey.Replace("Error,", ""), _
                                MsgBoxStyle.Critical, DialogDesc)
                Exit Sub
            End If
            ' The reply fields are written below as the network card address (s(0)), IP address
            ' (s(1)) and generation date (s(2)).
            s = TheAcKey.Split(",")
            TmpFile = System.IO.Path.GetTempPath + "\" + PrName + ".txt"
            If TmpFile = "" Then
                Exit Sub
            End If
            ' Copies the Info.txt preamble up to the [Email] marker, dropping [Contents] lines, so
            ' the address after the marker never reaches the file.
            FileOpen(1, App + "\Info.txt", OpenMode.Input, OpenAccess.Read)
            FileOpen(2, TmpFile, OpenMode.Output, OpenAccess.Write)
            Do While Not EOF(1)
                line = LineInput(1)
                If line.IndexOf("[Email]") <> -1 Then
                    Exit Do
                End If
                If line.IndexOf("[Contents]") = -1 Then
                    PrintLine(2, line)
                End If
            Loop
            FileClose(1)
            PrintLine(2, "Name: " & ClientName.Text)
            PrintLine(2, "Company: " & Company.Text)
            PrintLine(2, "Telephone: " & phone.Text)
            PrintLine(2, "Location(city, country): ")
            PrintLine(2, "Email: " & Email.Text)
            PrintLine(2, "")
            PrintLine(2, "DALTATO License Manager")
            PrintLine(2, "Product Name : " + PrName)
            PrintLine(2, "Security System : DALTATO License Manager 10.xx")
            PrintLine(2, "Name of the Machine : " + LicServer)
            PrintLine(2, "Physical Address of Ethernet Card :" + s(0))
            PrintLine(2, "TCP/IP Address : " + s(1))
            PrintLine(2, "Date of Generation of Product Key :" + s(2))
            PrintLine(2, "Product Key : " & PrKey.Text & vbCrLf & vbCrLf)
            FileClose(2)
            ' Starting a .txt path opens it in whatever program the shell associates with that
            ' type.
            Process.Start(TmpFile)
            ' Overwrites UserInfo.txt so the next OnLoad shows these same values.
            Call SaveUserInfo()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, DialogDesc)
        End Try
    End Sub
    ''' <summary>
    ''' The last character is a digit l, and the first l characters are read as hex, minus 23; for
    ''' "1F2", l is 2, &amp;H1F is 31, and the result is 8. A last character that is not a digit
    ''' throws.
    ''' </summary>
    Public Overloads Function Decode(ByVal x As String) As Integer
        Dim l As Integer = CInt(x.Substring(Len(x) - 1, 1))
        Dim i As Integer = CLng("&H" & Mid(x, 1, l)) - 23
        Return i
    End Function
    ''' <summary>
    ''' Builds the same request as ShowDtlBtn but sends it as a mailto link, using %0A for each line
    ''' break.
    ''' </summary>
    Private Sub SendMailBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendMailBtn.Click
        Dim PrName As String
        Dim TheAcKey As String
        Dim Cmd As String
        Dim s() As String
        Dim sbj As String
        Dim body As String
        Dim mailAddress As String
        Dim sLine As String

        PrName = PrNameReg.Replace("SOFTWARE\", "")
        Try
            If Not ValidateInput() Then
                Exit Sub

            End If
            Cmd = CStr(GETLICENSE_INFO) + "," + PrNameReg
            TheAcKey = StartClient(LicServer, Cmd)
            If TheAcKey.IndexOf("Error") <> -1 Then
                MsgBox(TheAcKey.Replace("Error,", ""), _
                                MsgBoxStyle.Critical, DialogDesc)
                Exit Sub
            End If
            s = TheAcKey.Split(",")

            sbj = PrName & " Activation Key request"
            FileOpen(1, App + "\Info.txt", OpenMode.Input, OpenAccess.Read)
            Do While Not EOF(1)
                sLine = LineInput(1)
                ' The line after the [Email] marker is the recipient; without a marker mailAddress
                ' stays unset and the link has no recipient.
                If sLine.IndexOf("[Email]") <> -1 Then
                    sLine = LineInput(1)
                    mailAddress = sLine
                    Exit Do
                End If
                If sLine.IndexOf("[Contents]") = -1 Then
                    ' body starts as Nothing, and += with a string treats it as empty.
                    body += sLine + "%0A"
                End If
            Loop
            FileClose(1)
            body += "Name: " & ClientName.Text & "%0A"
            body += "Company: " & Company.Text & "%0A"
            body += "Telephone: " & phone.Text & "%0A"
            body += "Location(city, country): %0A"
            body += "Email: " & Email.Text & "%0A %0A"
            body += "DALTATO License Manager %0A"
            body += "Product Name : " + PrName + "%0A"
            body += "Security System : Server Version 10.00%0A"
            body += "Name of the Machine : " + LicServer + "%0A"
            body += "Physical Address of Ethernet Card :" + s(0) + "%0A"
            body += "TCP/IP Address : " + s(1) + "%0A"
            body += "Date of Generation of Product Key : " + s(2) + "%0A"
            body += "Product Key : " + PrKey.Text + "%0A %0A"

            ' Only line breaks are encoded; every other character of the subject and body goes
            ' into the URI as typed.
            Process.Start("mailto:" & mailAddress & "?subject=" & sbj & "&body=" & body)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, DialogDesc)
        End Try
    End Sub

    Private Sub AcKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Line order must match the UserInfo(1) to UserInfo(4) indexes that OnLoad reads back.
    ''' </summary>
    Private Sub SaveUserInfo()
        FileOpen(1, App + "\UserInfo.txt", OpenMode.Output)
        PrintLine(1, ClientName.Text)
        PrintLine(1, Company.Text)
        PrintLine(1, Email.Text)
        PrintLine(1, phone.Text)
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Closing the form ends the dialog without saving the contact details; only ShowDtlBtn saves
    ''' them.
    ''' </summary>
    Private Sub CloseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
