' Stand-in for the Oracle client (System.Data.OracleClient; no Oracle server here): a connection to a SQLite file.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.OracleClient

    ''' <summary>
    ''' ConnectionString is "Data Source=&lt;SQLite file&gt;", relative to the current directory or absolute
    ''' (other keys such as User Id are ignored). Open throws when the file does not exist, so SQLite
    ''' never creates an empty database in its place.
    ''' </summary>
    Public Class OracleConnection
        Implements IDisposable

        Public Property ConnectionString As String = ""

        ''' <summary>The open SQLite connection that OracleCommand runs on (Nothing before Open).</summary>
        Friend mcnnSqlite As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal strConnectionString As String)
            ConnectionString = strConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If mcnnSqlite Is Nothing Then Return ConnectionState.Closed
                Return mcnnSqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim objBuilder As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            ' Settings may hold a Windows path; SQLite itself does not understand backslashes here.
            Dim strPath As String = CStr(objBuilder("Data Source")).Replace("\"c, Path.DirectorySeparatorChar)
            strPath = Path.GetFullPath(strPath)
            If Not File.Exists(strPath) Then
                Throw New FileNotFoundException("データベースファイルがありません: " & strPath, strPath)
            End If
            mcnnSqlite = New SqliteConnection("Data Source=" & strPath)
            mcnnSqlite.Open()
        End Sub

        Public Sub Close()
            If mcnnSqlite IsNot Nothing Then mcnnSqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

    End Class

End Namespace
