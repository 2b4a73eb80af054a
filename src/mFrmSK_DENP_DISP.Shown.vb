' Shows one stored voucher (order, sales, purchase, transfer, stocktake, receivable payment or
' payable payment) read-only in the mrsDENP grid. A caller sets the public gintIn fields and then
' shows the form. mfrm_Shown sets up the function-key panel with F1 enabled and the other keys
' shown but disabled, reads user settings, and then branches on gintInDenpNo and gintInKubn to lay
' out labels and build the query. FncGet_Exec runs that query into mdtbData and calls the display
' routine for the same branch; the form closes itself when no rows come back. For sales vouchers a
' second query fills mdtbtender, which the F11 dialog receives, and every panel key press ends in
' CntFP_cntFkey_Down.
Option Strict Off
Option Explicit On
Imports System.Data.OracleClient
Imports GrapeCity.Win.ElTabelle
Imports System.Xml
Imports System.Text

Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    '***************************************************************
    '*  機能：伝票表示(仕入・移動・売上・発注・棚卸)
    '***************************************************************

#Region "内部変数宣言"
    '内部変数
    Public gintInMode As Integer = 0       '０：検索　１：次頁　２：前頁　３：指定頁  
    ''' <summary>
    ''' These are public so a caller can set them before showing the form. gintInDenpNo picks the
    ''' voucher kind (33, 34, 36, 38, 39, 40 or 41) and gintInKubn the sub-kind within 36 and 38, in
    ''' both mfrm_Shown and FncGet_Exec. Any other gintInDenpNo matches no Case, so no layout, SQL
    ''' or display step runs for it.
    ''' </summary>
    Public gintInDenpNo As Integer = 36
    Public gintInKubn As Integer = 2
    Public gintInKaisya As Integer = 5
    Public gintInSdate As Integer = 20070822
    Public gintInTenpo As Integer = 101
    Public gintInSiire As Integer = 1
    Public gintInSEQ As Integer = 1141
    Public gintInREGNO As Integer = 1      '自動採番No
    Public glngInKYAKU As Long = 1         '売上番号
    Public gintInDenp As Integer = 2001     '伝票番号
    Public gintInHtno As Integer = 51       '発注番号

    Public gdtbTENPO As New DataTable
    Public gdtbSIIRE As New DataTable
    Public gdtbTANTO As New DataTable
    Public gdtbBUMON As New DataTable
    Public gdtbSNAME As New DataTable

    ''' <summary>
    ''' mdtbData holds the voucher rows that FncGet_Exec counts, and an empty table ends the
    ''' display. mdtbtender holds the tender rows of a sales voucher and is handed unchanged to the
    ''' F11 dialog.
    ''' </summary>
    Private mdtbData As New DataTable
    Private mdtbData_MEISAI As New DataTable
    Private mdtbData_SITZT As New DataTable
    Private mdtbtender As New DataTable

    Public gstrName As String = "NNS_MATE"
    Public gstrVER As String = "Ver 1.00 "
    Public gstrPGMID As String = "DENP_GET"
    Public gintColorNameType As Integer = 0
    Public gintSizeNameType As Integer = 0

    Public Shift_JIS As Encoding = Encoding.GetEncoding("Shift_JIS")

    ''' <summary>
    ''' serializer is built for XmlData, the same type as Xml設定. mfrm_Shown calls subLOCAL_XML_Get
    ''' after the key panel is set up and before any query is built, so settings are in place for
    ''' the layout routines.
    ''' </summary>
    Public Xml設定 As New XmlData
    Public serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
#End Region

