' Builds Oracle SQL text for two kinds of slip, purchase lines (SITZM) and stock-count lines
' (TNATZ), and fills the form's header fields and the multi-row grid mrsDENP from the resulting
' DataTables. Each *_Make_SQL routine only assembles text into the shared fields
' mstrSQL_Item/From/Where/Group/Order and then mstrSQL. Other code runs that SQL, and the
' *_Display routines then read mdtbData (and mdtbData_SITZT for the purchase header). Fnc仕入明細取得
' builds and runs its own detail query for one purchase line. The gintSizeNameType,
' gintColorNameType and gintSyohnTenpoLock flags must be read the same way in the select list,
' FROM and WHERE parts, so that every alias used is declared.
Option Strict Off
Option Explicit On

Imports System.Math
Imports GrapeCity.Win.ElTabelle
Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    'START 2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
    'END   2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
    '2014/09/22 START-------------------------------------------------------------------------------------------
    '2014/09/22 END---------------------------------------------------------------------------------------------
    '2016/01/13 START----------------------------------------------------------------------------------------
    '2016/01/13 END------------------------------------------------------------------------------------------


    'start 2007/03/16 追加
    '概要   : 仕入(SITZM)部門別
    '引数   : NON
    '戻り値 : NON
    Private Sub subSitzm36_Make_SQL()

        ' Cleared first because mstrSQL is a shared field and may still hold the text of an
        ' earlier query until it is rebuilt below.
        mstrSQL = ""

        ' Key columns come through as they are. Per-line attributes use MAX and quantities and
        ' amounts use SUM, so that they are legal beside the GROUP BY below. NVL turns NULLs into
        ' 0, which keeps the later CDec/CInt conversions from failing on DBNull.
        mstrSQL_Item = " SELECT "
        mstrSQL_Item += "  NVL(A.S_DATE    ,0   ) AS SDATE "
        mstrSQL_Item += " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item += " ,NVL(A.KUBN      ,0   ) AS KUBN  "
        mstrSQL_Item += " ,NVL(A.SIIRE     ,0   ) AS SIIRE "
        mstrSQL_Item += " ,NVL(A.DENP      ,0   ) AS DENP  "
        mstrSQL_Item += " ,NVL(A.MGYO      ,0   ) AS MGYO  "
        mstrSQL_Item += " ,MAX(NVL(A.HINBAN    ,0   )) AS HINBAN "
        mstrSQL_Item += " ,MAX(NVL(A.BUMON     ,0   )) AS BUMON "
        mstrSQL_Item += " ,MAX(NVL(A.MAKER     ,0   )) AS MAKER "
        mstrSQL_Item += " ,SUM(NVL(A.KOSU      ,0   )) AS KOSU "
        mstrSQL_Item += " ,SUM(NVL(A.KKEIN     ,0   )) AS KKEIN "
        mstrSQL_Item += " ,SUM(NVL(A.PKEIN     ,0   )) AS PKEIN "
        mstrSQL_Item += " ,SUM(NVL(A.DKEIN     ,0   )) AS DKEIN "
        ' UKINN is taken with MAX while UKEIN is summed, so the grouped line shows one unit value
        ' next to a summed total.
        mstrSQL_Item += " ,MAX(NVL(A.UKINN     ,0   )) AS UKINN "
        mstrSQL_Item += " ,SUM(NVL(A.UKEIN     ,0   )) AS UKEIN "
        mstrSQL_Item += " ,MAX(NVL(A.HSDATE    ,0   )) AS HSDATE  "
        mstrSQL_Item += " ,MAX(NVL(A.HDENP     ,0   )) AS HDENP "
        mstrSQL_Item += " ,MAX(NVL(A.NDATE     ,0   )) AS NDATE "
        mstrSQL_Item += " ,MAX(NVL(A.ITAK      ,0   )) AS ITAK "

        mstrSQL_From = " FROM  SITZM A  "

        ' The gintIn* inputs are pasted straight into the text, so each must be set before this
        ' routine runs. DELDATE = 0 and BGYO = 0 restrict the query to those rows.
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where += "   AND A.DELDATE = 0 "
        mstrSQL_Where += "   AND A.BGYO    = 0 "
        mstrSQL_Where += "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where += "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where += "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where += "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where += "   AND A.SEQ    = " & gintInSEQ

        ' The group includes SEQ and MGYO, so the query yields at most one row for each MGYO
        ' within the chosen slip. Any column added to the select list without an aggregate must
        ' also be added here.
        mstrSQL_Group = " GROUP BY A.S_DATE,A.TENPO,A.KUBN,A.SIIRE,A.DENP,A.SEQ,A.MGYO "

        ' Ordering by MGYO makes grid row i follow line order. The same MGYO is what Fnc仕入明細取得
        ' takes to fetch the detail of one line.
        mstrSQL_Order = " ORDER BY A.MGYO "

        ' The parts must join in this order (select, from, where, group, order) for the statement
        ' to be valid.
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Group & mstrSQL_Order

    End Sub

    ''' <summary>
    ''' Fills mrsDENP with one row per record in mdtbData, expecting the columns produced by
    ''' subSitzm36_Make_SQL. The hinban and bumon codes are looked up through the shared global
    ''' objects gobjHINBAN and gobjBumon to get display names.
    ''' </summary>
    Private Sub subSitzm36_Display()

        Dim wHeadRow As DataRow
        Dim intCntRow As Integer

        Dim objButtonEditor As GrapeCity.Win.ElTabelle.Editors.ButtonEditor

        Dim nns_Tan As Decimal
        Dim nns_Pen As Decimal

        Dim i As Integer
        Dim strBUMON As String
        Dim strHINBAN As String

        ' Upper index for the loop. An empty table gives -1, so the loop body never runs and the
        ' grid stays empty.
        intCntRow = mdtbData.Rows.Count - 1

        ' One editor instance is created here and assigned to the D7 cell of every row, so all
        ' rows share the same button settings.
        objButtonEditor = New GrapeCity.Win.ElTabelle.Editors.ButtonEditor

        objButtonEditor.Text = "仕入明細"
        objButtonEditor.ForeColor = Color.OrangeRed

        ' The grid stays hidden while it is rebuilt. MaxMRows = 0 empties it, and adding rows is
        ' allowed only while the loop writes cells by index i.
        mrsDENP.Visible = False
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        Me.mrsDENP.MaxMRows = 0
        Me.mrsDENP.AllowUserToAddMRows = True

        ' Slot 0 receives the last row index and slot 1 the current one. cntsubFP_Disp(6) is
        ' called on each pass so the progress display follows the loop.
        CntFP.mcntFPintPbar(0) = intCntRow
        CntFP.mcntFPintPbar(1) = 0
        For i = 0 To intCntRow
            CntFP.mcntFPintPbar(1) = i
            CntFP.cntsubFP_Disp(6)

            wHeadRow = mdtbData.Rows(i)

            nns_Tan = 0
            nns_Pen = 0
            ' Divides only when KOSU is nonzero, so a zero quantity leaves both per-unit values at
            ' 0 instead of raising a division error.
            If CDec(wHeadRow.Item("KOSU")) = 0 Then
            Else
                ' Per-unit value = summed amount / summed quantity. For example, KKEIN 1000 with
                ' KOSU 4 gives 250, shown as "250". Format with "#,##0" rounds any fraction.
                nns_Tan = CDec(wHeadRow.Item("KKEIN")) / CDec(wHeadRow.Item("KOSU"))
                nns_Pen = CDec(wHeadRow.Item("PKEIN")) / CDec(wHeadRow.Item("KOSU"))
            End If

            '15.03.13---

            'MAKER + HINBAN --> HINBAN_NM
            With gobjHINBAN
                ' Reset on every row so a failed lookup leaves D1 blank instead of showing the
                ' previous row's name.
                strHINBAN = ""
                .mintKAISYA = gintInKaisya
                .mintMAKER = wHeadRow.Item("MAKER")
                .mstrHINBAN = wHeadRow.Item("HINBAN")

                ' The name is copied only when the check succeeds. Because gobjHINBAN is global,
                ' its fields keep the values set for this row after the With block.
                If .Fnc品番_Check() = True Then
                    strHINBAN = .mstrHINBAN_NM
                End If
            End With

            'BUMON --> BUMON_NM
            With gobjBumon
                ' The code prefix is always shown, and the name is appended only when found. For
                ' example, BUMON 12 becomes "12:" followed by the department name, or just "12:"
                ' if the check fails.
                strBUMON = Format(CInt(wHeadRow.Item("BUMON")), "#0") & ":"
                .mintKaisya = gintInKaisya
                .mintCd = wHeadRow.Item("BUMON")

                If .fncBumon_Check = True Then
                    strBUMON = strBUMON & .mstrBumon_Name
                End If
            End With

            '---------

            mrsDENP.Item(i, "U1").Value = CStr(wHeadRow.Item("HINBAN"))
            mrsDENP.Item(i, "U2").Value = strBUMON
            ' U3 is set to an empty string explicitly, so no value from an earlier fill remains in
            ' that cell.
            mrsDENP.Item(i, "U3").Value = ""
            mrsDENP.Item(i, "U4").Value = Format(CInt(wHeadRow.Item("UKINN")), "#,##0")
            mrsDENP.Item(i, "U6").Value = Format(CInt(wHeadRow.Item("UKEIN")), "#,##0")
            mrsDENP.Item(i, "U7").Value = Format(CInt(wHeadRow.Item("KOSU")), "#,##0")

            ' The integer is laid out as digits with slashes. For example, 12345678 becomes
            ' "1234/56/78", and 0 becomes "0000/00/00".
            mrsDENP.Item(i, "U8").Value = Format(CInt(wHeadRow.Item("HSDATE")), "0000/00/00")
            mrsDENP.Item(i, "D1").Value = strHINBAN
            mrsDENP.Item(i, "D3").Value = Format(CInt(wHeadRow.Item("NDATE")), "0000/00/00")
            ' The button editor is attached to D7 of each row instead of a value.
            mrsDENP.Item(i, "D7").Editor = objButtonEditor
            mrsDENP.Item(i, "D8").Value = Format(CInt(wHeadRow.Item("HDENP")), "#0")
            'START 2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
            If gintIni下代表示 = 1 Then
                ' The D4–D6 cost columns are filled only when gintIni下代表示 is 1. Otherwise they
                ' keep whatever the emptied grid gives them.
                mrsDENP.Item(i, "D4").Value = Format(nns_Tan, "#,##0")
                mrsDENP.Item(i, "D5").Value = Format(nns_Pen, "#,##0")
                mrsDENP.Item(i, "D6").Value = Format(CInt(wHeadRow.Item("DKEIN")), "#,##0")
            End If
            'END   2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
        Next i
        ' Row adding is switched off once filling ends, so the user cannot append rows to the
        ' displayed slip.
        Me.mrsDENP.AllowUserToAddMRows = False

        mrsDENP.Visible = True
        mrsDENP.Focus()

        ' Resetting slot 0 and redrawing ends the progress display started before the loop.
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)

    End Sub

    ''' <summary>
    ''' Fills the header text boxes from the first row of mdtbData_SITZT. That table must hold at
    ''' least one row, or Rows(0) throws.
    ''' </summary>
    Private Sub subSITZM36_Display_Head()
        Dim DRow As DataRow

        DRow = mdtbData_SITZT.Rows(0)

        ' The numeric KUBN is shown as a name through Fnc36KUBN_To_Name. Unmapped codes show as a
        ' single space.
        txtKUBN.Text = Fnc36KUBN_To_Name(DRow.Item("KUBN"))
        txtTenpo.Text = Format(CInt(DRow.Item("TENPO")), "###0")
        lblTenpo_Nm.Text = fncTENPO_Get(DRow.Item("TENPO"))
        txtCond1.Text = Format(CInt(DRow.Item("SIIRE")), "#######0")
        lblCond1_Nm.Text = FncSIIRE_Get(DRow.Item("SIIRE"))
        txtTANTO.Text = Format(CInt(DRow.Item("TANTO")), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(DRow.Item("TANTO"))

        ' MEMO is assigned without conversion. NVL is not applied here, so this line relies on the
        ' header query returning a non-null string.
        txtBIKO.Text = DRow.Item("MEMO")

        ' txtCond2 is written only when ITAK is nonzero. When ITAK is 0 the box keeps its previous
        ' text.
        If CInt(DRow.Item("ITAK")) <> 0 Then
            txtCond2.Text = " 委　託 "
        End If

        txtCond3.Text = Format(CInt(DRow.Item("SORYO")), "###,###,##0")

        txtCond4.Text = Format(CInt(DRow.Item("NEBIKI")), "###,###,##0")
        txtCond5.Text = Format(CInt(DRow.Item("TKOSU")), "###,###,##0")

        'START 2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
        If gintIni下代表示 = 1 Then
            ' The cost total is shown only under the same gintIni下代表示 = 1 setting that controls
            ' the grid's cost columns.
            txtCond6.Text = Format(CInt(DRow.Item("TDKEIN")), "###,###,##0")
        End If
        'END   2008/04/09 SKの伝票表示の下代の項目表示を個別設定化

        txtCond7.Text = Format(CInt(DRow.Item("TUKEIN")), "###,###,##0")

        ' Both dates use the same digit layout as the grid, for example 12345678 becomes
        ' "1234/56/78".
        txtSDate.Text = Format(CInt(DRow.Item("S_DATE")), "0000/00/00")
        txtDDate.Text = Format(CInt(DRow.Item("DDATE")), "0000/00/00")
        txtDenp.Text = Format(CInt(DRow.Item("DENP")), "#######0")

    End Sub

    '概要 : 07Block経費仕訳(SITZM:変換)
    '戻値 : NON
    Private Function Fnc36KUBN_To_Name(ByVal intKubn As Integer) As String
        ' Starts as a single space, which is what is returned for any code not listed below (for
        ' example 5 or 13).
        Dim strKubn As String = " "
        Select Case intKubn
            Case 1
                strKubn = "仕入"
            Case 2
                strKubn = "仕入返品"
            Case 3
                strKubn = "仕入値引"
            Case 4
                strKubn = "仕入売変"
            Case 11
                strKubn = "現金仕入"
            Case 12
                strKubn = "現金返品"
        End Select

        Fnc36KUBN_To_Name = strKubn

    End Function

    ''' <summary>
    ''' Builds the detail query for one purchase line (MGYO = intMGYO) of the current slip and runs
    ''' it through FncSQL_DataTable_EXEC_MEISAI. Returns False only when that call returns False.
    ''' </summary>
    Private Function Fnc仕入明細取得(ByVal intMGYO As Integer) As Boolean

        Dim bln As Boolean

        bln = True

        mstrSQL = ""

        mstrSQL_Item = " SELECT "
        mstrSQL_Item += "  NVL(A.JAN       ,0   ) AS JAN    "
        mstrSQL_Item += " ,NVL(A.SIZENO    ,0   ) AS SIZENO "
        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            ' With name type 0, the size name comes from SNAME. DECODE blanks it when there is no
            ' matching SUB, since the outer join leaves C.SUB NULL, which NVL in DECODE then
            ' covers. Otherwise the SSIZE column of the product row is used.
            mstrSQL_Item += " ,DECODE(C.SUB,0,' ',NVL(C.NM        ,' ' )) AS SIZENM "
        Else
            mstrSQL_Item += " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------
        mstrSQL_Item += " ,NVL(A.COLONO    ,0   ) AS COLONO "
        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
            mstrSQL_Item += " ,DECODE(B.SUB,0,' ',NVL(B.NM        ,' ' )) AS COLONM "
        Else
            mstrSQL_Item += " ,NVL(H.COLOR, ' ') AS COLONM  "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------
        mstrSQL_Item += " ,NVL(A.KOSU      ,0   ) AS KOSU  "

        ' Which extra tables are listed depends on the same two flags as the select list: SNAME
        ' B/C for type 0, or SYOHN H/I otherwise. Aliases must match those used in the select and
        ' where parts.
        mstrSQL_From = " FROM  SITZM A "

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
            mstrSQL_From += "     ,SNAME B "
        Else
            mstrSQL_From += "     ,SYOHN H "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            mstrSQL_From += "     ,SNAME C "
        Else
            mstrSQL_From += "     ,SYOHN I "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        ' All lookups below are Oracle (+) outer joins, so a detail row is kept even when no name
        ' row matches, and NVL then supplies ' '.
        mstrSQL_Where += "   AND A.DELDATE = 0 "
        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
            mstrSQL_Where += "   AND A.KAISYA =  B.KAISYA(+) "
            ' The fixed MAIN value pairs with COLONO for color names. The size join below uses its
            ' own MAIN value with SIZENO.
            mstrSQL_Where += "   AND 8        =  B.MAIN(+) "
            mstrSQL_Where += "   AND A.COLONO =  B.SUB(+) "
        Else
            mstrSQL_Where += "   AND A.KAISYA = H.KAISYA(+) "
            ' With gintSyohnTenpoLock = 0, product rows are matched per store. Otherwise only the
            ' product rows with TENPO 0 are joined, whatever the slip's store.
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where += "   AND A.TENPO = H.TENPO(+) "
            Else
                mstrSQL_Where += "   AND 0       = H.TENPO(+) "
            End If
            mstrSQL_Where += "   AND A.JAN  = H.CD(+) "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            mstrSQL_Where += "   AND A.KAISYA =  C.KAISYA(+) "
            mstrSQL_Where += "   AND 6        =  C.MAIN(+) "
            mstrSQL_Where += "   AND A.SIZENO =  C.SUB(+) "
        Else
            mstrSQL_Where += "   AND A.KAISYA = I.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where += "   AND A.TENPO = I.TENPO(+) "
            Else
                mstrSQL_Where += "   AND 0       = I.TENPO(+) "
            End If
            mstrSQL_Where += "   AND A.JAN  = I.CD(+) "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        mstrSQL_Where += "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where += "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where += "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where += "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where += "   AND A.SEQ    = " & gintInSEQ
        ' Unlike the grouped line query, this one also filters on a single MGYO and orders by GYO,
        ' returning the individual rows that were summed into that line.
        mstrSQL_Where += "   AND A.MGYO   = " & intMGYO

        mstrSQL_Order = " ORDER BY A.GYO "

        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order

        ' An empty result is not treated as failure here. Only a False result from the execution
        ' routine makes this function return False.
        If FncSQL_DataTable_EXEC_MEISAI(mstrSQL) = True Then
        Else
            bln = False
        End If

        Fnc仕入明細取得 = bln

    End Function

    '概要   : TNATZデータテーブルSQL(変換)
    '引数   : NON
    '戻り値 : NON
    Private Sub subTnatz39_Make_SQL()

        ' Builds the stock-count query. Header columns and detail columns come back in every row,
        ' so the display reads header values from the first row.
        mstrSQL = ""

        mstrSQL_Item = " SELECT "
        mstrSQL_Item += "  NVL(A.SDATE     ,0   ) AS SDATE "
        mstrSQL_Item += " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item += " ,NVL(A.KUBN      ,0   ) AS KUBN  "
        mstrSQL_Item += " ,NVL(A.DENP      ,0   ) AS DENP  "
        mstrSQL_Item += " ,NVL(A.TANTO     ,0   ) AS TANTO "
        mstrSQL_Item += " ,NVL(A.HTNO      ,0   ) AS HTNO "
        mstrSQL_Item += " ,NVL(A.TANA      ,0   ) AS TANA "
        mstrSQL_Item += " ,NVL(A.SKUBN     ,0   ) AS SKUBN "

        '明細部：
        mstrSQL_Item += " ,NVL(A.JAN       ,0   ) AS  JAN "
        ' B supplies the product name by JAN, D the maker name, C the department name and E the
        ' season name. All are outer joined, so missing masters show as ' '.
        mstrSQL_Item += " ,NVL(B.NM        ,' ' ) AS  JANNM "
        mstrSQL_Item += " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
        mstrSQL_Item += " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
        mstrSQL_Item += " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
        mstrSQL_Item += " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            ' Size and color names follow the same flag choice as in Fnc仕入明細取得: SNAME with DECODE
            ' for type 0, or the SYOHN SSIZE/COLOR columns otherwise.
            mstrSQL_Item += " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
        Else
            mstrSQL_Item += " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------
        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
            mstrSQL_Item += " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
        Else
            mstrSQL_Item += " ,NVL(H.COLOR, ' ') AS COLONM  "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------
        mstrSQL_Item += " ,NVL(A.KOSU      ,0   ) AS  KOSU "
        mstrSQL_Item += " ,NVL(A.DKIN      ,0   ) AS  DKIN "
        mstrSQL_Item += " ,NVL(A.UKIN      ,0   ) AS  UKIN "
        mstrSQL_Item += " ,NVL(A.DKEI      ,0   ) AS  DKEI "
        mstrSQL_Item += " ,NVL(A.UKEI      ,0   ) AS  UKEI "
        mstrSQL_Item += " ,NVL(A.TNAERR    ,0   ) AS  TNAERR "


        'Ｈｅａｄ部 + 明細部
        mstrSQL_From = " FROM  TNATZ A , SYOHN B , BUMON C , MAKER D "
        ' SNAME is listed several times under different aliases, with each alias restricted to its
        ' own MAIN value in the where clause.
        mstrSQL_From += "     ,SNAME E "

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            mstrSQL_From += "     ,SNAME F "
        Else
            mstrSQL_From += "     ,SYOHN I "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
            mstrSQL_From += "     ,SNAME G "
        Else
            mstrSQL_From += "     ,SYOHN H "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------

        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya

        mstrSQL_Where += "  AND A.DELDATE = 0 "
        ' KUBN is fixed to 1 here and also compared with gintInKubn below, so rows come back only
        ' when gintInKubn is 1. This matches Fnc39KUBN_To_Name, which maps only code 1.
        mstrSQL_Where += "  AND A.KUBN    = 1 "
        mstrSQL_Where += "  AND A.BGYO    = 0 "

        mstrSQL_Where += "   AND A.KAISYA = B.KAISYA(+) "
        '2014/09/22 START-------------------------------------------------------------------------------------
        If gintSyohnTenpoLock = 0 Then
            ' The same store rule applies as for the other SYOHN joins: per store when
            ' gintSyohnTenpoLock is 0, otherwise the TENPO 0 product rows.
            mstrSQL_Where += "   AND A.TENPO  = B.TENPO(+) "
        Else
            mstrSQL_Where += "   AND 0        = B.TENPO(+) "
        End If
        '2014/09/22 END----------------------------------------------------------------------------------------------
        mstrSQL_Where += "   AND A.JAN    = B.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where += "   AND A.BUMON  = C.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = D.KAISYA(+) "
        mstrSQL_Where += "   AND A.MAKER  = D.CD(+) "

        mstrSQL_Where += "   AND A.KAISYA = E.KAISYA(+) "
        ' Season names are joined from SNAME on KISETU, using the fixed MAIN value given here.
        mstrSQL_Where += "   AND 3        = E.MAIN(+) "
        mstrSQL_Where += "   AND A.KISETU = E.SUB(+) "

        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintSizeNameType = 0) Then
            mstrSQL_Where += "   AND A.KAISYA = F.KAISYA(+) "
            mstrSQL_Where += "   AND 6        = F.MAIN(+) "
            mstrSQL_Where += "   AND A.SIZENO = F.SUB(+) "
        Else
            mstrSQL_Where += "   AND A.KAISYA = I.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where += "   AND A.TENPO = I.TENPO(+) "
            Else
                mstrSQL_Where += "   AND 0       = I.TENPO(+) "
            End If
            mstrSQL_Where += "   AND A.JAN  = I.CD(+) "
        End If
        '2016/01/13 END----------------------------------------------------------------------------------------


        '2016/01/13 START--------------------------------------------------------------------------------------
        If (gintColorNameType = 0) Then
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
        '2016/01/13 END----------------------------------------------------------------------------------------

        mstrSQL_Where += "   AND A.SDATE  = " & gintInSdate
        mstrSQL_Where += "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where += "   AND A.KUBN   = " & gintInKubn
        ' Unlike the purchase query, there is no supplier filter. Date, store, KUBN and SEQ select
        ' the slip.
        mstrSQL_Where += "   AND A.SEQ    = " & gintInSEQ


        mstrSQL_Order = " ORDER BY A.GYO "

        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order

    End Sub

    ''' <summary>
    ''' Fills mrsDENP from mdtbData as built by subTnatz39_Make_SQL, and fills the header from the
    ''' first row inside the same loop.
    ''' </summary>
    Private Sub subTnatz39_Display()

        Dim wHeadRow As DataRow
        Dim intCntRow As Integer

        Dim i As Integer

        ' An empty table gives -1, so neither the rows nor the header are written, and the header
        ' fields keep their earlier text.
        intCntRow = mdtbData.Rows.Count - 1

        mrsDENP.Visible = False
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        Me.mrsDENP.MaxMRows = 0
        Me.mrsDENP.AllowUserToAddMRows = True

        CntFP.mcntFPintPbar(0) = intCntRow
        CntFP.mcntFPintPbar(1) = 0
        For i = 0 To intCntRow
            CntFP.mcntFPintPbar(1) = i
            CntFP.cntsubFP_Disp(6)

            wHeadRow = mdtbData.Rows(i)

            ' The header is filled once, from row 0, because each row repeats the header columns.
            If i = 0 Then
                subTnatz39_Display_Head(wHeadRow)
            End If

            ' JAN is converted with CLng rather than CInt, so values beyond the Integer range
            ' still format. The pattern prints all digits without separators.
            mrsDENP.Item(i, "U1").Value = Format(CLng(wHeadRow.Item("JAN")), "#############0")
            mrsDENP.Item(i, "D1").Value = CStr(wHeadRow.Item("JANNM"))
            mrsDENP.Item(i, "U2").Value = CStr(wHeadRow.Item("MAKERNM"))
            mrsDENP.Item(i, "D2").Value = CStr(wHeadRow.Item("HINBAN"))
            mrsDENP.Item(i, "U3").Value = CStr(wHeadRow.Item("BUMONNM"))

            ' The error code is shown as text. 0 gives an empty cell, and any unlisted code shows
            ' as question marks.
            mrsDENP.Item(i, "D3").Value = Fnc39TNAERR_To_Name(CInt(wHeadRow.Item("TNAERR")))

            mrsDENP.Item(i, "U4").Value = CStr(wHeadRow.Item("SIZENM"))
            mrsDENP.Item(i, "D4").Value = CStr(wHeadRow.Item("COLONM"))
            mrsDENP.Item(i, "U5").Value = CStr(wHeadRow.Item("KISETUNM"))
            mrsDENP.Item(i, "D5").Value = Format(CInt(wHeadRow.Item("KOSU")), "####,##0")
            mrsDENP.Item(i, "D6").Value = Format(CInt(wHeadRow.Item("UKIN")), "####,##0")
            mrsDENP.Item(i, "D7").Value = Format(CInt(wHeadRow.Item("UKEI")), "####,###,##0")
            'START 2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
            If gintIni下代表示 = 1 Then
                ' The cost unit price and cost total are written only when gintIni下代表示 is 1,
                ' matching the purchase display.
                mrsDENP.Item(i, "U6").Value = Format(CInt(wHeadRow.Item("DKIN")), "####,##0")
                mrsDENP.Item(i, "U7").Value = Format(CInt(wHeadRow.Item("DKEI")), "####,###,##0")
            End If
            'END   2008/04/09 SKの伝票表示の下代の項目表示を個別設定化
        Next i
        ' Row adding is turned off after the fill, as in subSitzm36_Display.
        Me.mrsDENP.AllowUserToAddMRows = False

        mrsDENP.Visible = True
        mrsDENP.Focus()

        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)

    End Sub

    ''' <summary>
    ''' Writes the stock-count header fields from a single row. TANA and HTNO share the generic
    ''' txtCond boxes used by the purchase header.
    ''' </summary>
    Private Sub subTnatz39_Display_Head(ByVal Row As DataRow)

        ' The KUBN code is shown through the stock-count mapping, which names only code 1.
        txtKUBN.Text = Fnc39KUBN_To_Name(Row.Item("KUBN"))
        txtTenpo.Text = Format(CInt(Row.Item("TENPO")), "###0")
        lblTenpo_Nm.Text = fncTENPO_Get(Row.Item("TENPO"))
        txtCond1.Text = Format(CInt(Row.Item("HTNO")), "#######0")
        'START 2007/03/16 追加
        txtTANTO.Text = Format(CInt(Row.Item("TANTO")), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(Row.Item("TANTO"))
        'END   2007/03/16 追加
        txtCond2.Text = Format(CInt(Row.Item("TANA")), "#######0")
        'START 2008/01/17 追加
        txtCond3.Text = Fnc39SKUBN_To_Name(Row.Item("SKUBN"))
        'END   2008/01/17 追加
        txtSDate.Text = Format(CInt(Row.Item("SDATE")), "0000/00/00")
        ' Unlike the purchase header, no second date or totals are set here. Those boxes keep
        ' whatever text they already had.
        txtDenp.Text = Format(CInt(Row.Item("DENP")), "#######0")

    End Sub

    '概要 : 07Block経費仕訳(TNATZ:変換)
    '戻値 : NON
    Private Function Fnc39KUBN_To_Name(ByVal intKubn As Integer) As String
        ' Any code other than 1 returns a single space.
        Dim strKubn As String = " "
        Select Case intKubn
            Case 1
                strKubn = "棚卸"
        End Select

        Fnc39KUBN_To_Name = strKubn

    End Function

    '概要 : 01Block売上伝票(TNATZ:TNAERR変換)
    '戻値 : NON
    Private Function Fnc39TNAERR_To_Name(ByVal intTnaErr As Integer) As String
        ' The initial space is always replaced, because Case Else covers every code not listed.
        Dim strTnaErr As String = " "

        Select Case intTnaErr
            Case 0
                ' Code 0 returns an empty string rather than a space, so rows with no error show a
                ' truly blank cell.
                strTnaErr = ""
            Case 1
                strTnaErr = "商品ナシ"
            Case 2
                strTnaErr = "店舗ナシ"

            Case Else
                ' Unknown error codes give a fixed placeholder instead of a blank, so they remain
                ' visible in the grid.
                strTnaErr = "????????"
        End Select

        Fnc39TNAERR_To_Name = strTnaErr

    End Function
    'START 2008/01/17 追加
    '概要 : 01Block売上伝票(TNATZ:SKUBN変換)
    '戻値 : NON
    Private Function Fnc39SKUBN_To_Name(ByVal intSKubn As Integer) As String
        ' Codes 0, 1 and 2 have names. Any other value returns the initial single space.
        Dim strSKubn As String = " "
        Select Case intSKubn
            Case 0
                strSKubn = "入力"
            Case 1
                strSKubn = "ＨＴ"
            Case 2
                strSKubn = "棚卸記入表"
        End Select

        Fnc39SKUBN_To_Name = strSKubn

    End Function
    'END   2008/01/17 追加


End Class
