Imports Manager
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility.VB6

Module Module1
    Public License As New LicenseManagerClass
    ''' <summary>
    ''' Runs when the module is first touched. AddressList(0) is whichever address DNS lists first,
    ''' which can be an IPv6 or a secondary adapter address.
    ''' </summary>
    Public ipHostInfo As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
    Public ipAdd As System.Net.IPAddress = ipHostInfo.AddressList(0)
    Public MachineIP As String = ipAdd.ToString
    Public MACAddress As String = License.MACAdd(0)
    Public MachineName As String = System.Net.Dns.GetHostName
    Public Description As String = "Manage License"
    Public _ProductName As String
    Public _ProductCode As String
    Public _ProductDesc As String
    Public PrNameReg As String
    Public LicenseServer As String
    Public ValTool As New ValTools
    Public MainForm As New _Main
    '*****************************************************************************************************************
    ' Command code
    Public Const TERM = -1                                                                          ' Terminate
    Public Const RELEASE_LICENSE = 0                                                                ' Release license
    Public Const CHECK_CONNECTION = 10                                                              ' check connection to the remote license server
    Public Const CHECK_PRODUCT = 20                                                                 ' Check availibility of license file for the product
    Public Const GENERATE_PRODUCTKEY = 30                                                           ' Generate product key
    Public Const INSTALL_LICENSE = 40
    Public Const CHECK_LICENSE = 50                                                                 ' Check license availibility
    Public Const GETLICENSE_INFO = 60                                                               ' Get license information
    Public Const RENEW_LICENSE = 70                                                                 ' Renew license
    Public Const ANALYZE_LICENSE = 90                                                               ' Analyze license
    Public Const LICENSE_USAGE_DETAILS = 100                                                        ' Getting number of network user details and company details for disconnected license
    Public Const DELETE_LICENSE = 110
    Public Const VIEWLOG = 120                                                                      ' View log
    Public Const MACHINE_INFO = 130                                                                 ' Machine info
    Public Const DELETE_REMOTE_LICENSE = 140                                                        ' Delete Remote License
    Public Const CHECK_BORROWED = 1000
    Public Const BORROW_LICENSE = 2000                                                              ' Borrow license
    Public Const REGISTER_BORROW = 3000
    Public Const RETURN_BORROW = 4000                                                               ' Return borrowed license
    Public Const IS_BORROWED = 1600                                                                 ' Check borrowed license, Quick result
    Public Const BORROW_LICENSE_DETAILS = 2600                                                      ' Borrow license, Quick result
    Public Const REGISTER_BORROW_DETAILS = 3600                                                     ' Borrow license, Quick result
    Public Const RETURN_BORROWED_LICENSE = 4600                                                     ' Check in Borrowed License
    Public Const INSTALL_BORROWED_LICENSE = 4700                                                    ' Install a borrowed license on a client machine
    Public Const DELETE_BORROWED_LICENSE = 4800
    Public Const GET_BORROWED_INFO = 4900                                                           ' Getting borrowed license details for disconnected license
    Public Const GET_BORROWED_LIST = 4950                                                           ' Getting borrowed details for all licensed files
    Public Const GET_ANALYSIS_RESULTS = 5000                                                        ' getting analysis results from Analysis tool
    Public Const GET_FULL_DETAILS = 9000                                                            ' Updating database with all license details
    Public Const DELETE_LOG = 9001                                                                  ' Deleting log file
    Public Const TROUBLE_SHOOT_INFO = 9100                                                          ' Troupe shoot log file
    Public Const DIAGNOSE_PRODUCT = 9110                                                            ' Diagnose the product

    Public App As String = GetPath()
    Public ProductKey As String
    Public ActivationKey As String
    Public Pkey As String
    Public BorrowedTo As String
    Public QidBin As String
    Public BorrowedFrom As String
    Public MPusr As String
    Public BrQid As String
    Public LicServer As String
    Public RmachineName As String
    Public RmachineIP As String
    Public RMacAddress As String
    ''' <summary>
    ''' Default port. ReadConfigIni can replace it from config.ini and then from the USEPORT
    ''' environment variable.
    ''' </summary>
    Public Port As Integer = 12000
    Public UDP As Boolean = False
    '*****************************************************************************************************************

    '*****************************************************************************************************************
    ' Read Config.ini file for useport, port_type
    Sub ReadConfigIni()
        Dim p As String, pt As String
        Dim input As String, temp As Array

        ' Reads config.ini from the application folder. Without the file the default port and
        ' transport stay.
        Dim iFile As Integer = FreeFile()
        If System.IO.File.Exists(App + "\config.ini") Then
            FileOpen(iFile, App + "\config.ini", OpenMode.Input, OpenAccess.Read)
            While Not EOF(iFile)
                input = LineInput(iFile)
                ' Case-insensitive substring match, so any line containing "useport" counts. When
                ' several lines match, the last one wins.
                If input.ToLower.IndexOf("useport") <> -1 Then
                    temp = input.Split("=")
                    ' Only the text after the first "=" is parsed. "useport=12500" gives 12500; a
                    ' non-numeric value resets Port to 12000.
                    If UBound(temp) > 0 Then
                        If Not Integer.TryParse(temp(1), Port) Then
                            Port = 12000
                        End If
                    End If
                End If

                ' Any port_type line that mentions "udp" anywhere switches UDP on. Nothing in this
                ' routine switches it back off.
                If input.ToLower.IndexOf("port_type") <> -1 Then
                    If input.ToLower.IndexOf("udp") <> -1 Then
                        UDP = True
                    End If
                End If
            End While
            FileClose(iFile)
        End If

        ' check for system environmental variables (will take precedence over config.ini)
        p = Environ("USEPORT")
        ' Environment values are applied after the file, so they override it. A value that is not
        ' a whole number leaves Port as it was.
        If p <> "" Then
            If Integer.TryParse(p, Nothing) Then
                Integer.TryParse(p, Port)
            End If
        End If
        pt = Environ("PORT_TYPE")
        If pt <> "" Then
            ' Unlike the file check, PORT_TYPE must equal "udp" apart from case. Any other value
            ' leaves UDP as the file set it.
            If pt.ToLower = "udp" Then
                UDP = True
            End If
        End If
    End Sub
    '*****************************************************************************************************************
    Sub main()

        ' Runs before the main window so that every request uses the configured port and transport.
        ReadConfigIni()

        Application.Run(MainForm)

    End Sub

    ''' <summary>
    ''' Fills the three product combo boxes from the Product table in Analyse.mdb, beside the
    ''' executable. Always returns "". Errors are shown in a message box and not raised.
    ''' </summary>
    Public Function Analyse_Database() As String
        On Error GoTo Errdesc
        Dim MAdoCon As New Connection
        Dim MRs As New Recordset
        Analyse_Database = ""
        Dim FullFile As String = GetPath() & "\Analyse.mdb"
        If MAdoCon.State = ADODB.ObjectStateEnum.adStateClosed Then
            MAdoCon.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FullFile & ";Persist Security Info=TRUE;Jet OLEDB:Database Password=<database-password>")
        End If
        MRs = MAdoCon.Execute("Select * from Product")

        ' Clear all combobox contents
        AnalyseTool.PrDesc.Items.Clear()
        ' Clearing first keeps repeated calls from adding duplicate entries.
        AnalyseTool.PrName.Items.Clear()
        AnalyseTool.PrCode.Items.Clear()
        ' BOF and EOF both true means the table has no rows, and the lists stay empty.
        If MRs.BOF And MRs.EOF Then

        Else
            While Not MRs.EOF
                ' Columns are read by position: 1 goes to PrDesc, 0 to PrName, 2 to PrCode. The
                ' table's column order must match.
                AnalyseTool.PrDesc.Items.Add(MRs.Fields(1).Value)
                ' A row that fails this test is left out of PrName only. After that, PrName
                ' indexes no longer line up with PrDesc and PrCode.
                If Not IsDBNull(MRs.Fields(0).Value) Then
                    AnalyseTool.PrName.Items.Add(UCase(MRs.Fields(0).Value))
                End If
                AnalyseTool.PrCode.Items.Add(MRs.Fields(2).Value)
                MRs.MoveNext()
            End While
        End If
        MRs.Close()
        MAdoCon.Close()
        Exit Function
