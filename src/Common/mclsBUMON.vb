Imports System.Data.OracleClient

Namespace clsBUMON

    '***************************************************************
    '*  機能：部門マスタ(BUMON)参照
    '***************************************************************
    Public Class mclsBUMON

        ''' <summary>
        ''' Every query passes this as the program ID, so errors from this class are logged under
        ''' it.
        ''' </summary>
        Private Const mstrPGMID As String = "clsBUMON"

        ''' <summary>
        ''' The caller must set both before any lookup. The queries run on this connection through
        ''' the helpers of the common object.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public mintKaisya As Integer
        Public mintCd As Integer
        Public mstrBumon_Name As String = ""

        ''' <summary>
        ''' 会社 mintKaisya の部門を全件、呼び出し側の表(列 CD, NM 作成済み)に読み込む。
        ''' </summary>
        Public Function fncSQL_DataTable_Index_Get(ByVal dtbData As DataTable) As Boolean
            ' fncSQL_Load binds the KAISYA pair and, on a SQL error, logs it and returns False.
            ' dtbData is not cleared first, so existing rows with a matching CD key are
            ' overwritten and the others are kept.
            Return mobjcommDB.fncSQL_Load(mcnnMate, dtbData, mstrPGMID,
                "SELECT CD, NM FROM BUMON WHERE KAISYA = :KAISYA ORDER BY CD", "KAISYA", mintKaisya)
        End Function

        ''' <summary>
        ''' 部門 mintCd があれば True で mstrBumon_Name に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function fncBumon_Check() As Boolean
            ' The name is cleared first, so a missed or failed lookup never keeps the previous
            ' code's name.
            mstrBumon_Name = ""
            Dim drowData As DataRow = mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM FROM BUMON WHERE KAISYA = :KAISYA AND CD = :CD", "KAISYA", mintKaisya, "CD", mintCd)
            If drowData Is Nothing Then Return False
            mstrBumon_Name = drowData("NM").ToString
            Return True
        End Function

    End Class

End Namespace
