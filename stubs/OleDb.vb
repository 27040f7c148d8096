' Stand-in for the Access (Jet OLE DB) engine: the System.Data.OleDb connection, command and
' adapter members the order form calls, handing each SQL statement to SQLite through
' Mono.Data.Sqlite. The connection string's Data Source names a SQLite database file.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public ConnectionString As String = ""
        Friend oConnection As SqliteConnection

        ''' <summary>
        ''' Opens the file named by Data Source ='...'; Windows separators become "/".
        ''' </summary>
        Public Sub Open()
            Dim sFile As String
            sFile = Mid(ConnectionString, InStr(ConnectionString, "Data Source") + Len("Data Source"))
            sFile = Trim(Mid(sFile, InStr(sFile, "=") + 1)).Trim("'"c, """"c)
            oConnection = New SqliteConnection("Data Source=" & Replace(sFile, "\", "/") & ";FailIfMissing=True")
            oConnection.Open()
        End Sub

        Public Sub Close()
            oConnection.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend oCommand As SqliteCommand

        ''' <summary>
        ''' OLE DB parameters are positional, so the name ("?") is not passed on.
        ''' </summary>
        Public Function AddWithValue(ByVal sName As String, ByVal oValue As Object) As SqliteParameter
            Dim oParameter As New SqliteParameter()
            oParameter.Value = oValue
            oCommand.Parameters.Add(oParameter)
            Return oParameter
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private oConnection As OleDbConnection

        Public Sub New()
            Parameters.oCommand = New SqliteCommand()
        End Sub

        ''' <summary>
        ''' Access's "DELETE * FROM" is said "DELETE FROM" to SQLite; other SQL goes on unchanged.
        ''' </summary>
        Public Sub New(ByVal sSQL As String, ByVal oConn As OleDbConnection)
            Parameters.oCommand = New SqliteCommand(Replace(sSQL, "DELETE * FROM", "DELETE FROM"))
            oConnection = oConn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Parameters.oCommand.Connection = oConnection.oConnection
            Return Parameters.oCommand.ExecuteNonQuery()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Parameters.oCommand.Dispose()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable
        Private oAdapter As SqliteDataAdapter

        Public Sub New(ByVal sSQL As String, ByVal oConn As OleDbConnection)
            oAdapter = New SqliteDataAdapter(sSQL, oConn.oConnection)
        End Sub

        Public Function Fill(ByVal dsData As DataSet, ByVal sTable As String) As Integer
            Return oAdapter.Fill(dsData, sTable)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            oAdapter.Dispose()
        End Sub
    End Class

End Namespace