Errdesc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Description)
        If MAdoCon.State = ADODB.ObjectStateEnum.adStateOpen Then MAdoCon.Close()
    End Function

    ' Start client function: input file path, operation code and server information along with branch community/QID
    ' Output:  operation message
    Public Function UDPStartClient(ByVal Server As String, ByVal Request As String, ByVal port As Integer) As String
        ' Sends one ASCII datagram and takes one datagram back as the whole reply. Receive blocks
        ' the calling thread until something arrives, for at most 15 seconds.
        Dim ClientSocket As New System.Net.Sockets.UdpClient

        Dim errmsg As String = "Error,Not able to contact remote machine " & Server & "@ UDP Port:" & port & ". Possible causes are " & vbCrLf & _
              "1. SSTLM service is not running in server " & Server & "@ UDP Port:" & port & " OR " & vbCrLf & _
              "2. You might be running an older version of SSTLM (V9.00 or earlier) in the Server " & Server


        Try
            ClientSocket.Client.SetSocketOption(Net.Sockets.SocketOptionLevel.Socket, Net.Sockets.SocketOptionName.ReuseAddress, True)
            ' Connect fixes the remote endpoint, so Send needs no address.
            ClientSocket.Connect(Server, port)
            ClientSocket.Client.ReceiveTimeout = 15000


            Dim outputBytes As [Byte]() = System.Text.Encoding.ASCII.GetBytes(Request)
            ClientSocket.Send(outputBytes, outputBytes.Length)

            Dim Remote As New System.Net.IPEndPoint(System.Net.IPAddress.Any, port)
            Dim inputBytes() As [Byte] = ClientSocket.Receive(Remote)
            Dim returndata As String = System.Text.Encoding.ASCII.GetString(inputBytes)

            ClientSocket.Close()
            UDPStartClient = returndata
        Catch e As Exception
            ClientSocket.Close()
            ' Every failure returns text beginning "Error,". Callers look for "Error" to detect
            ' it.
            UDPStartClient = errmsg
        End Try
    End Function
    ''' <summary>
    ''' Sends Request with ",&lt;EOF&gt;" appended over TCP, or over UDP when UDP is set. Returns
    ''' the reply, or an "Error," message when the server cannot be reached or does not answer.
    ''' </summary>
    Public Function StartClient(ByVal Server As String, ByVal Request As String) As String

        Dim server_conn As New System.Net.Sockets.TcpClient
        Dim RequestBytes() As Byte
        Dim ReplyBuffer(1024) As Byte
        Dim Reply As String
        Dim Startpos As Integer = 1
        StartClient = ""

        Try
            ' In UDP mode the TCP client is never connected, and UDPStartClient adds the same
            ' terminator.
            If Not UDP Then
                server_conn.Connect(Server, Port)
            Else
                Request += ",<EOF>"
                StartClient = UDPStartClient(Server, Request, Port)
                Exit Function
            End If
        Catch ea As Exception
            StartClient = "Error,Not able to contact remote machine " & Server & "@ TCP Port:" & Port & ". Possible causes are " & vbCrLf & _
                          "1. SSTLM service is not running in server " & Server & "@ TCP Port:" & Port & " or" & vbCrLf & _
                          "2. You might be running an old version of SSTLM in the Server " & Server
            Exit Function
        End Try
        Request = Request & ",<EOF>"
        RequestBytes = System.Text.Encoding.Default.GetBytes(Request)

        Try
            server_conn.GetStream.Write(RequestBytes, 0, RequestBytes.Length)

            ' Loops on DoEvents until the first bytes arrive, so the window keeps responding. Other
            ' UI events can run during the wait, which gives up after 15 seconds.
            server_conn.ReceiveTimeout = 15000
            Dim Deadline As Date = Now.AddMilliseconds(server_conn.ReceiveTimeout)
            While (server_conn.GetStream.DataAvailable = False)
                If Now > Deadline Then Throw New TimeoutException()
                System.Windows.Forms.Application.DoEvents()
            End While
            If server_conn.GetStream.DataAvailable Then
                ' Reads up to 1025 bytes at a time (array bound 1024) until the server closes the
                ' connection, so a reply that comes in several segments is read whole.
                Dim n As Integer = 1
                Reply = ""
                While n > 0
                    n = server_conn.GetStream.Read(ReplyBuffer, 0, ReplyBuffer.Length)
                    Reply += System.Text.Encoding.Default.GetString(ReplyBuffer, 0, n)
                End While
                Dim temp As String = ""
                ' Copies characters up to the first NUL or the end of the reply.
                While Startpos <= Len(Reply) AndAlso Asc(Mid(Reply, Startpos, 1)) <> 0
                    temp += Mid(Reply, Startpos, 1)
                    Startpos = Startpos + 1
                End While

                StartClient = temp
            End If
        Catch ex As Exception
            StartClient = "Error,No reply from remote machine " & Server & "@ TCP Port:" & Port & ". " & ex.Message
        End Try
        server_conn.Close()
        Exit Function
    End Function

    ' ReleaseLicense function: Release license for the machine for the product
    Public Function ReleaseLicense(ByVal Server As String, ByVal ProductName As String) As String
        Dim temp As String
        ' Request format is "0,SOFTWARE\<product>", for example "0,SOFTWARE\Demo".
        Dim ClientMessage As String = RELEASE_LICENSE & "," & "SOFTWARE\" & ProductName
        temp = StartClient(Server, ClientMessage)
        ' Replies containing "Error" anywhere are not shown. Any other reply is decoded and
        ' displayed.
        If temp.IndexOf("Error") = -1 Then
            MsgBox(Decode(temp))
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The last character of x gives the number of leading hex digits to read, and 23 is subtracted
    ''' from that value. Example: "4B2" gives j=2, and &amp;H4B=75, so the result is 52.
    ''' </summary>
    Function Decode(ByVal x As String) As Integer
        Dim j As Integer
        Dim temp As Long

        j = Microsoft.VisualBasic.Right(x, 1)
        temp = CLng("&H" & Microsoft.VisualBasic.Mid(x, 1, j)) - 23
        Decode = temp
    End Function

End Module
