' Loads the lines of one slip from IDOTZ and shows them on this form. Two SQL builders leave a
' complete query in mstrSQL: one for KUBN 11, one for KUBN 12. The query is keyed by company,
' date, store and SEQ from globals. The display routines never read mstrSQL; they read mdtbData,
' so mdtbData must hold the query's rows before a display routine runs. Each display routine
' clears and hides the mrsDENP grid and fills header controls from the first row. It then writes
' one grid row per data row while driving CntFP's progress bar, and finally shows and focuses the
' grid.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.ElTabelle
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.BaseGrid
Partial Public Class mFrmSK_DENP_DISP
	Inherits System.Windows.Forms.Form

	'共通変数

#Region "Windows フォーム デザイナで必要です。"
#End Region

	'　移動データ生成   SQL
	Private Sub subIdotz38_11_Make_SQL()
		'-------------------------------
		'   SQL 作成（項目）
		'-------------------------------
		mstrSQL = ""
		' Every column is wrapped in NVL so nulls coming back from the outer joins arrive as 0 or
		' a single space. The display code can then apply CInt, CLng and CStr without DBNull
		' checks; a line with no MAKER match yields MAKERNM " ".
		mstrSQL_Item = " SELECT "
		mstrSQL_Item = mstrSQL_Item & "  NVL(A.S_DATE    ,0   ) AS SDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TENPO     ,0   ) AS TENPO "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.ATEN      ,0   ) AS ATEN  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KUBN      ,0   ) AS KUBN  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DENP      ,0   ) AS DENP  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DDATE     ,0   ) AS DDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.NDATE     ,0   ) AS NDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TANTO     ,0   ) AS TANTO "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.MEMO      ,' ' ) AS MEMO  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.FRKUBN    ,0   ) AS FRKUBN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(H.NM        ,' ' ) AS FRKUBNNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.JAN       ,0   ) AS  JAN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS  JANNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
		' DECODE blanks the size name when the line's SNAME sub code is 0. When no SNAME row
		' matches, F.SUB is null, DECODE falls through to NVL, and the result is again a single
		' space.
		mstrSQL_Item = mstrSQL_Item & " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
		mstrSQL_Item = mstrSQL_Item & " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS  KOSU "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKIN      ,0   ) AS  DKIN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKIN      ,0   ) AS  UKIN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKEI      ,0   ) AS  DKEI "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKEI      ,0   ) AS  UKEI "

		'-------------------------------
		'   SQL 作成（FROM）
		'-------------------------------
		mstrSQL_From = " FROM  IDOTZ A , SYOHN B , BUMON C , MAKER D "
		' SNAME is joined four times under separate aliases because each alias reads a different
		' MAIN group, fixed by constants in the WHERE clause.
		mstrSQL_From = mstrSQL_From & "     ,SNAME E , SNAME F , SNAME G , SNAME H "

		'-------------------------------
		'   SQL 作成（WHERE）
		'-------------------------------
		mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
		' Only undeleted lines (DELDATE 0) of slip type 11 with BGYO 0 are selected; the slip keys
		' themselves are appended at the end.
		mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
		mstrSQL_Where = mstrSQL_Where & "  AND A.KUBN    = 11 "
		mstrSQL_Where = mstrSQL_Where & "  AND A.BGYO    = 0 "
		' The Oracle (+) marks make every lookup an outer join, so an IDOTZ line is still returned
		' when its product, department, maker or name row is absent.
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
		'==<UPD 2007/04/09(Mon)　Start>===================================================
		If gintSyohnTenpoLock = 0 Then
			' With gintSyohnTenpoLock 0, product names are looked up per store. Any other value
			' matches SYOHN rows stored under TENPO 0 whatever store the slip belongs to.
			mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = B.TENPO(+) "
		Else
			mstrSQL_Where = mstrSQL_Where & "   AND 0        = B.TENPO(+) "
		End If
		'==<UPD 2007/04/09(Mon)　End  >===================================================
		mstrSQL_Where = mstrSQL_Where & "   AND A.JAN    = B.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = C.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.BUMON  = C.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = D.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.MAKER  = D.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = E.KAISYA(+) "
		' Each constant picks the SNAME group for one code: 3 for KISETU, 6 for SIZENO, 8 for
		' COLONO and 9 for FRKUBN.
		mstrSQL_Where = mstrSQL_Where & "   AND 3        = E.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KISETU = E.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = F.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 6        = F.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.SIZENO = F.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = G.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 8        = G.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.COLONO = G.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = H.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 9        = H.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.FRKUBN = H.SUB(+) "

		' The key globals are concatenated as bare numbers with no quoting, so they must be set
		' before this routine is called. An unset global produces a condition such as "= 0".
		mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
		mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
		mstrSQL_Where = mstrSQL_Where & "   AND A.SEQ    = " & gintInSEQ

		'-------------------------------
		'   SQL 作成（ORDER）
		'-------------------------------
		mstrSQL_Order = " ORDER BY A.GYO "

		'-------------------------------
		'   SQL 作成（結合）
		'-------------------------------
		mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
	End Sub

	'　返品データ生成   SQL
	Private Sub subIdotz38_12_Make_SQL()
		'-------------------------------
		'   SQL 作成（項目）
		'-------------------------------
		mstrSQL = ""
		mstrSQL_Item = " SELECT "

		' Builds the same query as subIdotz38_11_Make_SQL except for the slip type and the SNAME
		' group used to name FRKUBN.
		mstrSQL_Item = " SELECT "
		mstrSQL_Item = mstrSQL_Item & "  NVL(A.S_DATE    ,0   ) AS SDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TENPO     ,0   ) AS TENPO "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.ATEN      ,0   ) AS ATEN  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KUBN      ,0   ) AS KUBN  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DENP      ,0   ) AS DENP  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DDATE     ,0   ) AS DDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.NDATE     ,0   ) AS NDATE "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TANTO     ,0   ) AS TANTO "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.MEMO      ,' ' ) AS MEMO  "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.FRKUBN    ,0   ) AS FRKUBN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(H.NM        ,' ' ) AS FRKUBNNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.JAN       ,0   ) AS  JAN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS  JANNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
		mstrSQL_Item = mstrSQL_Item & " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
		mstrSQL_Item = mstrSQL_Item & " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS  KOSU "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKIN      ,0   ) AS  DKIN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKIN      ,0   ) AS  UKIN "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKEI      ,0   ) AS  DKEI "
		mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKEI      ,0   ) AS  UKEI "

		'-------------------------------
		'   SQL 作成（FROM）
		'-------------------------------
		mstrSQL_From = " FROM  IDOTZ A , SYOHN B , BUMON C , MAKER D "
		mstrSQL_From = mstrSQL_From & "     ,SNAME E , SNAME F , SNAME G , SNAME H "

		'-------------------------------
		'   SQL 作成（WHERE）
		'-------------------------------
		mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
		mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
		' Selects slip type 12 instead of 11.
		mstrSQL_Where = mstrSQL_Where & "  AND A.KUBN    = 12 "
		mstrSQL_Where = mstrSQL_Where & "  AND A.BGYO    = 0 "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
		'==<UPD 2007/04/09(Mon)　Start>===================================================
		If gintSyohnTenpoLock = 0 Then
			mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = B.TENPO(+) "
		Else
			mstrSQL_Where = mstrSQL_Where & "   AND 0        = B.TENPO(+) "
		End If
		'==<UPD 2007/04/09(Mon)　End  >===================================================
		mstrSQL_Where = mstrSQL_Where & "   AND A.JAN    = B.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = C.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.BUMON  = C.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = D.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.MAKER  = D.CD(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = E.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 3        = E.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KISETU = E.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = F.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 6        = F.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.SIZENO = F.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = G.KAISYA(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND 8        = G.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.COLONO = G.SUB(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = H.KAISYA(+) "
		' FRKUBN names come from SNAME group 10 here, against group 9 in the type-11 query.
		mstrSQL_Where = mstrSQL_Where & "   AND 10       = H.MAIN(+) "
		mstrSQL_Where = mstrSQL_Where & "   AND A.FRKUBN = H.SUB(+) "

		mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
		mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
		mstrSQL_Where = mstrSQL_Where & "   AND A.SEQ    = " & gintInSEQ

		'-------------------------------
		'   SQL 作成（ORDER）
		'-------------------------------
		mstrSQL_Order = " ORDER BY A.GYO "

		'-------------------------------
		'   SQL 作成（結合）
		'-------------------------------
		mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
	End Sub

	'　移動データ生成   　表示
	Private Sub subIdotz38_01_Display()
		Dim lngRow As Integer
		Dim lngMax As Integer
		Dim rowIDOTZ As DataRow

		' lngMax is the last row index. An empty mdtbData gives -1, so the loop body never runs,
		' the header is not filled and the progress maximum is set to -1.
		lngMax = mdtbData.Rows.Count - 1

		'-------------------------------
		'   FPSPREADの表示準備
		'-------------------------------
		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = False
		' Clearing mcntFPstrMsg before cntsubFP_Disp(5) blanks any earlier message for the new
		' load.
		CntFP.mcntFPstrMsg = ""
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.cntsubFP_Disp(5)	'ﾒｯｾｰｼﾞ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
        mrsDENP.MaxMRows = 0			'表示行数 = 0 （ｸﾘｱｰ）

		' Adding rows is allowed only while the grid is filled by index and is switched off again
		' after the loop, so the user cannot append lines to the displayed slip.
		mrsDENP.AllowUserToAddMRows = True 'ユーザーの行追加を許可
		' CntFP progress state is held in mcntFPintPbar: element 0 is the maximum and element 1
		' the current row index, redrawn by cntsubFP_Disp(6) on each pass.
		CntFP.mcntFPintPbar(0) = lngMax
		CntFP.mcntFPintPbar(1) = 0
		For lngRow = 0 To lngMax
			CntFP.mcntFPintPbar(1) = lngRow
            '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
            CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
            '== <UPD 2015/04/20(Mon) End >=================================================================================

            rowIDOTZ = mdtbData.Rows(lngRow)

            ' Header fields hold slip-level values, so they are taken once from the first row
            ' only.
            If lngRow = 0 Then
                subIdotz38_01_Display_Head(rowIDOTZ)
            End If

            ' JAN goes through CLng rather than CInt, and the 14-place mask prints it with no
            ' separators and no leading zeros.
            mrsDENP(lngRow, "U1").Value = Format(CLng(rowIDOTZ("JAN")), "#############0")
            mrsDENP(lngRow, "D1").Value = CStr(rowIDOTZ("JANNM"))
            mrsDENP(lngRow, "U2").Value = CStr(rowIDOTZ("MAKERNM"))
            mrsDENP(lngRow, "D2").Value = CStr(rowIDOTZ("HINBAN"))
            mrsDENP(lngRow, "U3").Value = CStr(rowIDOTZ("BUMONNM"))
            mrsDENP(lngRow, "D3").Value = ""
            mrsDENP(lngRow, "U4").Value = CStr(rowIDOTZ("SIZENM"))
            mrsDENP(lngRow, "D4").Value = CStr(rowIDOTZ("COLONM"))
            mrsDENP(lngRow, "D5").Value = CStr(rowIDOTZ("KISETUNM"))
            ' Quantity and line totals are shown with their sign flipped. A stored KOSU of -5
            ' displays as "5" and 1234 as "-1,234", while the unit price UKIN keeps its stored
            ' sign.
            mrsDENP(lngRow, "U5").Value = Format(CInt(rowIDOTZ("KOSU")) * -1, "####,##0")
            mrsDENP(lngRow, "U6").Value = Format(CInt(rowIDOTZ("UKIN")), "####,##0")
            mrsDENP(lngRow, "U7").Value = Format(CInt(rowIDOTZ("UKEI")) * -1, "####,###,##0")
            ' Cost columns D6 and D7 are written only when gintIni下代表示 is 1. Otherwise those cells
            ' are not written after the grid was cleared.
            If gintIni下代表示 = 1 Then
                mrsDENP(lngRow, "D6").Value = Format(CInt(rowIDOTZ("DKIN")), "####,##0")
                mrsDENP(lngRow, "D7").Value = Format(CInt(rowIDOTZ("DKEI")) * -1, "####,###,##0")
            End If
        Next lngRow
        ' Row adding is switched off again as soon as the fill loop ends.
        mrsDENP.AllowUserToAddMRows = False 'ユーザーの行追加を許可しない

		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = True
		' The grid is made visible again only after all rows are written, and then takes focus.
		mrsDENP.Focus()
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.mcntFPintPbar(0) = 0
        ' Setting the maximum back to 0 and redrawing resets the progress bar after the load.
        CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
	End Sub

	'　移動データ生成   　表示（ヘッダー部）
	Private Sub subIdotz38_01_Display_Head(ByVal Row As DataRow)
		' Fills the header for the type-11 layout. The counterpart store ATEN goes into txtCond1,
		' with its name looked up by the same fncTENPO_Get used for the own store.
		txtKUBN.Text = Fnc38KUBN_To_Name(CInt(Row("KUBN")))
		txtTenpo.Text = Format(CInt(Row("TENPO")), "###0")
		lblTenpo_Nm.Text = fncTENPO_Get(CInt(Row("TENPO")))
		' The "#######0" mask prints the number without leading zeros or separators, so 12 shows
		' as "12".
		txtCond1.Text = Format(CInt(Row("ATEN")), "#######0")
		lblCond1_Nm.Text = fncTENPO_Get(CInt(Row("ATEN")))
		txtTANTO.Text = Format(CInt(Row("TANTO")), "############0")
		lblTanto_Nm.Text = FncTANTO_Get(CInt(Row("TANTO")))
		txtBIKO.Text = CStr(Row("MEMO"))
		' NDATE is written only when non-zero. For 0, txtCond2 keeps whatever text it already
		' held.
		If CInt(Row("NDATE")) <> 0 Then
			txtCond2.Text = Format(CInt(Row("NDATE")), "0000/00/00")
		End If
		' The dates are integers masked into slashed form; for example 12345678 becomes
		' "1234/56/78".
		txtSDate.Text = Format(CInt(Row("SDATE")), "0000/00/00")
		txtDDate.Text = Format(CInt(Row("DDATE")), "0000/00/00")
		txtDenp.Text = Format(CInt(Row("DENP")), "#######0")
	End Sub

	'　返品データ生成   　表示
	Private Sub subIdotz38_03_Display()
		Dim lngRow As Integer
		Dim lngMax As Integer
		Dim rowIDOTZ As DataRow

		' Same clear, fill and progress sequence as subIdotz38_01_Display, with a different cell
		' layout.
		lngMax = mdtbData.Rows.Count - 1

		'-------------------------------
		'   FPSPREADの表示準備
		'-------------------------------
		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = False
		CntFP.mcntFPstrMsg = ""
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.cntsubFP_Disp(5)	'ﾒｯｾｰｼﾞ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
        mrsDENP.MaxMRows = 0			'表示行数 = 0 （ｸﾘｱｰ）

		mrsDENP.AllowUserToAddMRows = True 'ユーザーの行追加を許可
		CntFP.mcntFPintPbar(0) = lngMax
		CntFP.mcntFPintPbar(1) = 0
		For lngRow = 0 To lngMax
			CntFP.mcntFPintPbar(1) = lngRow
            '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
            CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
            '== <UPD 2015/04/20(Mon) End >=================================================================================

            rowIDOTZ = mdtbData.Rows(lngRow)

            If lngRow = 0 Then
                subIdotz38_03_Display_Head(rowIDOTZ)
            End If

            mrsDENP(lngRow, "U1").Value = Format(CLng(rowIDOTZ("JAN")), "#############0")
            mrsDENP(lngRow, "D1").Value = CStr(rowIDOTZ("JANNM"))
            mrsDENP(lngRow, "U2").Value = CStr(rowIDOTZ("MAKERNM"))
            mrsDENP(lngRow, "D2").Value = CStr(rowIDOTZ("HINBAN"))
            mrsDENP(lngRow, "U3").Value = CStr(rowIDOTZ("BUMONNM"))
            ' This layout reads an ABUMONNM column, so mdtbData must carry that column or the
            ' lookup fails.
            mrsDENP(lngRow, "D3").Value = CStr(rowIDOTZ("ABUMONNM"))
            mrsDENP(lngRow, "U4").Value = CStr(rowIDOTZ("SIZENM"))
            mrsDENP(lngRow, "D4").Value = CStr(rowIDOTZ("COLONM"))
            ' Here the season name sits in U5, and quantity, unit price and line total move to D5
            ' through D7. The cost pair uses U6 and U7 instead of D6 and D7.
            mrsDENP(lngRow, "U5").Value = CStr(rowIDOTZ("KISETUNM"))
            ' As in the type-11 display, quantity and the selling total are negated, so a stored
            ' -3 shows as "3".
            mrsDENP(lngRow, "D5").Value = Format(CInt(rowIDOTZ("KOSU")) * -1, "####,##0")
            mrsDENP(lngRow, "D6").Value = Format(CInt(rowIDOTZ("UKIN")), "####,##0")
            mrsDENP(lngRow, "D7").Value = Format(CInt(rowIDOTZ("UKEI")) * -1, "####,###,##0")

            ' Cost values are written into the upper row U6 and U7, matching the swapped layout.
            If gintIni下代表示 = 1 Then
                mrsDENP(lngRow, "U6").Value = Format(CInt(rowIDOTZ("DKIN")), "####,##0")
                mrsDENP(lngRow, "U7").Value = Format(CInt(rowIDOTZ("DKEI")) * -1, "####,###,##0")
            End If
        Next lngRow
        mrsDENP.AllowUserToAddMRows = False 'ユーザーの行追加を許可しない

		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = True
		mrsDENP.Focus()
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
	End Sub

	'　返品データ生成   　表示（ヘッダー部）
	Private Sub subIdotz38_03_Display_Head(ByVal Row As DataRow)
		' Unlike the type-11 header, this one never writes txtCond1, lblCond1_Nm or txtCond2, so
		' those controls keep their earlier contents.
		txtKUBN.Text = Fnc38KUBN_To_Name(CInt(Row("KUBN")))
		txtTenpo.Text = Format(CInt(Row("TENPO")), "###0")
		lblTenpo_Nm.Text = fncTENPO_Get(CInt(Row("TENPO")))

		' "############0" prints TANTO as a plain integer, with 0 shown as "0".
		txtTANTO.Text = Format(CInt(Row("TANTO")), "############0")
		lblTanto_Nm.Text = FncTANTO_Get(CInt(Row("TANTO")))
		txtBIKO.Text = CStr(Row("MEMO"))

		txtSDate.Text = Format(CInt(Row("SDATE")), "0000/00/00")
		txtDDate.Text = Format(CInt(Row("DDATE")), "0000/00/00")
		txtDenp.Text = Format(CInt(Row("DENP")), "#######0")
	End Sub

	'　移動、返品データ生成   　表示
	Private Sub subIdotz38_1112_Display()
		Dim lngRow As Integer
		Dim lngMax As Integer
		Dim rowIDOTZ As DataRow

		' Uses the same sequence and cell layout as subIdotz38_03_Display, but D3 is blank and no
		' value is negated.
		lngMax = mdtbData.Rows.Count - 1

		'-------------------------------
		'   FPSPREADの表示準備
		'-------------------------------
		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = False
		CntFP.mcntFPstrMsg = ""
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.cntsubFP_Disp(5)	'ﾒｯｾｰｼﾞ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
        mrsDENP.MaxMRows = 0			'表示行数 = 0 （ｸﾘｱｰ）

		mrsDENP.AllowUserToAddMRows = True 'ユーザーの行追加を許可
		CntFP.mcntFPintPbar(0) = lngMax
		CntFP.mcntFPintPbar(1) = 0
		For lngRow = 0 To lngMax
			CntFP.mcntFPintPbar(1) = lngRow
            '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
            CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
            '== <UPD 2015/04/20(Mon) End >=================================================================================

            rowIDOTZ = mdtbData.Rows(lngRow)
            If lngRow = 0 Then
                ' The header comes from subIdotz38_11_Display_Head, which shows FRKUBN and its
                ' name rather than a counterpart store.
                subIdotz38_11_Display_Head(rowIDOTZ)
            End If

            mrsDENP(lngRow, "U1").Value = Format(CLng(rowIDOTZ("JAN")), "#############0")
            mrsDENP(lngRow, "D1").Value = CStr(rowIDOTZ("JANNM"))
            mrsDENP(lngRow, "U2").Value = CStr(rowIDOTZ("MAKERNM"))
            mrsDENP(lngRow, "D2").Value = CStr(rowIDOTZ("HINBAN"))
            mrsDENP(lngRow, "U3").Value = CStr(rowIDOTZ("BUMONNM"))
            ' D3 is cleared explicitly, so this routine needs no ABUMONNM column.
            mrsDENP(lngRow, "D3").Value = ""
            mrsDENP(lngRow, "U4").Value = CStr(rowIDOTZ("SIZENM"))
            mrsDENP(lngRow, "D4").Value = CStr(rowIDOTZ("COLONM"))
            mrsDENP(lngRow, "U5").Value = CStr(rowIDOTZ("KISETUNM"))
            ' Quantities and totals are shown with their stored sign: KOSU -5 displays as "-5" and
            ' UKEI 1200 as "1,200".
            mrsDENP(lngRow, "D5").Value = Format(CInt(rowIDOTZ("KOSU")), "####,##0")
            mrsDENP(lngRow, "D6").Value = Format(CInt(rowIDOTZ("UKIN")), "####,##0")
            mrsDENP(lngRow, "D7").Value = Format(CInt(rowIDOTZ("UKEI")), "####,###,##0")

            ' Cost columns follow the same gintIni下代表示 switch and upper-row placement as
            ' subIdotz38_03_Display.
            If gintIni下代表示 = 1 Then
                mrsDENP(lngRow, "U6").Value = Format(CInt(rowIDOTZ("DKIN")), "####,##0")
                mrsDENP(lngRow, "U7").Value = Format(CInt(rowIDOTZ("DKEI")), "####,###,##0")
            End If
        Next lngRow
        mrsDENP.AllowUserToAddMRows = False 'ユーザーの行追加を許可しない

		'UPGRADE_WARNING: オブジェクト mrsDENP.Visible の既定プロパティを解決できました。 詳細についてはクリックしてください:'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		mrsDENP.Visible = True
		mrsDENP.Focus()
        '== <UPD 2015/04/20(Mon) 消費税増税による対応 Start>===================================================
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)	'ﾌﾟﾛｸﾞﾚｽﾊﾞｰ表示
        '== <UPD 2015/04/20(Mon) End >=================================================================================
	End Sub

	'　移動データ生成　移動元・返品データ生成　表示（ヘッダー部）
	Private Sub subIdotz38_11_Display_Head(ByVal Row As DataRow)
		txtKUBN.Text = Fnc38KUBN_To_Name(CInt(Row("KUBN")))
		txtTenpo.Text = Format(CInt(Row("TENPO")), "###0")
		lblTenpo_Nm.Text = fncTENPO_Get(CInt(Row("TENPO")))
		' txtCond1 shows the FRKUBN code, and its label is FRKUBNNM straight from the query, so no
		' lookup call is made. Neither NDATE nor ATEN is shown.
		txtCond1.Text = Format(CInt(Row("FRKUBN")), "#######0")
		lblCond1_Nm.Text = CStr(Row("FRKUBNNM"))
		txtTANTO.Text = Format(CInt(Row("TANTO")), "############0")
		lblTanto_Nm.Text = FncTANTO_Get(CInt(Row("TANTO")))
		txtBIKO.Text = CStr(Row("MEMO"))
		txtSDate.Text = Format(CInt(Row("SDATE")), "0000/00/00")
		txtDDate.Text = Format(CInt(Row("DDATE")), "0000/00/00")
		txtDenp.Text = Format(CInt(Row("DENP")), "#######0")
	End Sub

	'　伝票区分名
	Private Function Fnc38KUBN_To_Name(ByVal intKubn As Integer) As String
		Dim strName As String
		' Any code other than 1, 3, 11 or 12 returns a single space, so the slip-type box is never
		' left holding an older label.
		strName = " "
		' Codes 11 and 12 are the two slip types the SQL builders select, and 1 and 3 have labels
		' of their own.
		Select Case intKubn
			Case 1
				strName = "移動(店間)"
			Case 3
				strName = "振替(部門)"
			Case 11
				strName = "振替(マイナス)"
			Case 12
				strName = "振替(プラス)"
		End Select
		Fnc38KUBN_To_Name = strName
	End Function

End Class