#Region "外部変数定義"
    Public gobjCommDB As New clsCommDB.mclsCommDB
    Public mcnnMate As New OracleConnection
    Private mcmdMate As New OracleCommand
    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjTanto As New clsTANTO.mclsTANTO
    Public gobjSiire As New clsSIIRE.mclsSIIRE
    Public gobjKmf As New clsKMF.mclsKMF
    Public gobjBumon As New clsBUMON.mclsBUMON
    Public gobjSName As New clsSNAME.mclsSNAME
    Public gobjSystm As New clsSYSTM.mclsSYSTM
    Public gobjMs_Get As New frmMASTER_GET.mfrmMASTER_GET
    Public gobjHINBAN As New clsHINBAN.mclsHINBAN
    Public gobjKIKAK As New clsKIKAK.mclsKIKAK
    Public gobjLBCNT As New clsLBCNT.mclsLBCNT
    ''' <summary>
    ''' Each label array has twelve slots. The first eight follow the voucher kinds in the order the
    ''' titles list them, and the last four are empty strings. A label for the eighth kind
    ''' (stocktake) is therefore read at index 7.
    ''' </summary>
    Public strタイトル() As String = {"発注伝票表示", "売上伝票表示", "仕入伝票表示", _
                                    "移動(店間移動)伝票表示", "移動(部門振替)伝票表示", _
                                    "移動(振替－)伝票表示", "移動(振替＋)伝票表示", _
                                    "棚卸伝票表示", "", "", "", ""}
    Public str伝票区分() As String = {"伝票区分 :", "伝票区分 :", "伝票区分 :", "伝票区分 :", "伝票区分 :", "伝票区分 :", "伝票区分 :", _
                                      "伝票区分 :", "", "", "", ""}
    Public str店舗() As String = {"発注店舗*:", "売上店舗*:", "仕入店舗*:", "出荷店舗*:", "振替店舗*:", "振替店舗*:", "振替店舗*:", _
                                  "棚卸店舗*:", "", "", "", ""}
    Public strその他() As String = {"  発注先*:", "  得意先*:", "  仕入先*:", "入荷店舗*:", "  元部門*:", "振替種別*:", "振替種別*:", "  棚番号 :", "", "", "", ""}

    Public str担当者() As String = {"  担当者*:", "  担当者*:", "  担当者*:", "  担当者*:", "  担当者*:", "  担当者*:", "  担当者*:", "  担当者*:", "", "", "", ""}
    Public str備考() As String = {"備考 :", "備考 :", "備考 :", "備考 :", "備考 :", "備考 :", "備考 :", "備考 :", "", "", "", ""}
    Public strその他2() As String = {"その他2 :", "その他2 :", "その他2 :", "その他2 :", "その他2 :", "その他2 :", "その他2 :", "その他2 :", "", "", "", ""}
    Public strその他3() As String = {"その他3 :", "その他3 :", "その他3 :", "その他3 :", "その他3 :", "その他3 :", "その他3 :", "その他3 :", "", "", "", ""}
    Public strその他4() As String = {"その他4 :", "その他4 :", "その他4 :", "その他4 :", "その他4 :", "その他4 :", "その他4 :", "その他4 :", "", "", "", ""}
    Public str備考2() As String = {"備考2 :", "備考2 :", "備考2 :", "備考2 :", "備考2 :", "備考2 :", "備考2 :", "備考2 :", "", "", "", ""}
    ''' <summary>
    ''' This array keeps the same caption for every kind except index 7, where stocktake shows its
    ''' own date caption.
    ''' </summary>
    Public str処理日付() As String = {"処理日付 :", "処理日付 :", "処理日付 :", "処理日付 :", "処理日付 :", "処理日付 :", "処理日付 :", "棚卸日付 :", "", "", "", ""}
    ''' <summary>
    ''' This array differs per kind. Indexes 5 and 6 (the two transfer sign kinds) reuse the
    ''' processing-date caption, and index 7 (stocktake) shows a terminal-number caption instead of
    ''' a voucher date.
    ''' </summary>
    Public str伝票日付() As String = {"伝票日付 :", "伝票日付 :", "伝票日付 :", "伝票日付 :", "伝票日付 :", "処理日付 :", "処理日付 :", "端末番号 :", "", "", "", ""}
    Public str伝票番号() As String = {"伝票番号 :", "伝票番号 :", "伝票番号 :", "伝票番号 :", "伝票番号 :", "伝票番号 :", "伝票番号 :", "伝票番号 :", "", "", "", ""}
    Public strその他5() As String = {"合計数量 :", "合計数量 :", "合計数量 :", "合計数量 :", "合計数量 :", "合計数量 :", "合計数量 :", "合計数量 :", "", "", "", ""}
    Public strその他6() As String = {"合計原価 :", "合計原価 :", "合計原価 :", "合計原価 :", "合計原価 :", "合計原価 :", "合計原価 :", "合計原価 :", "", "", "", ""}
    Public strその他7() As String = {"合計売価 :", "合計売価 :", "合計売価 :", "合計売価 :", "合計売価 :", "合計売価 :", "合計売価 :", "合計売価 :", "", "", "", ""}


    '発注入力項目
    Public strEL_33() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "仕入日", _
                                "", "", "発注個数", "原価金額", "", "売価金額", "", "仕入数量"}
    '売上入力項目
    Public strEL_34() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "売上数量", "原単価", "原価合計", "売単価", "売上合計", "値引金額"}
    '仕入入力項目
    Public strEL_36() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}
    '移動(店間移動)入力項目
    Public strEL_38_01() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}
    '移動(部門振替)入力項目
    Public strEL_38_03() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}
    '移動(振替−)入力項目
    Public strEL_38_11() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}
    '移動(振替＋)入力項目
    Public strEL_38_12() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}
    '棚卸入力項目
    Public strEL_39() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "仕入数量", "原単価", "原価合計", "売単価", "仕入合計", ""}

    ''' <summary>
    ''' These headings go to the tender dialog's mstrTender when F11 is pressed, together with
    ''' mdtbtender as its rows.
    ''' </summary>
    Public mstrTender() As String = {"取引明細表示", "取引種別", "取引金額", "クレジット種別", "クレジット種別", "回数"}

    '売掛入金(40)入力項目
    Public strEL_40() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "売上数量", "原単価", "原価合計", "売単価", "売上合計", "値引金額"}

    '買掛支払(41)入力項目
    Public strEL_41() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "売上数量", "原単価", "原価合計", "売単価", "売上合計", "値引金額"}

    'デフォルト仮伝票(36-01)入力項目
    Public strEL_36_01() As String = {"商品コード", "商品名称", "商品名称", "商品名称", "部門", "部門名称", "部門名称", "特売", _
                                "", "", "売上数量", "原単価", "原価合計", "売単価", "売上合計", "値引金額"}

