Imports System.Data.OracleClient

Namespace clsSYSTM

    ''' <summary>
    ''' システムマスタ参照。この画面は接続と共通オブジェクトを渡すだけで、参照は行わない。
    ''' </summary>
    Public Class mclsSYSTM
        ''' <summary>
        ''' Both are public fields that the caller assigns; this class never reads them.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
    End Class

End Namespace
