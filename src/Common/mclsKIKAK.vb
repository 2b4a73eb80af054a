Imports System.Data.OracleClient

Namespace clsKIKAK

    '***************************************************************
    '*  機能：企画マスタ(KIKAK)参照
    '***************************************************************
    Public Class mclsKIKAK

        ''' <summary>
        ''' Program ID written on error-log lines from this class.
        ''' </summary>
        Private Const mstrPGMID As String = "clsKIKAK"

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB

        ''' <summary>
        ''' All four key fields must be set. A row matches only when company, department, plan code
        ''' and detail number are all equal.
        ''' </summary>
        Public mintKAISYA As Integer
        Public mintBUMON As Integer
        Public mintKIKAKCD As Integer
        Public mintKIKAKMEIS As Integer
        Public mstrKIKAK_Name As String = ""

        ''' <summary>
        ''' 部門・企画コード・明細の行があれば True で mstrKIKAK_Name に名称。無ければ False で名称は空。
        ''' </summary>
        Public Function fncKIKAK_Check() As Boolean
            ' The name is cleared first, so a miss never keeps the earlier name.
            mstrKIKAK_Name = ""
            ' A missing row and a SQL error both come back as Nothing, so this returns False in
            ' either case; only the error is logged.
            Dim drowData As DataRow = mobjcommDB.fncSQL_Row(mcnnMate, mstrPGMID,
                "SELECT NM FROM KIKAK WHERE KAISYA = :KAISYA AND BUMON = :BUMON AND KIKAKCD = :KIKAKCD AND KIKAKMEIS = :KIKAKMEIS",
                "KAISYA", mintKAISYA, "BUMON", mintBUMON, "KIKAKCD", mintKIKAKCD, "KIKAKMEIS", mintKIKAKMEIS)
            If drowData Is Nothing Then Return False
            mstrKIKAK_Name = drowData("NM").ToString
            Return True
        End Function

    End Class

End Namespace