#End Region

#Region "FKey展開"
    ''' <summary>
    ''' Each constant equals its key number, so F11 maps to C_取引 and F12 maps to C_選択 after the
    ''' subtraction in mfrm_KeyDown.
    ''' </summary>
    Private Const C_取引 As Integer = 11
    Private Const C_選択 As Integer = 12
    ''' <summary>
    ''' This array is indexed 0 to 24, but the copy loops only use 1 to 24, matching F1 to F24. It
    ''' holds the enabled state that subFkey_Function writes back to the panel.
    ''' </summary>
    Private Fkey(24) As Boolean
    Private mbln強制終了 As Boolean = False
#End Region
#Region "カーソル遷移用構造体"
    Private mudtlblArray(15) As Label
    Private mudttxtArray(15) As NnsTextBox.NnsTextBox
#End Region

    ''' <summary>
    ''' InitializeComponent must run first so that CntFP and mrsDENP exist before mfrm_Shown touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub mfrm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim i As Integer

        ' A load that closed the form (no settings or no database) leaves nothing to show.
        If mbln強制終了 Then Exit Sub

        '-- コントロールの初期化 ------------------
        CntFP.mcntFP_Init()

        '-- F1表示 & Enable -----------------------
        CntFP.mcntFPintF_FUNC(0) = True
        ' F1 is the only key switched on here. Every other key below gets its caption and colours
        ' but stays disabled, so closing is the only action offered at first.
        CntFP.mcntFPintF_FUNC(C_終了) = True
        CntFP.mcntFPstrL_NAME(C_終了) = "F1"
        CntFP.mcntFPstrB_NAME(C_終了) = "戻る"
        CntFP.mcntFPcolBColor(C_終了) = System.Drawing.Color.LightCoral
        CntFP.mcntFPcolFColor(C_終了) = System.Drawing.Color.Black


        '-- F3表示 & Disable ----------------------
        CntFP.mcntFPintF_FUNC(C_中止) = False
        CntFP.mcntFPstrL_NAME(C_中止) = "F3"
        CntFP.mcntFPstrB_NAME(C_中止) = "中止"
        CntFP.mcntFPcolBColor(C_中止) = System.Drawing.Color.LightPink
        CntFP.mcntFPcolFColor(C_中止) = System.Drawing.Color.Red

        '-- F5表示 & Disable -----------------------
        CntFP.mcntFPintF_FUNC(C_表示) = False
        CntFP.mcntFPstrL_NAME(C_表示) = "F5"
        CntFP.mcntFPstrB_NAME(C_表示) = "表示"
        CntFP.mcntFPcolBColor(C_表示) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(C_表示) = System.Drawing.Color.Black

        '-- F6表示 & Disable -----------------------
        CntFP.mcntFPintF_FUNC(C_即印刷) = False
        CntFP.mcntFPstrL_NAME(C_即印刷) = "F6"
        CntFP.mcntFPstrB_NAME(C_即印刷) = "即印字"
        CntFP.mcntFPcolBColor(C_即印刷) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(C_即印刷) = System.Drawing.Color.Black

        '-- F7表示 & Disable -----------------------
        CntFP.mcntFPintF_FUNC(C_ＰＤＦ) = False
        CntFP.mcntFPstrL_NAME(C_ＰＤＦ) = "F7"
        CntFP.mcntFPstrB_NAME(C_ＰＤＦ) = "ＰＤＦ"
        CntFP.mcntFPcolBColor(C_ＰＤＦ) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(C_ＰＤＦ) = System.Drawing.Color.Black


        '-- F8表示 & Disable -----------------------
        CntFP.mcntFPintF_FUNC(C_ＣＳＶ) = False
        CntFP.mcntFPstrL_NAME(C_ＣＳＶ) = "F8"
        CntFP.mcntFPstrB_NAME(C_ＣＳＶ) = "ＣＳＶ"
        CntFP.mcntFPcolBColor(C_ＣＳＶ) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(C_ＣＳＶ) = System.Drawing.Color.Black

        '-- F11表示 & Disable 取引 ---------------------------
        CntFP.mcntFPintF_FUNC(C_取引) = False
        CntFP.mcntFPstrL_NAME(C_取引) = "F11"
        CntFP.mcntFPstrB_NAME(C_取引) = "取引"
        CntFP.mcntFPcolBColor(C_取引) = System.Drawing.Color.LightGray
        CntFP.mcntFPcolFColor(C_取引) = System.Drawing.Color.Black

        '-- F12表示 & Disable ----------------------
        CntFP.mcntFPintF_FUNC(C_選択) = False
        CntFP.mcntFPstrL_NAME(C_選択) = "F12"
        CntFP.mcntFPstrB_NAME(C_選択) = "選択"
        CntFP.mcntFPcolBColor(C_選択) = System.Drawing.Color.WhiteSmoke
        CntFP.mcntFPcolFColor(C_選択) = System.Drawing.Color.DarkGreen

        ' This snapshots the panel flags after setup so that subFkey_Function can restore exactly
        ' this state later. Index 0 is set on the panel but not copied.
        For i = 1 To 24
            Fkey(i) = CntFP.mcntFPintF_FUNC(i)
        Next

        '-- ユーザー設定(Xml)読込み
        subLOCAL_XML_Get()

        '-- Functionキー制御 ----------------------
        CntFP.cntsubFP_Disp(1)

        ' Mode 0 is a search. The next, previous and specified-page modes skip this step.
        If gintInMode = 0 Then subMF_Index_Get()

        ' The grid is made visible before the SQL and display steps, and FncGet_Exec fills it
        ' afterwards.
        mrsDENP.Visible = True


        '伝票区分によって処理を分ける
        Select Case gintInDenpNo
            Case 33 '発注伝票表示
                subHatyu33_Name_Disp()
                subHacyu33_Make_SQL()
            Case 34 '売上伝票表示
                subUrtzm34_Name_Disp()
                subUrtzm34_Make_SQL()
            Case 36 '仕入・ＰＯＳ伝票表示（基準36、事前作成41、ＰＯＳ作成44）
                Select Case gintInKubn
                    Case 1, 11 '仕入、返品
                        subSitzm36_Name_Disp()
                        subSitzm36_Make_SQL_T()
                        ' For purchase-type sub-kinds a header query runs right after its SQL is
                        ' built and before the detail SQL replaces it. The header data must
                        ' therefore be fetched at this point, not later.
                        Call FncSQL_DataTable_EXEC_SITZT(mstrSQL)
                        subSitzm36_Make_SQL()
                    ' Sub-kinds 5 to 10 run no layout or SQL step. FncGet_Exec then calls no
                    ' display routine for them either.
                    Case 5 '現金精算
                    Case 6, 7, 8, 9, 10 'カード／ハウス／商品券／ギフト券／社内文房具
                    Case 2, 3, 4, 12 '入荷、(納品)、返品
                        subsitzm36_01_Name_Disp()
                        subSitzm36_Make_SQL_T()
                        Call FncSQL_DataTable_EXEC_SITZT(mstrSQL)
                        subSitzm36_01_Make_SQL()
                End Select
            Case 38 '移動伝票表示（基準38、事前作成39）
                Select Case gintInKubn
                    Case 1 '移動(店間移動)
                        subIdotz38_01_Name_Disp()
                        subIdotz38_01_Make_SQL()
                    Case 3 '移動(部門振替)
                        subIdotz38_03_Name_Disp()
                        subIdotz38_03_Make_SQL()
                    Case 11 '移動(振替－)
                        subIdotz38_11_Name_Disp()
                        subIdotz38_11_Make_SQL()
                    Case 12 '移動(振替＋)
                        subIdotz38_12_Name_Disp()
                        subIdotz38_12_Make_SQL()
                End Select
            Case 39 '棚卸伝票表示
                subTnatz39_Name_Disp()
                subTnatz39_Make_SQL()
            Case 40 '売掛入金表示
                sub売掛入金40_Name_Disp()
                sub売掛入金40_Make_SQL()
            Case 41 '買掛支払表示
                sub買掛支払41_Name_Disp()
                sub買掛支払41_Make_SQL()
        End Select


        ' A False result means the query found no rows. The user has already been told, so the
        ' form simply closes.
        If FncGet_Exec() = True Then
            mrsDENP.Visible = True

            ' Only sales vouchers load tender rows, and only after the main display succeeds.
            ' Other kinds leave mdtbtender empty.
            If gintInDenpNo = 34 Then
                subUrtzm34_Make_SQL_Tender()
                Call FncSQL_DataTable_EXEC_Tender(mstrSQL)
            End If


            CntFP.cntsubFP_Focus(C_終了)
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' This returns False only when the query succeeds with zero rows. In that case it disables F12
    ''' in the saved key state and shows a message. Otherwise the display routine for the current
    ''' branch fills the grid, and a row-count message goes to the panel.
    ''' </summary>
    Private Function FncGet_Exec() As Boolean
        ' Repainting first lets the form appear before the query runs.
        Me.Refresh()

        If FncSQL_DataTable_EXEC(mstrSQL) = True Then
            ' Clearing the grid's row count here means the display routine starts from an empty
            ' grid each time.
            mrsDENP.MaxMRows = 0

            '該当データが無し
            If mdtbData.Rows.Count = 0 Then
                ' Only the saved copy changes. The panel itself shows the new state only after
                ' subFkey_Function copies it back.
                Fkey(C_選択) = False
                MsgBox("対象データは見つかりませんでした")
                Return False
            End If

            '伝票区分によって処理を分ける
            Select Case gintInDenpNo
                Case 33 '発注伝票表示
                    subHacyu33_Display()

                Case 34 '売上伝票表示
                    subUrtzm34_Display()

                Case 36 '仕入・ＰＯＳ伝票表示（基準36、事前作成41、ＰＯＳ作成44）
                    Select Case gintInKubn
                        Case 1, 11 '仕入、返品
                            subSITZM36_Display_Head()
                            Call subSitzm36_Display()
                        Case 5 '現金精算
                        Case 6, 7, 8, 9, 10 'カード／ハウス／商品券／ギフト券／社内文房具
                        Case 2, 3, 4, 12 '入荷、(納品)、返品
                            subSITZM36_Display_Head()
                            Call subSitzm36_01_Display()
                    End Select
                Case 38 '移動伝票表示（基準38、事前作成39）
                    Select Case gintInKubn
                        Case 1 '移動(店間移動)
                            Call subIdotz38_01_Display()
                        Case 3 '移動(部門振替)
                            Call subIdotz38_03_Display()
                        Case 11, 12 '移動(振替－)、移動(振替＋)
                            Call subIdotz38_1112_Display()
                    End Select
                Case 39 '棚卸伝票表示
                    Call subTnatz39_Display()
                Case 40 '売掛入金表示
                    Call sub売掛入金40_Display()
                Case 41 '買掛支払表示
                    Call sub買掛支払41_Display()
            End Select


            ' Two stored messages are fetched and joined around the row count. For example, 12
            ' rows produce mstrMsg_1, then " 12", then mstrMsg_2. The "######0" format prints at
            ' least one digit, so zero rows would show "0".
            gobjCommDB.FncGET_MSG(44, 46)
            CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1 + " " + Format(mdtbData.Rows.Count, "######0") + gobjCommDB.mstrMsg_2
            CntFP.cntsubFP_Disp(5)
        End If

        Return True
    End Function

#Region "Function キー制御"
    ''' <summary>
    ''' This pushes every saved flag in Fkey back to the panel and redraws it. Any change made
    ''' through Fkey takes effect only when this runs.
    ''' </summary>
    Private Sub subFkey_Function()
        Dim intcntF As Integer

        For intcntF = 1 To 24
            CntFP.mcntFPintF_FUNC(intcntF) = Fkey(intcntF)
        Next

        CntFP.cntsubFP_Disp(1)
    End Sub
#End Region

#Region "ファンクションキーイベント"
    Private Sub mfrm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 to F24 are consecutive Keys values, so this gives the panel's key number. For
        ' example, F11 becomes 11, which matches C_取引.
        If (e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F24) Then
            '--ファンクションキー処理
            CntFP.cntFkey_Down_Chk(e.KeyCode - System.Windows.Forms.Keys.F1 + 1)
        End If

        ' Every key is marked handled, not just function keys, so no key press passes on to
        ' default processing after this handler.
        e.Handled = True

    End Sub

    ''' <summary>
    ''' e is the key number from 1 to 24. Most cases are empty, so those keys do nothing even if
    ''' enabled, and F1 closes the form.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Select Case e
            Case C_終了
                Me.Close()
            Case C_中止
            Case C_表示
            Case C_即印刷
            Case C_ＰＤＦ
            Case C_ＣＳＶ
            Case C_取引
                '取引ボタン
                Dim mfrmTender As New mFrmSK_TENDER_Disp
                ' The dialog is modal. It is disposed as soon as it closes, and focus then returns
                ' to F1.
                With mfrmTender
                    .mstrTender = mstrTender              '見出し
                    .mdtbTender = mdtbtender              '表示するデータ
                    .ShowDialog()
                    .Dispose()
                End With
                mfrmTender = Nothing
                CntFP.cntsubFP_Focus(C_終了)
            Case C_選択

        End Select
    End Sub


#End Region

End Class
