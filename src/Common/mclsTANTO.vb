Imports System.Data.OracleClient

Namespace clsTANTO

    '***************************************************************
    '*  機能：担当者マスタ(TANTO)参照
    '***************************************************************
    Public Class mclsTANTO

        Private Const mstrPGMID As String = "clsTANTO"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' This is the only filter for the list load, so set it before calling
        ''' fncSQL_DataTable_Index_Get.
        ''' </summary>
        Public mintKAISYA As Integer

        ''' <summary>
        ''' 会社 mintKAISYA の担当者を全件、呼び出し側の表(列 CD, NM 作成済み)に読み込む。
        ''' </summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dtbData As DataTable) As Boolean
            ' Rows come back ordered by CD. dtbData is not cleared, so a second call on a keyed
            ' table overwrites matching codes and keeps the rest.
            Return mobjcommDB.fncSQL_Load(mcnnMate, dtbData, mstrPGMID,
                "SELECT CD, NM FROM TANTO WHERE KAISYA = :KAISYA ORDER BY CD", "KAISYA", mintKAISYA)
        End Function

    End Class

End Namespace
