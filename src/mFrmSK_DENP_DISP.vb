' Builds and displays the detail lines of a single slip in a multi-row sheet.
' subSitzm36_01_Make_SQL assembles an Oracle SELECT into mstrSQL from text pieces, filtered by the
' gintIn* key values and shaped by the size-name, colour-name and product-store settings.
' subSitzm36_01_Display then copies each row of mdtbData into the mrsDENP sheet. It reads the
' column aliases that query defines, so mdtbData must already hold that query's result when it is
' called. While filling, it reports progress through the CntFP function-key panel.
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.BaseGrid
Imports GrapeCity.Win.ElTabelle

Imports System.Data.OleDb
Imports System.Data.OracleClient
Imports System.IO.File
Imports System.Math
Imports System.IO.StreamWriter
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Text
Imports System.Text.Encoding
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not from the finalizer
        ' path; components stays Nothing when the designer added none.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblTITLE As System.Windows.Forms.Label
    Friend WithEvents pnlHead As System.Windows.Forms.Panel
    Friend WithEvents CntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents txtCond1 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond1 As System.Windows.Forms.Label
    Friend WithEvents lblTenpo_Nm As System.Windows.Forms.Label
    Friend WithEvents txtTenpo As NnsTextBox.NnsTextBox
    Friend WithEvents lblTenpo As System.Windows.Forms.Label
    Friend WithEvents lblTanto_Nm As System.Windows.Forms.Label
    Friend WithEvents txtTANTO As NnsTextBox.NnsTextBox
    Friend WithEvents lblTanto As System.Windows.Forms.Label
    Friend WithEvents lblKubn As System.Windows.Forms.Label
    Friend WithEvents lblCond1_Nm As System.Windows.Forms.Label
    Friend WithEvents txtBIKO As NnsTextBox.NnsTextBox
    Friend WithEvents lblBiko As System.Windows.Forms.Label
    Friend WithEvents txtKUBN As NnsTextBox.NnsTextBox
    Friend WithEvents txtDenp As NnsTextBox.NnsTextBox
    Friend WithEvents lblDenp As System.Windows.Forms.Label
    Friend WithEvents txtDDate As NnsTextBox.NnsTextBox
    Friend WithEvents lblDDate As System.Windows.Forms.Label
    Friend WithEvents txtSDate As NnsTextBox.NnsTextBox
    Friend WithEvents lblSDate As System.Windows.Forms.Label
    Friend WithEvents txtCond4 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond4 As System.Windows.Forms.Label
    Friend WithEvents txtCond3 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond3 As System.Windows.Forms.Label
    Friend WithEvents txtCond2 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond2 As System.Windows.Forms.Label
    Friend WithEvents txtBiko2 As NnsTextBox.NnsTextBox
    Friend WithEvents lblBiko2 As System.Windows.Forms.Label
    Friend WithEvents txtCond7 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond7 As System.Windows.Forms.Label
    Friend WithEvents txtCond6 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond6 As System.Windows.Forms.Label
    Friend WithEvents txtCond5 As NnsTextBox.NnsTextBox
    Friend WithEvents lblCond5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each data row fills the cells named U1 to U7 and D1 to D7, addressed by row index and cell
    ''' name in subSitzm36_01_Display.
    ''' </summary>
    Public WithEvents mrsDENP As GrapeCity.Win.ElTabelle.MultiRowSheet

#Region "定数宣言"      '************************************************************************
    Private Const C_終了 = 1
    Private Const C_中止 = 3
    Private Const C_表示 = 5
    Private Const C_即印刷 = 6
    Private Const C_ＰＤＦ = 7
    Private Const C_ＣＳＶ = 8

#End Region

#Region "変数宣言"
    '初期値変数

    '汎用

    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gintIni下代表示 As Integer
    ''' <summary>
    ''' Zero joins product rows on the detail line's own TENPO; any other value joins only product
    ''' rows whose TENPO is 0, in all three SYOHN joins of the query.
    ''' </summary>
    Public gintSyohnTenpoLock As Integer

    '常に使用するもの。
    Public strXml_File As String

    'オラクル機能集
    Public gstrAPL_PATH As String

    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    '使用するクラスのオブジェクト化。

    'フォーム用クラスのオブジェクト化。

    'エクセル用配列

    Private mint伝票No As Integer
    Private mstrCD As String
    Dim mintSearchMode As Integer
    Private mstrSearch1 As String
    Private mstrSearch2 As String

    ''' <summary>
    ''' mstrSQL is the concatenation of the Item, From, Where and Order pieces, rebuilt from scratch
    ''' on each call to subSitzm36_01_Make_SQL.
    ''' </summary>
    Private mstrSQL As String
    Private mstrSQL_Item As String
    Private mstrSQL_From As String
    Private mstrSQL_From_Sub As String
    Private mstrSQL_Where As String
    Private mstrSQL_Group As String
    Private mstrSQL_Order As String

    Private blnDataGrid_set As Boolean                      'グリッドセット済みフラグ
    Private mlngCond1_From As Long
    Private mlngCond1_To As Long
    Private mlngCond2_From As Long
    Private mlngCond2_To As Long
    Private mlngCond3_From As Long
    Private mlngCond3_To As Long
    Private mblnDBOpen As Boolean    'データベースオープンフラグ
    Private mblnChk_Cancel As Boolean
    Private blnFromTo As Boolean

