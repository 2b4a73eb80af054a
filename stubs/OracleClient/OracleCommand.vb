' Stand-in for the Oracle client (System.Data.OracleClient; no Oracle server here): runs the program's Oracle SQL on SQLite.
Imports Mono.Data.Sqlite

Namespace System.Data.OracleClient

    ''' <summary>
    ''' CommandText is Oracle SQL as the program writes it; ExecuteReader translates it to SQLite
    ''' (modOracleSql) and runs it on Connection, which must be open.
    ''' </summary>
    Public Class OracleCommand

        Public Property CommandText As String = ""
        Public Property Connection As OracleConnection
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal cnnConnection As OracleConnection)
            CommandText = strSQL
            Connection = cnnConnection
        End Sub

        ''' <summary>
        ''' The rows are read here and the SQLite command disposed, so no statement keeps the database
        ''' file open after Connection.Close.
        ''' </summary>
        Public Function ExecuteReader() As OracleDataReader
            Dim dtbRows As New DataTable
            Dim lstRows As New List(Of Object())
            Using cmdSqlite As New SqliteCommand(FncToSqlite(CommandText), Connection.mcnnSqlite)
                cmdSqlite.Parameters.AddRange(Parameters.mlstParam.ToArray())
                Using drSqlite As SqliteDataReader = cmdSqlite.ExecuteReader()
                    Do While drSqlite.Read()
                        Dim objValues(drSqlite.FieldCount - 1) As Object
                        drSqlite.GetValues(objValues)
                        lstRows.Add(objValues)
                    Loop
                    For intCol As Integer = 0 To drSqlite.FieldCount - 1
                        dtbRows.Columns.Add(drSqlite.GetName(intCol), FncColumnType(lstRows, intCol, drSqlite.GetFieldType(intCol)))
                    Next
                End Using
            End Using
            For Each objValues As Object() In lstRows
                dtbRows.Rows.Add(objValues)
            Next
            Return New OracleDataReader(dtbRows.CreateDataReader())
        End Function

        ''' <summary>
        ''' SQLite types each value, not the column: NVL(A.HINBAN, 0) gives Int64 0 on one row and text
        ''' on the next. The column takes the type its non-NULL values share, Object when they differ,
        ''' and typSqlite (what the SQLite reader reports) when all are NULL.
        ''' </summary>
        Private Function FncColumnType(ByVal lstRows As List(Of Object()), ByVal intCol As Integer, ByVal typSqlite As Type) As Type
            Dim typColumn As Type = Nothing
            For Each objValues As Object() In lstRows
                If objValues(intCol) Is DBNull.Value Then Continue For
                If typColumn Is Nothing Then
                    typColumn = objValues(intCol).GetType()
                ElseIf typColumn IsNot objValues(intCol).GetType() Then
                    Return GetType(Object)
                End If
            Next
            Return If(typColumn, typSqlite)
        End Function

    End Class

    ''' <summary>
    ''' Values for ":NAME" placeholders. The name may be given as "NAME" or ":NAME".
    ''' </summary>
    Public Class OracleParameterCollection

        Friend ReadOnly mlstParam As New List(Of SqliteParameter)

        Public Sub AddWithValue(ByVal strName As String, ByVal objValue As Object)
            mlstParam.Add(New SqliteParameter(":" & strName.TrimStart(":"c), objValue))
        End Sub

    End Class

End Namespace
