' Stand-in for the Oracle client (System.Data.OracleClient; no Oracle server here): the rows of one query.
Imports System.Data.Common

Namespace System.Data.OracleClient

    ''' <summary>
    ''' Hands every call to a reader over the rows OracleCommand.ExecuteReader has read from SQLite,
    ''' so DataTable.Load (with its schema table), Read, Item(name) and Close behave as with any
    ''' data reader.
    ''' </summary>
    Public Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly mdrInner As DbDataReader

        Friend Sub New(ByVal drInner As DbDataReader)
            mdrInner = drInner
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mdrInner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mdrInner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mdrInner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mdrInner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mdrInner.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal intOrdinal As Integer) As Object
            Get
                Return mdrInner(intOrdinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal strName As String) As Object
            Get
                Return mdrInner(strName)
            End Get
        End Property

        Public Overrides Sub Close()
            mdrInner.Close()
        End Sub

        Public Overrides Function Read() As Boolean
            Return mdrInner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mdrInner.NextResult()
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return mdrInner.GetSchemaTable()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mdrInner.GetEnumerator()
        End Function

        Public Overrides Function GetName(ByVal intOrdinal As Integer) As String
            Return mdrInner.GetName(intOrdinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal strName As String) As Integer
            Return mdrInner.GetOrdinal(strName)
        End Function

        Public Overrides Function GetDataTypeName(ByVal intOrdinal As Integer) As String
            Return mdrInner.GetDataTypeName(intOrdinal)
        End Function

        Public Overrides Function GetFieldType(ByVal intOrdinal As Integer) As Type
            Return mdrInner.GetFieldType(intOrdinal)
        End Function

        Public Overrides Function GetValue(ByVal intOrdinal As Integer) As Object
            Return mdrInner.GetValue(intOrdinal)
        End Function

        Public Overrides Function GetValues(ByVal objValues() As Object) As Integer
            Return mdrInner.GetValues(objValues)
        End Function

        Public Overrides Function IsDBNull(ByVal intOrdinal As Integer) As Boolean
            Return mdrInner.IsDBNull(intOrdinal)
        End Function

        Public Overrides Function GetBoolean(ByVal intOrdinal As Integer) As Boolean
            Return mdrInner.GetBoolean(intOrdinal)
        End Function

        Public Overrides Function GetByte(ByVal intOrdinal As Integer) As Byte
            Return mdrInner.GetByte(intOrdinal)
        End Function

        Public Overrides Function GetBytes(ByVal intOrdinal As Integer, ByVal lngDataOffset As Long, ByVal bytBuffer() As Byte, ByVal intBufferOffset As Integer, ByVal intLength As Integer) As Long
            Return mdrInner.GetBytes(intOrdinal, lngDataOffset, bytBuffer, intBufferOffset, intLength)
        End Function

        Public Overrides Function GetChar(ByVal intOrdinal As Integer) As Char
            Return mdrInner.GetChar(intOrdinal)
        End Function

        Public Overrides Function GetChars(ByVal intOrdinal As Integer, ByVal lngDataOffset As Long, ByVal chrBuffer() As Char, ByVal intBufferOffset As Integer, ByVal intLength As Integer) As Long
            Return mdrInner.GetChars(intOrdinal, lngDataOffset, chrBuffer, intBufferOffset, intLength)
        End Function

        Public Overrides Function GetDateTime(ByVal intOrdinal As Integer) As Date
            Return mdrInner.GetDateTime(intOrdinal)
        End Function

        Public Overrides Function GetDecimal(ByVal intOrdinal As Integer) As Decimal
            Return mdrInner.GetDecimal(intOrdinal)
        End Function

        Public Overrides Function GetDouble(ByVal intOrdinal As Integer) As Double
            Return mdrInner.GetDouble(intOrdinal)
        End Function

        Public Overrides Function GetFloat(ByVal intOrdinal As Integer) As Single
            Return mdrInner.GetFloat(intOrdinal)
        End Function

        Public Overrides Function GetGuid(ByVal intOrdinal As Integer) As Guid
            Return mdrInner.GetGuid(intOrdinal)
        End Function

        Public Overrides Function GetInt16(ByVal intOrdinal As Integer) As Short
            Return mdrInner.GetInt16(intOrdinal)
        End Function

        Public Overrides Function GetInt32(ByVal intOrdinal As Integer) As Integer
            Return mdrInner.GetInt32(intOrdinal)
        End Function

        Public Overrides Function GetInt64(ByVal intOrdinal As Integer) As Long
            Return mdrInner.GetInt64(intOrdinal)
        End Function

        Public Overrides Function GetString(ByVal intOrdinal As Integer) As String
            Return mdrInner.GetString(intOrdinal)
        End Function

    End Class

End Namespace
