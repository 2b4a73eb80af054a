Imports System.Data.OracleClient

Namespace clsKMF

    '***************************************************************
    '*  機能：顧客マスタ(KMF)参照
    '***************************************************************
    Public Class mclsKMF

        Private Const mstrPGMID As String = "clsKMF"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public mintKaisya As Integer
        ''' <summary>
        ''' The customer code is Long, unlike the Integer codes of the other lookups, and it is
        ''' bound as Long.
        ''' </summary>
        Public mlngCd As Long
        Public mstrKmf_Name As String = ""

        ''' <summary>
        ''' 顧客 mlngCd があれば True で mstrKmf_Name に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function fncKmf_Check() As Boolean
            ' The name is cleared first, so a miss never keeps the earlier name.
            mstrKmf_Name = ""
            ' A missing row and a SQL error both give Nothing. Only the error is logged, under
            ' clsKMF.
            Dim drowData As DataRow = mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM FROM KMF WHERE KAISYA = :KAISYA AND CD = :CD", "KAISYA", mintKaisya, "CD", mlngCd)
            If drowData Is Nothing Then Return False
            mstrKmf_Name = drowData("NM").ToString
            Return True
        End Function

    End Class

End Namespace
