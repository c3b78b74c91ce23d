' Stand-in for ADODB (COM, not to be had here): hands the SQL to SQLite through Mono.Data.Sqlite,
' on the file named by "Data Source=" in the connection string. Provider and password parts are ignored.
Imports Mono.Data.Sqlite

Namespace ADODB
    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Private Db As SqliteConnection

        Public ReadOnly Property State As ObjectStateEnum
            Get
                If Db Is Nothing Then Return ObjectStateEnum.adStateClosed
                Return ObjectStateEnum.adStateOpen
            End Get
        End Property

        Public Sub Open(ByVal ConnectionString As String, Optional ByVal UserID As String = "", Optional ByVal Password As String = "")
            Dim file As String = ""
            For Each part As String In ConnectionString.Split(";"c)
                If part.Trim.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then
                    file = part.Trim.Substring("Data Source=".Length).Replace("\"c, System.IO.Path.DirectorySeparatorChar)
                End If
            Next
            Db = New SqliteConnection("Data Source=" & file & ";FailIfMissing=True")
            Db.Open()
        End Sub

        Public Function Execute(ByVal CommandText As String) As Recordset
            Dim rs As New Recordset
            Using cmd As New SqliteCommand(CommandText, Db), reader As SqliteDataReader = cmd.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rs.Rows.Add(row)
                End While
            End Using
            Return rs
        End Function

        Public Sub Close()
            Db.Close()
            Db = Nothing
        End Sub
    End Class

    Public Class Field
        Public Value As Object
    End Class

    Public Class Recordset
        Friend Rows As New System.Collections.Generic.List(Of Object())
        Private Position As Integer

        Public ReadOnly Property BOF As Boolean
            Get
                Return Rows.Count = 0
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' ADODB's Fields also takes a column name; this stub takes only an ordinal index into the
        ''' current row.
        ''' </summary>
        Public ReadOnly Property Fields(ByVal Index As Integer) As Field
            Get
                Return New Field With {.Value = Rows(Position)(Index)}
            End Get
        End Property

        Public Sub MoveNext()
            Position += 1
        End Sub

        ''' <summary>
        ''' After Close this stub still answers BOF and EOF as True, where ADODB raises an error
        ''' when a closed recordset's BOF or EOF is read.
        ''' </summary>
        Public Sub Close()
            Rows.Clear()
        End Sub
    End Class
End Namespace
