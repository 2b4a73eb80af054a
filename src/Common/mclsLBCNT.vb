Imports System.Data.OracleClient

Namespace clsLBCNT

    '***************************************************************
    '*  機能：ラベル管理マスタ(LBCNT)参照
    '***************************************************************
    Public Class mclsLBCNT

        ''' <summary>
        ''' Program ID written on error-log lines from this class.
        ''' </summary>
        Private Const mstrPGMID As String = "clsLBCNT"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        Public mintKaisya As Integer
        Public mintCd As Integer
        ''' <summary>
        ''' Together with mintKaisya and mintCd this forms the three-part key; all three must be set
        ''' before the check.
        ''' </summary>
        Public mintLfildno As Integer
        Public mstrLbcnt_Name As String = ""

        ''' <summary>
        ''' ラベル mintCd・項目 mintLfildno の行があれば True で mstrLbcnt_Name に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function fncLbcnt_Check() As Boolean
            ' The name is cleared first, so a miss never keeps the earlier name.
            mstrLbcnt_Name = ""
            ' A missing row and a SQL error both come back as Nothing; only the error is logged.
            Dim drowData As DataRow = mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM FROM LBCNT WHERE KAISYA = :KAISYA AND CD = :CD AND LFILDNO = :LFILDNO",
                "KAISYA", mintKaisya, "CD", mintCd, "LFILDNO", mintLfildno)
            If drowData Is Nothing Then Return False
            mstrLbcnt_Name = drowData("NM").ToString
            Return True
        End Function

    End Class

End Namespace