#End Region
#Region "印刷関連"      '************************************************************************

#End Region

#Region "SiTZT36_01帳票・セル位置指定"      '************************************************************************
    ''' <summary>
    ''' Takes no arguments and reads only fields, so the gintIn* keys and the name-type settings
    ''' must be set before it runs.
    ''' </summary>
    Private Sub subSitzm36_01_Make_SQL()

        mstrSQL = ""
        'Item   set
        mstrSQL_Item = " SELECT "
        ' NVL turns the nulls produced by unmatched outer joins into 0 or a single space, so the
        ' CLng, CInt and CStr conversions in the display routine never meet DBNull.
        mstrSQL_Item += "  NVL(A.JAN       ,0   ) AS  JAN "
        mstrSQL_Item += " ,NVL(B.NM        ,' ' ) AS  JANNM "
        mstrSQL_Item += " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
        mstrSQL_Item += " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
        mstrSQL_Item += " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
        mstrSQL_Item += " ,NVL(E.NM        ,' ' ) AS  KISETUNM "

        ' With type 0 the size name comes from SNAME; DECODE gives a blank when the matched SUB is
        ' 0, and an unmatched row (SUB null) falls through to NVL, which also gives a blank. Any
        ' other type reads SSIZE from the product row instead.
        If gintSizeNameType = 0 Then
            mstrSQL_Item += " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
        Else
            mstrSQL_Item += " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If

        ' Same choice as for size: SNAME with DECODE and NVL for type 0, otherwise the COLOR
        ' column of the product row.
        If gintColorNameType = 0 Then
            mstrSQL_Item += " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
        Else
            mstrSQL_Item += " ,NVL(H.COLOR, ' ') AS COLONM  "
        End If

        mstrSQL_Item += " ,NVL(A.KOSU      ,0   ) AS  KOSU "
        mstrSQL_Item += " ,NVL(A.DKIN      ,0   ) AS  DKIN "
        mstrSQL_Item += " ,NVL(A.UKIN      ,0   ) AS  UKIN "
        mstrSQL_Item += " ,NVL(A.DKEI      ,0   ) AS  DKEI "
        mstrSQL_Item += " ,NVL(A.UKEI      ,0   ) AS  UKEI "

        'From   set
        mstrSQL_From = " FROM  SITZM A , SYOHN B , BUMON C , MAKER D "
        mstrSQL_From += "     ,SNAME E "


        If gintSizeNameType = 0 Then
            mstrSQL_From += "     ,SNAME F "
        Else
            mstrSQL_From += "     ,SYOHN I "
        End If
        If gintColorNameType = 0 Then
            mstrSQL_From += "     ,SNAME G "
        Else
            mstrSQL_From += "     ,SYOHN H "
        End If

        ' The Integer keys are concatenated as literal numbers, for example company 1 gives "WHERE
        ' A.KAISYA = 1".
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        ' Only lines with DELDATE 0 and BGYO 0 are selected.
        mstrSQL_Where += "  AND A.DELDATE = 0 "
        mstrSQL_Where += "  AND A.BGYO    = 0 "

        ' The (+) marks Oracle outer joins. Every lookup table is optional, so a detail line still
        ' appears when its product, department, maker or name row is missing.
        mstrSQL_Where += "   AND A.KAISYA = B.KAISYA(+) "

        If gintSyohnTenpoLock = 0 Then
            mstrSQL_Where += "   AND A.TENPO  = B.TENPO(+) "
        Else
            mstrSQL_Where += "   AND 0        = B.TENPO(+) "
        End If

        mstrSQL_Where += "   AND A.JAN    = B.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where += "   AND A.BUMON  = C.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = D.KAISYA(+) "
        mstrSQL_Where += "   AND A.MAKER  = D.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = E.KAISYA(+) "
        ' SNAME holds several name lists told apart by MAIN. Here 3 is matched with KISETU,
        ' further down 6 with SIZENO and 8 with COLONO.
        mstrSQL_Where += "   AND 3        = E.MAIN(+) "
        mstrSQL_Where += "   AND A.KISETU = E.SUB(+) "


        If gintSizeNameType = 0 Then
            mstrSQL_Where += "   AND A.KAISYA = F.KAISYA(+) "
            mstrSQL_Where += "   AND 6        = F.MAIN(+) "
            mstrSQL_Where += "   AND A.SIZENO = F.SUB(+) "
        Else
            ' These SYOHN joins follow gintSyohnTenpoLock like the product name join above.
            mstrSQL_Where += "   AND A.KAISYA = I.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where += "   AND A.TENPO = I.TENPO(+) "
            Else
                mstrSQL_Where += "   AND 0       = I.TENPO(+) "
            End If
            mstrSQL_Where += "   AND A.JAN  = I.CD(+) "
        End If

        If gintColorNameType = 0 Then
            mstrSQL_Where += "   AND A.KAISYA = G.KAISYA(+) "
            mstrSQL_Where += "   AND 8        = G.MAIN(+) "
            mstrSQL_Where += "   AND A.COLONO = G.SUB(+) "
        Else
            mstrSQL_Where += "   AND A.KAISYA = H.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where += "   AND A.TENPO = H.TENPO(+) "
            Else
                mstrSQL_Where += "   AND 0       = H.TENPO(+) "
            End If
            mstrSQL_Where += "   AND A.JAN  = H.CD(+) "
        End If


        ' These five keys together pick out the lines of one slip.
        mstrSQL_Where += "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where += "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where += "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where += "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where += "   AND A.SEQ    = " & gintInSEQ

        ' Line order by GYO matters because the display routine maps the result's row index
        ' directly to the sheet row.
        mstrSQL_Order = " ORDER BY A.GYO "

        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
    End Sub
    '日付＝伝票日付、登録＝伝票処理日付
    Private Sub subSitzm36_01_Display()
        Dim intRow As Integer
        Dim intMaxRow As Integer
        ' With an empty result this is -1, so the loop never runs and the sheet is left with no
        ' rows.
        intMaxRow = mdtbData.Rows.Count - 1

        ' The sheet stays hidden while its cells are written and is shown again once every row is
        ' in.
        mrsDENP.Visible = False

        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)

        ' Setting MaxMRows to 0 drops the rows of any earlier display. Adding rows is allowed only
        ' while the loop writes past the end, and it is switched off again once the fill is done.
        mrsDENP.MaxMRows = 0
        mrsDENP.AllowUserToAddMRows = True

        'プログレスバーの設定
        CntFP.mcntFPintPbar(0) = intMaxRow
        CntFP.mcntFPintPbar(1) = 0
        For intRow = 0 To intMaxRow
            CntFP.mcntFPintPbar(1) = intRow
            CntFP.cntsubFP_Disp(6)

            With mdtbData.Rows(intRow)
                ' The JAN is shown as plain digits without separators; a missing JAN, which NVL
                ' turned into 0, shows as "0".
                mrsDENP(intRow, "U1").Value = Format(CLng(.Item("JAN")), "#############0")
                mrsDENP(intRow, "D1").Value = CStr(.Item("JANNM"))
                mrsDENP(intRow, "U2").Value = CStr(.Item("MAKERNM"))
                mrsDENP(intRow, "D2").Value = CStr(.Item("HINBAN"))
                mrsDENP(intRow, "U3").Value = CStr(.Item("BUMONNM"))
                ' D3 is always blank.
                mrsDENP(intRow, "D3").Value = ""
                mrsDENP(intRow, "U4").Value = CStr(.Item("SIZENM"))
                mrsDENP(intRow, "D4").Value = CStr(.Item("COLONM"))
                mrsDENP(intRow, "U5").Value = CStr(.Item("KISETUNM"))
                ' For kinds 3 and 4 the quantity is worked out from the totals rather than read
                ' from KOSU. For example, DKEI 3000 / DKIN 500 = 6. Convert.ToInt32 rounds a
                ' fractional result to the nearest even number, so 2.5 becomes 2. A line with DKIN 0
                ' shows its KOSU.
                If (gintInKubn = 3 Or gintInKubn = 4) AndAlso CDec(.Item("DKIN")) <> 0 Then
                    mrsDENP(intRow, "D5").Value = Format(System.Convert.ToInt32(CDec(.Item("DKEI")) / CDec(.Item("DKIN"))), "####,##0")
                Else
                    mrsDENP(intRow, "D5").Value = Format(CInt(.Item("KOSU")), "####,##0")
                End If
                ' Amounts are grouped by thousands, for example 1234567 becomes "1,234,567".
                mrsDENP(intRow, "U6").Value = Format(CInt(.Item("UKIN")), "####,##0")
                mrsDENP(intRow, "U7").Value = Format(CInt(.Item("UKEI")), "####,###,##0")
                ' The D6 and D7 amounts are written only when this setting is 1; otherwise those
                ' cells are left unset in the new rows.
                If gintIni下代表示 = 1 Then
                    mrsDENP(intRow, "D6").Value = Format(CInt(.Item("DKIN")), "####,##0")
                    mrsDENP(intRow, "D7").Value = Format(CInt(.Item("DKEI")), "####,###,##0")
                End If
            End With
        Next intRow
        mrsDENP.AllowUserToAddMRows = False
        mrsDENP.Visible = True
        ' Focus moves to the sheet only after it is visible again.
        mrsDENP.Focus()

        'プログレスバーの設定クリア
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)
    End Sub

    ''' <summary>
    ''' The body is empty, so calling it changes nothing.
    ''' </summary>
    Private Sub subSITZM36_01_Display_Head()
    End Sub

#End Region


End Class
