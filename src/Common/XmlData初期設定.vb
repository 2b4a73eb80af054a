Namespace clsCommDB

    ''' <summary>
    ''' 初期設定(INI\NNS_初期設定.XML)の内容。XmlSerializer で読み書きする。
    ''' Xml担当者 と Xml担当Level は画面が Format した文字列("00042" など)を書き戻すので String。
    ''' 設定を読まずに呼び出し元の接続で動く時も画面が数値に変換できるよう、標準値は "0"。
    ''' LOG の場所は、設定を読まずに呼び出し元の接続で動く時もログが書けるよう標準値を持つ。
    ''' </summary>
    Public Class XmlData初期設定
        ''' <summary>
        ''' XmlSerializer fills these public fields by element name. An element missing from the
        ''' file leaves the field at its initial value here, so numbers read as 0 and strings as
        ''' empty rather than Nothing.
        ''' </summary>
        Public Xml会社 As Integer
        Public Xml店舗 As Integer
        Public Xml名称 As String = ""
        Public Xml端末 As Integer
        Public Xml端末名称 As String = ""
        Public Xml担当者 As String = "0"
        Public Xml複数起動 As Integer
        ''' <summary>
        ''' pfcDBOpen uses this value unchanged as the OracleConnection connection string.
        ''' </summary>
        Public Xmlオラクル As String = ""
        Public XmlCSV_READ_PATH As String = ""
        Public XmlCSV_READ_PATHLast As String = ""
        Public XmlCSV_READ_Last As Integer
        Public XmlCSV_WRITE_PATH As String = ""
        Public XmlCSV_WRITE_PATHLast As String = ""
        Public XmlCSV_WRITE_Last As Integer
        Public XmlEXCEL_PATH As String = ""
        Public XmlPDF_PATH As String = ""
        ''' <summary>
        ''' psbログ出力ERR joins this folder under mstrPATH. With mstrPATH X, the log file becomes
        ''' X\LOG\DENP_DISP.LOG.
        ''' </summary>
        Public XmlLOG_PATH As String = "LOG"
        Public XmlLOG As String = "DENP_DISP.LOG"
        Public Xml端末Level As Integer
        Public Xml担当Level As String = "0"
        Public XmlメンテMode As Integer
        Public Xml実行チェック As Boolean
        Public XmlSuperPassWord As Integer
        Public XmlPrintNo As Integer
        Public Xml検索 As Integer
        Public Xml処理店舗 As Integer
        Public Xml下代表示 As Integer
    End Class

End Namespace
