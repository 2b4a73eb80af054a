Imports System.Data.OracleClient

Namespace clsSNAME

    '***************************************************************
    '*  機能：その他名称マスタ(SNAME)参照
    '***************************************************************
    Public Class mclsSNAME

        Private Const mstrPGMID As String = "clsSNAME"

        ''' <summary>
        ''' Carries the key fields and the VALUE1 result for fncその他名_get. That call reads its key
        ''' from mudtSNAME(0), not from the class fields.
        ''' </summary>
        Public Structure udtSNAME
            Public mintKAISYA As Integer
            Public mintMAIN As Integer
            Public mlngSUB As Long
            Public mdecVALUE1 As Decimal
        End Structure

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' These three fields are the key for fncSname_Check, and mintKaisya also filters the list
        ''' load. fncその他名_get ignores all three.
        ''' </summary>
        Public mintKaisya As Integer
        Public mintMain As Integer
        Public mlngSub As Long
        Public mstrSname_Name As String = ""
        ''' <summary>fncその他名_get の検索キーと結果(VALUE1)。添字 0 だけ使う。</summary>
        Public mudtSNAME(0) As udtSNAME

        ''' <summary>
        ''' 会社 mintKaisya の名称を全件、呼び出し側の表(列 MAIN, SUB, NM 作成済み)に読み込む。
        ''' </summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dtbData As DataTable) As Boolean
            Return mobjcommDB.fncSQL_Load(mcnnMate, dtbData, mstrPGMID,
                "SELECT MAIN, SUB, NM FROM SNAME WHERE KAISYA = :KAISYA ORDER BY MAIN, SUB", "KAISYA", mintKaisya)
        End Function

        ''' <summary>
        ''' mintMain / mlngSub の行があれば True で mstrSname_Name に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function fncSname_Check() As Boolean
            ' The name is cleared first, so a miss never keeps the earlier name.
            mstrSname_Name = ""
            ' Both lookups share fncSNAME_Row, which takes the key as arguments so each caller can
            ' pass its own key.
            Dim drowData As DataRow = fncSNAME_Row(mintKaisya, mintMain, mlngSub)
            If drowData Is Nothing Then Return False
            mstrSname_Name = drowData("NM").ToString
            Return True
        End Function

        ''' <summary>
        ''' mudtSNAME(0) の会社・MAIN・SUB の行があれば True で mudtSNAME(0).mdecVALUE1 に VALUE1。
        ''' </summary>
        Public Function fncその他名_get() As Boolean
            Dim drowData As DataRow = fncSNAME_Row(mudtSNAME(0).mintKAISYA, mudtSNAME(0).mintMAIN, mudtSNAME(0).mlngSUB)
            ' On a miss, mdecVALUE1 keeps its earlier value.
            If drowData Is Nothing Then Return False
            ' NM and VALUE1 come from the same row query, and CDec converts VALUE1 to Decimal.
            mudtSNAME(0).mdecVALUE1 = CDec(drowData("VALUE1"))
            Return True
        End Function

        Private Function fncSNAME_Row(ByVal intKaisya As Integer, ByVal intMain As Integer, ByVal lngSub As Long) As DataRow
            ' SUB is bound as Long, while KAISYA and MAIN are bound as Integer.
            Return mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM, VALUE1 FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN AND SUB = :SUB",
                "KAISYA", intKaisya, "MAIN", intMain, "SUB", lngSub)
        End Function

    End Class

End Namespace
