' Loads the screen's caption text for each slip type from a Shift_JIS XML settings file, or writes
' a default file when none exists, and splits the comma lists into caption arrays. It also builds
' keyed code-to-name tables for the store, supplier, staff, department and name masters, and runs
' Oracle queries into form-level DataTables. subLOCAL_XML_Get must fill Xml設定 before
' subXml_To_Array runs, because the split reads those properties. Each master routine adds its
' columns before the fill call. All query helpers share one command object, mcmdMate, on the
' connection mcnnMate.
Option Strict Off
Option Explicit On

Imports System.Data.OracleClient

Partial Public Class mFrmSK_DENP_DISP
    Inherits Form



    'Xml_Read_用


    Private Const mstrPGMID As String = "FrmDENP_DISP"


    ''' <summary>
    ''' If the file exists, it is read into Xml設定 and split. If it is missing, every property gets a
    ''' built-in default list, the lists are split, and they are written out so the next start reads
    ''' the file. A file that exists but cannot be read is never replaced by defaults.
    ''' </summary>
    Private Sub subLOCAL_XML_Get()
        '20170110強化・機能追加対応
        'XMLファイルが存在すれば読み取る
        'XMLファイルが存在しない場合は標準値を設定する

        strXml_File = gstrAPL_PATH & "\INI\SK_DENP_DISP_伝票表示.XML" 'パス付
        Dim Lenreturn As String

        If System.IO.File.Exists(strXml_File) Then
            ' Dir returns the file name, or an empty string when the file does not match the
            ' vbNormal attribute (for example a hidden or system file). Such a file is skipped
            ' without loading the defaults either.
            Lenreturn = Dir(strXml_File, vbNormal)
            If Len(Lenreturn) > 1 Then
                ' Any failure in reading, deserializing or splitting is swallowed. For example, a
                ' list with too few entries raises an index error partway through the split, so
                ' the arrays keep whatever they held or had been assigned so far.
                Try
                    Using objStreamReader As New System.IO.StreamReader(
                    strXml_File, Shift_JIS)
                        Xml設定 = CType(serializer.Deserialize(
                        objStreamReader), XmlData)
                    End Using

                    ' Runs only after Xml設定 has been replaced by the file's contents, so the
                    ' arrays never mix file values with old settings unless the split itself
                    ' fails.
                    subXml_To_Array()
                Catch ex As Exception
                End Try
            End If
        Else
            ' Each header list holds one entry per slip type in a fixed order, from index 0 for 発注
            ' to index 10 for 仕入(返品・値引き). The trailing comma adds an empty twelfth element, which
            ' is what lets the title loop read index 11. Padding spaces only align the file and
            ' are trimmed off when split.
            Xml設定.Xmlタイトル = "発注伝票表示, 売上伝票表示, 仕入伝票表示,移動(店間移動)伝票表示, 移動(部門振替)伝票表示,移動(在庫－)伝票表示, 移動(在替＋)伝票表示,棚卸伝票表示,売掛入金伝票表示,買掛支払伝票表示,仕入(返品・値引き)伝票,"
            Xml設定.Xml伝票区分 = "  伝票区分 :,   伝票区分 :,   伝票区分 :,            伝票区分 :,             伝票区分 :,          伝票区分 :,           伝票区分 :,  伝票区分 :,      伝票区分 :,      伝票区分 :,　    　　  伝票区分 :,"
            Xml設定.Xml店舗 = "    　　事業部 :,   売上店舗 :,   仕入店舗 :,            出荷店舗 :,             振替店舗 :,          振替店舗 :,           振替店舗 :,  棚卸店舗 :,      入力店舗 :,      入力店舗 :,　　　　　　仕入店舗 :,"
            Xml設定.Xmlその他 = "    ブランド :,     得意先 :,     仕入先 :,            入荷店舗 :,               元部門 :,          振替種別 :,           振替種別 :,  端末番号 :,        得意先 :,                ,　　　　　　　仕入先 :,"
            Xml設定.Xml担当者 = "      担当者 :,     担当者 :,     担当者 :,              担当者 :,               担当者 :,            担当者 :,             担当者 :,    担当者 :,        担当者 :,        担当者 :,　　　　　　　担当者 :,"
            Xml設定.Xml備考 = "          備考 :,     メモ１ :,       備考 :,                備考 :,                 備考 :,              備考 :,               備考 :,      備考 :,          備考 :,          備考 :,　　　　　　　  備考 :,"
            Xml設定.Xmlその他2 = "    その他2 :,   レジ番号 :,   委託区分 :,            入荷日付 :,              その他2 :,           その他2 :,            その他2 :,    棚番号 :,       その他2 :,       その他2 :,            委託区分 :,"
            Xml設定.Xmlその他3 = "    その他3 :,       客層 :,     運送料 :,             その他3 :,              その他3 :,           その他3 :,            その他3 :,  入力区分 :,       その他3 :,       その他3 :,                      ,"
            Xml設定.Xmlその他4 = "    その他4 :,    その他4 :,       値引 :,            入荷日 4 :,              その他4 :,           その他4 :,            その他4 :,   その他4 :,       その他4 :,       その他4 :,                      ,"
            Xml設定.Xml備考2 = "        備考2 :,     メモ２ :,            :,               備考2 :,                備考2 :,             備考2 :,              備考2 :,     備考2 :,         備考2 :,         備考2 :,                      ,"
            Xml設定.Xml処理日付 = "  発注日付 :,   売上日付 :,   仕入日付 :,            移動日付 :,             振替日付 :,          振替日付 :,           振替日付 :,  棚卸日付 :,      入金日付 :,      支払日付 :,            処理日付 :,"
            Xml設定.Xml伝票日付 = "  完了日付 :,   伝票日付 :,   伝票日付 :,            伝票日付 :,             伝票日付 :,          処理日付 :,           処理日付 :,  端末番号 :,                ,                ,            伝票日付 :,"
            Xml設定.Xml伝票番号 = "  伝票番号 :,   伝票番号 :,   伝票番号 :,            伝票番号 :,             伝票番号 :,          伝票番号 :,           伝票番号 :,  伝票番号 :,      伝票番号 :,      伝票番号 :,            伝票番号 :,"
            Xml設定.Xmlその他5 = "   合計数量 :,   合計数量 :,   合計数量 :,            合計数量 :,             合計数量 :,          合計数量 :,           合計数量 :,  合計数量 :,      　　　　 :,      　　　　 :,            合計数量 :,"
            Xml設定.Xmlその他6 = "   合計下代 :,   合計下代 :,   合計下代 :,            合計下代 :,             合計下代 :,          合計下代 :,           合計下代 :,  合計下代 :,      　　　　 :,      　　　　 :,            合計下代 :,"
            Xml設定.Xmlその他7 = "   合計上代 :,   合計売価 :,   合計上代 :,            合計上代 :,             合計上代 :,          合計上代 :,           合計上代 :,  合計上代 :,      　　　　 :,      　　　　 :,            合計上代 :,"
            ' Detail-column lists carry 16 entries, index 0 to 15, matching the 0 To 15 loops in
            ' subXml_To_Array. An entry of only spaces yields an empty caption for that column.
            Xml設定.XmlEL_33 = "   品番コード,　  アイテム,　製品仕上日,　　　上代,　　　　　,  　上代計,　合計数量,　　仕入日,  品番名称,　品番情報,店頭投入日,　　　原価,プレス検品,　　下代計,　発注明細,　仕入数量"
            Xml設定.XmlEL_34 = "   商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,  　　　　,　　カラー,　　　季節,　　　    ,    値引額,　　　　　,  　　　  "
            Xml設定.XmlEL_36 = "   品番コード,  　アイテム,　          ,　　　上代,　　　　　,  　上代計,　合計数量,  発注日付,  品番名称,　品番情報,店頭投入日,　　　原価,プレス検品,　　下代計,　仕入明細,　発注番号"
            Xml設定.XmlEL_38_01 = "商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,  　　　　,　　カラー,　　　季節,　　　下代,　下代合計,　　　　　,  　　　  "
            Xml設定.XmlEL_38_03 = "商品コード,ブランド名称,　移動元部門,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,移動先部門,　　カラー,　　　季節,　　　下代,　下代合計,　　　　　,  　　　  "
            Xml設定.XmlEL_38_11 = "商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,　　　　　,　　カラー,　　　季節,　　　下代,　下代合計,　　　　　,  　　　  "
            Xml設定.XmlEL_38_12 = "商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,　　　　　,　　カラー,　　　季節,　　　下代,　下代合計,　　　　　,  　　　  "

            Xml設定.XmlEL_39 = "   商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,エラー内容,　　カラー,　　　季節,　　　下代,　下代合計,　　　　　,  　　　  "
            ' Only elements 1 to 5 of this list are read into mstrTender. With these defaults that
            ' gives 取引, 金額, 金額, クレジット, クレジット, so element 0 and everything after index 5 only fill
            ' out the list.
            Xml設定.XmlEL_TENDER = " 取引明細, 　     取引,        金額,      金額,クレジット,クレジット,回数,,,,</XmlEL_TENDER>"
            ' The split gives more than 16 elements here. The loop takes the first 16 and ignores
            ' the rest.
            Xml設定.XmlEL_40 = "　　　　　　 ,　　　　　　, 　     備考,      備考,      備考,      入金科目,　　科目名称,    　　　　,　　　　　　,　　　 入金金額,  ,  ,  ,  ,  ,  ,  ,  ,"
            Xml設定.XmlEL_41 = "支払先コード ,　支払先名称,     　 備考,      備考,      備考,　　　支払科目,    科目名称,  　支払金額,  振込手数料,　　　支払合計 ,  ,  ,  ,  ,  ,  ,  ,  ,"

            Xml設定.XmlEL_36_01 = "商品コード,ブランド名称,アイテム区分,  　サイズ,      数量,  　　上代,　上代合計,  商品名称,  　　品番,  　　　　,　　カラー,　　　季節,　　　原価,　原価合計,　　　　　,  　　　  "

            ' Splitting happens before the write, so the form's arrays hold the defaults even
            ' though the file is written afterwards.
            subXml_To_Array()

            ' False overwrites any existing file. The same Shift_JIS encoding as the reader keeps
            ' the Japanese captions readable on the next load. This write is outside any Try, so
            ' an I/O error here reaches the caller.
            Dim objStreamWriter As New System.IO.StreamWriter(
            strXml_File, False, Shift_JIS)
            serializer.Serialize(objStreamWriter, Xml設定)
            objStreamWriter.Close()


        End If

    End Sub

    ''' <summary>
    ''' Splits each comma list in Xml設定, trims each piece and copies it into a fixed-index array.
    ''' Header arrays are indexed by slip type (0 to 10) and detail arrays by column (0 to 15).
    ''' Extra entries are ignored, but a list shorter than its loop raises an index error. For
    ''' example, "  伝票区分 :,   伝票区分 :" gives str伝票区分(0) = "伝票区分 :".
    ''' </summary>
    Private Sub subXml_To_Array()
        '20170110強化・機能追加対応
        Dim aryWK As String()
        Dim ix As Integer

        '(1)タイトルと伝票項目データ取得
        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlタイトル, ",")
        ' 12 titles are read, one more than the 11 used for the other header labels.
        For ix = 0 To 11
            strタイトル(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml伝票区分, ",")
        For ix = 0 To 10
            str伝票区分(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml店舗, ",")
        For ix = 0 To 10
            str店舗(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他, ",")
        For ix = 0 To 10
            strその他(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml担当者, ",")
        For ix = 0 To 10
            str担当者(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml備考, ",")
        For ix = 0 To 10
            str備考(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他2, ",")
        For ix = 0 To 10
            strその他2(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他3, ",")
        For ix = 0 To 10
            strその他3(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他4, ",")
        For ix = 0 To 10
            strその他4(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml備考2, ",")
        For ix = 0 To 10
            str備考2(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml処理日付, ",")
        For ix = 0 To 10
            str処理日付(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml伝票日付, ",")
        For ix = 0 To 10
            str伝票日付(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xml伝票番号, ",")
        For ix = 0 To 10
            str伝票番号(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他5, ",")
        For ix = 0 To 10
            strその他5(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他6, ",")
        For ix = 0 To 10
            strその他6(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.Xmlその他7, ",")
        For ix = 0 To 10
            strその他7(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_33, ",")
        For ix = 0 To 15
            strEL_33(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_34, ",")
        For ix = 0 To 15
            strEL_34(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_36, ",")
        For ix = 0 To 15
            strEL_36(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_38_01, ",")
        For ix = 0 To 15
            strEL_38_01(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_38_03, ",")
        For ix = 0 To 15
            strEL_38_03(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_38_11, ",")
        For ix = 0 To 15
            strEL_38_11(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_38_12, ",")
        For ix = 0 To 15
            strEL_38_12(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_39, ",")
        For ix = 0 To 15
            strEL_39(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_TENDER, ",")
        ' The loop starts at 1, so mstrTender(0) is never assigned here.
        For ix = 1 To 5
            mstrTender(ix) = aryWK(ix).Trim()
        Next

        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_40, ",")
        For ix = 0 To 15
            strEL_40(ix) = aryWK(ix).Trim()
        Next
        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_41, ",")
        For ix = 0 To 15
            strEL_41(ix) = aryWK(ix).Trim()
        Next


        aryWK = Microsoft.VisualBasic.Split(Xml設定.XmlEL_36_01, ",")
        For ix = 0 To 15
            strEL_36_01(ix) = aryWK(ix).Trim()
        Next

    End Sub

    ''' <summary>
    ''' Each routine adds columns to its global table, so each may run only once per table. A second
    ''' call would add an existing "CD" column, and DataColumnCollection throws on a duplicate name.
    ''' </summary>
    Private Sub subMF_Index_Get()
        subMF_Index_Get_Tenpo() '発注店舗'店間移動出荷店舗''部門振替店舗
        subMF_Index_Get_Siire()  '発注先   '店間移動入荷店舗
        subMF_Index_Get_Tanto() '発注担当者
        subMF_Index_Get_Bumon() '発注－部門 '部門振替部門
        subMF_Index_Get_SName()  '契約－先名称区分（製造依頼先
    End Sub

    Private Sub subMF_Index_Get_Tenpo()
        'INDEX取得　【コードマスタ(店舗)】

        Dim objColumnWk(0) As DataColumn

        '①店舗コード
        objColumnWk(0) = gdtbTENPO.Columns.Add("CD", GetType(Integer))
        ' The primary key on CD lets a name be looked up by code with Rows.Find. The fill must not
        ' return the same code twice, or the key constraint fails.
        gdtbTENPO.PrimaryKey = objColumnWk

        '②店舗名
        gdtbTENPO.Columns.Add("NM", GetType(String))

        With gobjTenpo
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTENPO)
        End With

    End Sub

    Private Sub subMF_Index_Get_Siire()
        'INDEX取得　【コードマスタ(仕入先)】

        Dim objColumnWk(0) As DataColumn

        '①仕入先コード
        objColumnWk(0) = gdtbSIIRE.Columns.Add("CD", GetType(Integer))
        gdtbSIIRE.PrimaryKey = objColumnWk

        '②仕入先名
        gdtbSIIRE.Columns.Add("NM", GetType(String))

        With gobjSiire
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbSIIRE)
        End With

    End Sub

    Private Sub subMF_Index_Get_Tanto()

        Dim objColumnWk(0) As DataColumn

        '①担当者コード
        objColumnWk(0) = gdtbTANTO.Columns.Add("CD", GetType(Long))
        ' The staff code is keyed as Long, whereas the store, supplier and department codes use
        ' Integer.
        gdtbTANTO.PrimaryKey = objColumnWk

        '②担当者名
        gdtbTANTO.Columns.Add("NM", GetType(String))

        With gobjTanto
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTANTO)
        End With

    End Sub
    Private Sub subMF_Index_Get_Bumon()

        Dim objColumnWk(0) As DataColumn

        '部門コード
        objColumnWk(0) = gdtbBUMON.Columns.Add("CD", GetType(Integer))
        gdtbBUMON.PrimaryKey = objColumnWk

        '部門名
        gdtbBUMON.Columns.Add("NM", GetType(String))

        With gobjBumon
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbBUMON)
        End With

    End Sub

    Private Sub subMF_Index_Get_SName()
        'INDEX取得　【コードマスタ(先名)】

        Dim objColumnWk(1) As DataColumn

        '①先名使用区分
        objColumnWk(0) = gdtbSNAME.Columns.Add("MAIN", GetType(Integer))
        '②先名コード
        objColumnWk(1) = gdtbSNAME.Columns.Add("SUB", GetType(Long))

        ' The two-column key means a row is found by the (MAIN, SUB) pair, so the same SUB code
        ' may appear under different MAIN values.
        gdtbSNAME.PrimaryKey = objColumnWk

        '③先名名
        gdtbSNAME.Columns.Add("NM", GetType(String))

        With gobjSName
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbSNAME)
        End With

    End Sub

    ''' <summary>
    ''' Empties mdtbData, runs the given SQL on the shared command and loads the result into
    ''' mdtbData. It returns False after logging the SQL if anything throws; the table is then left
    ''' empty or partly loaded. Because mcnnMate is never opened here, it must already be open, or
    ''' ExecuteReader fails and the call returns False.
    ''' </summary>
    Private Function FncSQL_DataTable_EXEC(ByVal mstrSQL As String) As Boolean
        FncSQL_DataTable_EXEC = True

        Dim mdrData As OracleDataReader = Nothing

        '再表示
        mdtbData.Clear()

        Try

            'SQL文
            With mcmdMate
                .CommandText = mstrSQL
                .Connection = mcnnMate

            End With

            mdrData = mcmdMate.ExecuteReader()
            ' Load also creates any columns the reader returns that the table does not have yet,
            ' so the first call defines mdtbData's shape.
            mdtbData.Load(mdrData, LoadOption.OverwriteChanges)

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(mstrPGMID, mstrSQL, Nothing)
            FncSQL_DataTable_EXEC = False
        End Try

        ' The reader is closed after both success and failure. This matters because mcmdMate is
        ' reused by the next query and an open reader would block it on the same connection.
        If mdrData Is Nothing Then
            '処理せず
        Else
            mdrData.Close()
        End If
    End Function

    ''' <summary>
    ''' Same flow as FncSQL_DataTable_EXEC, but the detail rows go into mdtbData_MEISAI. Since
    ''' mcmdMate's CommandText is overwritten on every call, these helpers must run one after
    ''' another, never with a reader still open.
    ''' </summary>
    Private Function FncSQL_DataTable_EXEC_MEISAI(ByVal mstrSQL As String) As Boolean
        FncSQL_DataTable_EXEC_MEISAI = True

        Dim mdrData As OracleDataReader = Nothing

        '再表示
        mdtbData_MEISAI.Clear()

        Try

            'SQL文
            With mcmdMate
                .CommandText = mstrSQL
                .Connection = mcnnMate

            End With

            mdrData = mcmdMate.ExecuteReader()
            mdtbData_MEISAI.Load(mdrData, LoadOption.OverwriteChanges)

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(mstrPGMID, mstrSQL, Nothing)
            FncSQL_DataTable_EXEC_MEISAI = False
        End Try

        If mdrData Is Nothing Then
            '処理せず
        Else
            mdrData.Close()
        End If
    End Function

    ''' <summary>
    ''' Same flow as FncSQL_DataTable_EXEC, loading into mdtbData_SITZT, which keeps the SITZT
    ''' header separate from the rows in mdtbData and mdtbData_MEISAI.
    ''' </summary>
    Private Function FncSQL_DataTable_EXEC_SITZT(ByVal mstrSQL As String) As Boolean
        FncSQL_DataTable_EXEC_SITZT = True

        Dim mdrData As OracleDataReader = Nothing

        '再表示
        mdtbData_SITZT.Clear()

        Try

            'SQL文
            With mcmdMate
                .CommandText = mstrSQL
                .Connection = mcnnMate

            End With

            mdrData = mcmdMate.ExecuteReader()
            mdtbData_SITZT.Load(mdrData, LoadOption.OverwriteChanges)

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(mstrPGMID, mstrSQL, Nothing)
            FncSQL_DataTable_EXEC_SITZT = False
        End Try

        If mdrData Is Nothing Then
            '処理せず
        Else
            mdrData.Close()
        End If
    End Function
    ''' <summary>
    ''' Clears mdtbData as well as mdtbtender, which it loads.
    ''' </summary>
    Private Function FncSQL_DataTable_EXEC_Tender(ByVal mstrSQL As String) As Boolean
        FncSQL_DataTable_EXEC_Tender = True

        Dim mdrData As OracleDataReader = Nothing

        '再表示
        mdtbData.Clear()

        Try

            'SQL文
            With mcmdMate
                .CommandText = mstrSQL
                .Connection = mcnnMate

            End With

            mdrData = mcmdMate.ExecuteReader()
            ' mdtbtender is emptied only after ExecuteReader succeeds. So when the query fails,
            ' mdtbtender keeps its earlier rows while mdtbData has already been cleared.
            mdtbtender.Clear()
            mdtbtender.Load(mdrData, LoadOption.OverwriteChanges)

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(mstrPGMID, mstrSQL, Nothing)
            FncSQL_DataTable_EXEC_Tender = False
        End Try

        If mdrData Is Nothing Then
            '処理せず
        Else
            mdrData.Close()
        End If
    End Function

    ''' <summary>
    ''' Builds the header query for one slip in SITZT and leaves it in mstrSQL without running it; a
    ''' caller passes mstrSQL to one of the query helpers. NVL turns nulls into 0 or a single space,
    ''' so readers of the result need no DBNull checks.
    ''' </summary>
    Private Sub subSitzm36_Make_SQL_T()
        mstrSQL = ""

        mstrSQL_Item = " SELECT "
        mstrSQL_Item += "  NVL(A.KUBN      ,0   ) AS KUBN  "
        mstrSQL_Item += " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item += " ,NVL(A.SIIRE     ,0   ) AS SIIRE "
        mstrSQL_Item += " ,NVL(A.TANTO     ,0   ) AS TANTO "
        mstrSQL_Item += " ,NVL(A.MEMO      ,' ' ) AS MEMO  "
        mstrSQL_Item += " ,NVL(A.ITAK      ,0   ) AS ITAK "
        mstrSQL_Item += " ,NVL(A.SORYO     ,0   ) AS SORYO "
        mstrSQL_Item += " ,NVL(A.NEBIKI    ,0   ) AS NEBIKI "
        mstrSQL_Item += " ,NVL(A.S_DATE    ,0   ) AS S_DATE "
        mstrSQL_Item += " ,NVL(A.DDATE     ,0   ) AS DDATE "
        mstrSQL_Item += " ,NVL(A.DENP      ,0   ) AS DENP "
        mstrSQL_Item += " ,NVL(A.TKOSU     ,0   ) AS TKOSU "
        mstrSQL_Item += " ,NVL(A.TDKEIN    ,0   ) AS TDKEIN "
        mstrSQL_Item += " ,NVL(A.TUKEIN    ,0   ) AS TUKEIN "


        mstrSQL_From = " FROM  SITZT A "

        ' The gintIn values are joined in as bare literals, so they must be numeric. For example,
        ' gintInTenpo = 5 produces "AND A.TENPO  = 5". Together the conditions pick out one
        ' undeleted slip (DELDATE = 0) by company, date, store, type, supplier and SEQ.
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where += "   AND A.DELDATE = 0 "
        mstrSQL_Where += "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where += "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where += "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where += "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where += "   AND A.SEQ    = " & gintInSEQ


        ' The header query has no grouping or order, so whatever an earlier detail query left in
        ' these two is cleared first.
        mstrSQL_Group = ""
        mstrSQL_Order = ""
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Group & mstrSQL_Order

    End Sub
End Class
