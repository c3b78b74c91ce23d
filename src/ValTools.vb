Imports System.Net
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class ValTools

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Procedure Function Area "
    Function Validation_Database()
        Dim Conn As New ADODB.Connection
        Try
            Dim Rs As New ADODB.Recordset

            Dim SQL As String = ""

            ' Clearing first keeps the three lists the same length on repeated loads, so their
            ' indices stay aligned.
            PrDesc.Items.Clear()
            PrName.Items.Clear()
            PrCode.Items.Clear()

            Dim path = GetPath() & "\Analyse.mdb"

            'create ODBC connection for access
            If Conn.State = ADODB.ObjectStateEnum.adStateClosed Then
                Conn.Open("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Data Source=" & path & ";" & _
                    "Persist Security Info=TRUE;" & _
                    "Jet OLEDB:Database Password=YOUR_DB_PASSWORD" & _
                    "", "")
            End If
            'Assign query string to variable.
            SQL = "Select * from Product"

            Rs = Conn.Execute(SQL) ' Execute query against Database
            'Verify if there are no records to be 
            'displayed in which case We exit immediately.
            If Rs.BOF = False And Rs.EOF = False Then

                Do While Not Rs.EOF
                    ' Columns are read by position: 0 is the name (upper-cased), 1 the
                    ' description, 2 the code. Reordering the Product table's columns changes
                    ' what each list holds.
                    PrDesc.Items.Add(Rs.Fields(1).Value)
                    PrName.Items.Add(UCase(Rs.Fields(0).Value))
                    PrCode.Items.Add(Rs.Fields(2).Value)
                    Rs.MoveNext()
                Loop

            End If
            Rs.Close()
            Conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Description)
            ' Closing the connection also closes its recordset.
            If Conn.State = ADODB.ObjectStateEnum.adStateOpen Then Conn.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The values are stored even when no product is selected, because the product check comes
    ''' afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        MachineIP = ValTool.IPAd.Text
        MACAddress = ValTool.MacAd.Text
        LicenseServer = ServerName.Text

        Dim CurrDate As Date
        Dim Currtime As Date


        ' The date part and time part are rebuilt separately from the picker. "HH" gives the
        ' 24-hour value even though the picker shows "hh tt", so 02:07:09 PM becomes 14:07:09.
        CurrDate = DateSerial(Format(Curr.Value, "yyyy"), Format(Curr.Value, "MM"), Format(Curr.Value, "dd"))
        Currtime = TimeSerial(Format(Curr.Value, "HH"), Format(Curr.Value, "mm"), Format(Curr.Value, "ss"))
        License.CurrentDate = CurrDate
        License.CurrentTime = Currtime
        ' Date and time are joined as text with a single space between them.
        License.CurrentDateTime = CurrDate & " " & Currtime

        If _ProductName = "" Then
            MsgBox("Select Product and proceed...", MsgBoxStyle.Critical)
            Exit Sub
        End If
    End Sub

    Private Sub PrDesc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrDesc.SelectedIndexChanged
        ' PrDesc, PrName and PrCode are filled row by row in the same order, so one index
        ' picks the matching description, name and code.
        _ProductName = PrName.Items(PrDesc.SelectedIndex).ToString
        _ProductDesc = PrDesc.Items(PrDesc.SelectedIndex).ToString
        _ProductCode = PrCode.Items(PrDesc.SelectedIndex).ToString
        ' This key is the product identifier sent with commands 20 and 0. For product SAM it
        ' is "SOFTWARE\SAM".
        PrNameReg = "SOFTWARE\" & UCase(_ProductName)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        Validation_Database()
        IPAd.Text = ipAdd.ToString
        ' Only the first entry returned by MACAdd is shown.
        MacAd.Text = License.MACAdd(0)
        ServerName.Text = Dns.GetHostName
        ' By default the target server is this machine's own host name.
        LicenseServer = ServerName.Text
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Command As Integer
        Dim ReturnText As String

        Command = CHECK_CONNECTION 'Check connection ... Command.
        ReturnText = StartClient(ServerName.Text, Command.ToString) ' Command,Product Name, Product Version, CplusepleEnd , Full or evaluation
        ' Any reply containing "Error" is shown as it is; other replies go through Decode
        ' first.
        If ReturnText.IndexOf("Error") = -1 Then
            MsgBox(Decode(ReturnText))
        Else
            MsgBox(ReturnText)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Command As String
        Dim ReturnText As String
        Dim ProductInfo As String

        'M30
        ' 20  ,   SAM   , 5.00.0000  , 9002 ,   0  
        '(Cmd)Product Name,Description, Command, CplusepleEnd , Full/Evaluation
        Command = CHECK_PRODUCT 'Check product where,command Cmd
        ' For product SAM the message is "20,SOFTWARE\SAM".
        ProductInfo = Command & "," & PrNameReg 'Product Name,Description, Command, CplusepleEnd , Full/Evaluation
        If _ProductName = "" Then
            MsgBox("Select Product and Proceed...", MsgBoxStyle.Critical, Description)
            Exit Sub
        Else
            ReturnText = StartClient(ServerName.Text, ProductInfo) ' Command,Product Name, Product Version, CplusepleEnd , Full or evaluation
            If ReturnText.IndexOf("Error") = -1 Then
                MsgBox(Decode(ReturnText))
            Else
                MsgBox(ReturnText)
            End If
        End If
    End Sub

    Private Sub AnalyzeLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyzeLicense.Click
        ' Command 90 with the product; the reply is shown as it comes, without Decode.
        If _ProductName = "" Then
            MsgBox("Select Product and Proceed...", MsgBoxStyle.Critical, Description)
            Exit Sub
        End If
        MsgBox(StartClient(ServerName.Text, ANALYZE_LICENSE & "," & PrNameReg))
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Command As String
        Dim ReturnText As String
        Dim ProductInfo As String

        'M30
        ' 0 ,   SAM   ,   5.00.0000  ,    9002 ,    0  
        '(Cmd)Product Name,Description, Command, CplusepleEnd , Full/Evaluation
        Command = RELEASE_LICENSE 'Release License Command
        ProductInfo = Command & "," & PrNameReg 'Product Name,Description, Command, CplusepleEnd , Full/Evaluation
        ReturnText = StartClient(ServerName.Text, ProductInfo) ' Command,Product Name, Product Version, CplusepleEnd , Full or evaluation
        If ReturnText.IndexOf("Error") = -1 Then
            MsgBox(Decode(ReturnText))
        Else
            MsgBox(ReturnText)
        End If

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Command As String
        Dim ReturnText As String
        Dim ProductInfo As String

        '(Cmd)Product Name,Description, Command, CplusepleEnd , Full/Evaluation
        Command = TERM 'Terminate License Command 
        ' Only "-1" is sent, with no product. The reply is shown without Decode.
        ProductInfo = Command

        ReturnText = StartClient(ServerName.Text, ProductInfo) ' Command,Product Name, Product Version, CplusepleEnd , Full or evaluation
        MsgBox(ReturnText)
    End Sub
End Class
