Imports System.IO
Imports System.Text
Imports System.Data.OracleClient
Imports System.Xml.Serialization

Namespace clsCommDB

    '***************************************************************
    '*  機能：共通処理(初期設定・DB接続・システム日付・メッセージ・ログ)
    '***************************************************************
    Public Class mclsCommDB

        ''' <summary>アプリケーションのフォルダ(画面が設定する)</summary>
        Public mstrPATH As String = ""
        ''' <summary>
        ''' This starts with the class defaults, so a caller that never reads the file still gets
        ''' the LOG folder and file names. pfc共通開始 replaces the whole object.
        ''' </summary>
        Public Xml初期設定 As New XmlData初期設定
        Public mcnnMate As OracleConnection

        Public mintSYSDATE As Integer         'yyyymmdd
        Public mintSYSDATE_Time As Integer    'hhmmss

        Public mstrMsg_1 As String = ""
        Public mstrMsg_2 As String = ""

        ''' <summary>初期設定を読めた時だけ True。psb共通終了 はこの時だけ書き戻す。</summary>
        Private mbln開始 As Boolean = False

        ''' <summary>
        ''' The read in pfc共通開始 and the write in psb共通終了 share this one serializer, so both use the
        ''' same element layout.
        ''' </summary>
        Private mobjSerializer As New XmlSerializer(GetType(XmlData初期設定))

        ''' <summary>
        ''' 初期設定ファイルを読み込む。ファイルが無い・読めない時は False。
        ''' </summary>
        Public Function pfc共通開始(ByVal objOwner As Object) As Boolean
            ' A missing file leaves Xml初期設定 at its defaults and mbln開始 False.
            If Not File.Exists(fnc初期設定File()) Then
                Return False
            End If
            Try
                Using objReader As New StreamReader(fnc初期設定File(), Encoding.UTF8)
                    ' The assignment happens only after a successful parse, so any read or parse
                    ' error leaves the defaults in place.
                    Xml初期設定 = CType(mobjSerializer.Deserialize(objReader), XmlData初期設定)
                End Using
            Catch ex As Exception
                Return False
            End Try
            mbln開始 = True
            Return True
        End Function

        ''' <summary>
        ''' 初期設定を書き戻す。pfc共通開始 で読めていない時は標準値で上書きしないよう何もしない。
        ''' </summary>
        Public Sub psb共通終了()
            If Not mbln開始 Then
                Exit Sub
            End If
            ' Append is False, so the current settings replace the whole file. An exception while
            ' writing is not caught here.
            Using objWriter As New StreamWriter(fnc初期設定File(), False, Encoding.UTF8)
                mobjSerializer.Serialize(objWriter, Xml初期設定)
            End Using
        End Sub

        ''' <summary>
        ''' Xmlオラクル の接続文字列で mcnnMate を作って開く。開けない時は False。
        ''' </summary>
        Public Function pfcDBOpen() As Boolean
            Try
                ' If Open throws, mcnnMate keeps referring to the new, unopened connection rather
                ' than being reset.
                mcnnMate = New OracleConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' 現在日時を一度だけ取り、日付(yyyymmdd)と時刻(hhmmss)に分けて持つ。
        ''' </summary>
        Public Sub pfcGetSysdate()
            ' Taking Now once keeps the date and the time from the same instant. Two separate
            ' reads could mismatch across midnight.
            Dim dtmNow As DateTime = DateTime.Now
            ' yyyyMMdd is eight digits and fits in Integer. HHmmss uses the 24-hour clock, so
            ' 2:07:09 PM becomes 140709.
            mintSYSDATE = CInt(dtmNow.ToString("yyyyMMdd"))
            mintSYSDATE_Time = CInt(dtmNow.ToString("HHmmss"))
        End Sub

        ''' <summary>
        ''' メッセージ(INI\NNS_MSG.TXT の「番号,文言」行)を二つ取り、mstrMsg_1 / mstrMsg_2 に入れる。
        ''' 番号が無い時は空文字。
        ''' </summary>
        Public Sub FncGET_MSG(ByVal intMsg1 As Integer, ByVal intMsg2 As Integer)
            mstrMsg_1 = ""
            mstrMsg_2 = ""
            ' Each call reads the whole file again, and a missing file throws out of this sub. If
            ' a number appears on several lines, the last line wins.
            For Each strLine As String In File.ReadAllLines(Path.Combine(mstrPATH, "INI", "NNS_MSG.TXT"), Encoding.UTF8)
                ' A split limit of 2 keeps commas inside the message text: "12,A,B" gives number
                ' 12 and text "A,B".
                Dim aryWK() As String = strLine.Split(New Char() {","c}, 2)
                If aryWK.Length < 2 Then Continue For
                ' Only the number is trimmed, so the text keeps any leading spaces. If intMsg1
                ' equals intMsg2, both fields get the same text.
                If aryWK(0).Trim = CStr(intMsg1) Then mstrMsg_1 = aryWK(1)
                If aryWK(0).Trim = CStr(intMsg2) Then mstrMsg_2 = aryWK(1)
            Next
        End Sub

        ''' <summary>
        ''' エラーログ(<mstrPATH>\<XmlLOG_PATH>\<XmlLOG>)に「日時 プログラムID SQL [エラー内容]」を1行追加する。
        ''' </summary>
        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal ex As Object)
            Dim strFolder As String = Path.Combine(mstrPATH, Xml初期設定.XmlLOG_PATH)
            ' The fields are tab-separated: time, program ID, SQL, and then the message when ex is
            ' given.
            Dim strLine As String = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & strPGMID & vbTab & strSQL
            If ex IsNot Nothing Then
                ' Removing CR and turning LF into a space keeps each log entry on one line.
                strLine = strLine & vbTab & CStr(ex.Message).Replace(vbCr, "").Replace(vbLf, " ")
            End If
            Directory.CreateDirectory(strFolder)
            File.AppendAllText(Path.Combine(strFolder, Xml初期設定.XmlLOG), strLine & vbCrLf, Encoding.UTF8)
        End Sub

        ''' <summary>
        ''' マスタ参照クラス共通のSQL実行。objParam は「名前, 値」の組を並べる(SQL側は :名前)。
        ''' 結果を dtbData に読み込む。SQLが例外になった時はログを書いて False。
        ''' </summary>
        Friend Function fncSQL_Load(ByVal cnnMate As OracleConnection, ByVal dtbData As DataTable, ByVal strPGMID As String,
                                    ByVal strSQL As String, ByVal ParamArray objParam() As Object) As Boolean
            Dim drData As OracleDataReader = Nothing
            Try
                Dim cmdMate As New OracleCommand(strSQL, cnnMate)
                ' objParam must hold an even count: index i is a parameter name and index i+1 is
                ' its value.
                For intIdx As Integer = 0 To objParam.Length - 1 Step 2
                    cmdMate.Parameters.AddWithValue(CStr(objParam(intIdx)), objParam(intIdx + 1))
                Next
                drData = cmdMate.ExecuteReader()
                ' Rows are added to whatever dtbData already holds. If dtbData has a primary key,
                ' matching rows are overwritten.
                dtbData.Load(drData, LoadOption.OverwriteChanges)
            Catch ex As Exception
                psbログ出力ERR(strPGMID, strSQL, ex)
                Return False
            Finally
                If drData IsNot Nothing Then drData.Close()
            End Try
            Return True
        End Function

        ''' <summary>
        ''' fncSQL_Load の1行版。該当なし・SQLエラーの時は Nothing。
        ''' </summary>
        Friend Function fncSQL_Row(ByVal cnnMate As OracleConnection, ByVal strPGMID As String,
                                   ByVal strSQL As String, ByVal ParamArray objParam() As Object) As DataRow
            Dim dtbData As New DataTable
            ' objParam is passed on as the array itself, so the pairs arrive unchanged. Only the
            ' first row is returned, even when several rows match.
            If fncSQL_Load(cnnMate, dtbData, strPGMID, strSQL, objParam) AndAlso dtbData.Rows.Count > 0 Then
                Return dtbData.Rows(0)
            End If
            Return Nothing
        End Function

        Private Function fnc初期設定File() As String
            ' The path is relative to mstrPATH, so the form must set mstrPATH before pfc共通開始.
            ' Otherwise the path resolves against the working directory.
            Return Path.Combine(mstrPATH, "INI", "NNS_初期設定.XML")
        End Function

    End Class

End Namespace
