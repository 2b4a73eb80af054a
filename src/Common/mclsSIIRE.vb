Imports System.Data.OracleClient

Namespace clsSIIRE

    '***************************************************************
    '*  機能：仕入先マスタ(SIIRE)参照
    '***************************************************************
    Public Class mclsSIIRE

        Private Const mstrPGMID As String = "clsSIIRE"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' This is the only filter for the list load, so set it before calling
        ''' fncSQL_DataTable_Index_Get.
        ''' </summary>
        Public mintKAISYA As Integer

        ''' <summary>
        ''' 会社 mintKAISYA の仕入先を全件、呼び出し側の表(列 CD, NM 作成済み)に読み込む。
        ''' </summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dtbData As DataTable) As Boolean
            ' Rows come back ordered by CD. dtbData is not cleared, so a second call on a keyed
            ' table overwrites matching codes and keeps the rest.
            Return mobjcommDB.fncSQL_Load(mcnnMate, dtbData, mstrPGMID,
                "SELECT CD, NM FROM SIIRE WHERE KAISYA = :KAISYA ORDER BY CD", "KAISYA", mintKAISYA)
        End Function

    End Class

End Namespace
