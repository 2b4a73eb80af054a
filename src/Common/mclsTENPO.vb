Imports System.Data.OracleClient

Namespace clsTENPO

    '***************************************************************
    '*  機能：店舗マスタ(TENPO)参照
    '***************************************************************
    Public Class mclsTENPO

        Private Const mstrPGMID As String = "clsTENPO"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' This is the only filter for the list load, so set it before calling
        ''' fncSQL_DataTable_Index_Get.
        ''' </summary>
        Public mintKAISYA As Integer

        ''' <summary>
        ''' 会社 mintKAISYA の店舗を全件、呼び出し側の表(列 CD, NM 作成済み)に読み込む。
        ''' </summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dtbData As DataTable) As Boolean
            ' Rows come back ordered by CD. dtbData is not cleared, so a second call on a keyed
            ' table overwrites matching codes and keeps the rest.
            Return mobjcommDB.fncSQL_Load(mcnnMate, dtbData, mstrPGMID,
                "SELECT CD, NM FROM TENPO WHERE KAISYA = :KAISYA ORDER BY CD", "KAISYA", mintKAISYA)
        End Function

    End Class

End Namespace
