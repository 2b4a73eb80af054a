Imports System.Data.OracleClient

Namespace frmMASTER_GET

    ''' <summary>
    ''' マスタ検索。この画面は接続と共通オブジェクト(mobjCmn)を渡すだけで、検索は行わない。
    ''' </summary>
    Public Class mfrmMASTER_GET
        ''' <summary>
        ''' Holds the shared connection and the common object; no code in this class uses them.
        ''' </summary>
        Public mcnnMate As OracleConnection
        Public mobjCmn As clsCommDB.mclsCommDB
    End Class

End Namespace
