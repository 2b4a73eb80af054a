' Builds Oracle SQL text for a slip display sub-screen and fills its header controls and multi-row
' grid. The query builders write their pieces into the shared fields mstrSQL_Item, mstrSQL_From,
' mstrSQL_Where, mstrSQL_Group and mstrSQL_Order, then join them into mstrSQL. Each builder
' overwrites those fields, so a built statement must be used before the next builder runs. Order
' slips (HACYU) are read one row per MGYO for the grid, and Fnc発注明細取得 reads the lines under a
' single MGYO. The two IDOTZ builders read the body lines of one transfer slip, kept apart by KUBN
' 1 or 3.
Option Strict Off
Option Explicit On
Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    '*******************************************************************************
    '*******************************************************************************
    '　機能：代表示子画面
    '*******************************************************************************

    '----------------------------------------------------------------------------------------------------------|
    '   【発注データ・明細取得】　ＳＱＬ文作成
    '   処理概要：画面に表示するためのデータをデータベースから取得・作成する。
    '----------------------------------------------------------------------------------------------------------|
    Private Sub subHacyu33_Make_SQL()
        ' The statement is rebuilt from its parts at the end, so clearing it here only matters if
        ' the method is left before the final concatenation.
        mstrSQL = ""

        '*** アイテム部の編集
        mstrSQL_Item = " SELECT "
        ' The six key columns below are the GROUP BY columns, so they are selected without
        ' aggregation; each value is wrapped in NVL so a NULL reads as 0 and the later CInt calls
        ' in subHacyu33_Display do not fail.
        mstrSQL_Item = mstrSQL_Item & "  NVL(A.S_DATE    ,0   ) AS SDATE "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KUBN      ,0   ) AS KUBN  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.SIIRE     ,0   ) AS SIIRE "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DENP      ,0   ) AS DENP  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.MGYO      ,0   ) AS MGYO  "
        ' Every other column is folded with MAX, which returns one value for each MGYO group even
        ' when the underlying HACYU rows differ; MEMO1, MEMO2 and HINBAN fall back to a single
        ' space instead of 0.
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.ITAK      ,0   )) AS ITAK "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.TANTO     ,0   )) AS TANTO "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.MEMO1     ,' ' )) AS MEMO1 "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.MEMO2     ,' ' )) AS MEMO2 "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.HINBAN    ,' ' )) AS HINBAN "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.MAKER     ,0   )) AS MAKER "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.BUMON     ,0   )) AS BUMON "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.NDATE1    ,0   )) AS NDATE1 "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.NDATE     ,0   )) AS NDATE  "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.UKIN      ,0   )) AS UKIN "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.GENKA     ,0   )) AS GENKA "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.PRES      ,0   )) AS PRES "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.DKIN      ,0   )) AS  DKIN "
        ' KOSU and SIKOSU are the only summed columns, so the grid shows total quantities across
        ' all HACYU rows sharing an MGYO, while unit prices such as UKIN and DKIN come from MAX.
        mstrSQL_Item = mstrSQL_Item & " ,SUM(NVL(A.KOSU      ,0   )) AS  KOSU "
        mstrSQL_Item = mstrSQL_Item & " ,MAX(NVL(A.SIDATE    ,0   )) AS  SIDATE "
        mstrSQL_Item = mstrSQL_Item & " ,SUM(NVL(A.SIKOSU    ,0   )) AS  SIKOSU "

        '*** 基本テーブル部の編集
        mstrSQL_From = " FROM  HACYU A  "

        '*** WHERE条件部の編集
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        ' Rows with a non-zero DELDATE are excluded, so only rows whose DELDATE is 0 are shown.
        mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
        ' The slip key is taken from the gintIn* globals, which must be set before this builder
        ' runs; the values are concatenated as literals rather than bound as parameters.
        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where = mstrSQL_Where & "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where = mstrSQL_Where & "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where = mstrSQL_Where & "   AND A.DENP   = " & gintInDenp


        ' Grouping by the full slip key plus MGYO yields exactly one result row per MGYO for the
        ' slip selected in the WHERE clause.
        mstrSQL_Group = " GROUP BY A.S_DATE,A.TENPO,A.KUBN,A.SIIRE,A.DENP,A.MGYO "

        ' Ordering by MGYO fixes the grid row order, because subHacyu33_Display writes row
        ' intIndex of the result into grid row intIndex.
        mstrSQL_Order = " ORDER BY A.MGYO "

        ' The statement is only assembled here and not executed; mdtbData, which
        ' subHacyu33_Display reads, is expected to hold the result of this statement.
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Group & mstrSQL_Order

    End Sub

    ' ********************************************************************************
    '   処理概要： 発注（代表）データ取得（３３）の表示処理
    ' ********************************************************************************
    Private Sub subHacyu33_Display()
        ' intIndex serves both as the DataTable row index and as the grid row index, so the two
        ' stay aligned one to one.
        Dim intIndex As Integer
        Dim decU6 As Decimal

        Dim decD6 As Decimal
        Dim strD1 As String
        Dim strD2 As String

        Dim drowView As DataRow

        Dim intMaxRow As Integer

        ' A single ButtonEditor instance is created once and assigned to the D7 cell of every row,
        ' so all rows share the same caption and colour.
        Dim buttonEditor As GrapeCity.Win.ElTabelle.Editors.ButtonEditor
        buttonEditor = New GrapeCity.Win.ElTabelle.Editors.ButtonEditor()

        buttonEditor.Text = "発注明細"
        buttonEditor.ForeColor = Color.OrangeRed

        ' On an empty DataTable this is -1, the loop never runs, and the header controls are left
        ' unchanged.
        intMaxRow = mdtbData.Rows.Count - 1

        ' The grid stays hidden while it is rebuilt and is shown again after the loop.
        mrsDENP.Visible = False

        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        ' Setting MaxMRows to 0 drops the previous slip's rows; adding rows is then allowed for as
        ' long as the loop writes cells by index, and is switched off again after the loop.
        mrsDENP.MaxMRows = 0

        mrsDENP.AllowUserToAddMRows = True


        ' Slot 0 of mcntFPintPbar receives the last row index and slot 1 receives 0 before the
        ' loop; after the loop slot 0 is reset to 0 before cntsubFP_Disp(6) is called.
        CntFP.mcntFPintPbar(0) = intMaxRow
        CntFP.mcntFPintPbar(1) = 0
        For intIndex = 0 To intMaxRow
            drowView = mdtbData.Rows(intIndex)

            '初回のみ画面上部ヘッダー情報表示
            If intIndex = 0 Then
                ' The header fields are the same on every grouped row, so only the first row is
                ' passed to subHacyu33_Display_Head.
                Call subHacyu33_Display_Head(drowView)
            End If

            '品番ヘルプクラスを利用して品番名称称を編集
            With gobjHINBAN
                ' strD1 is cleared on every pass, so a row whose MAKER and HINBAN pair fails
                ' Fnc品番_Check shows an empty D1 instead of the previous row's name.
                strD1 = ""
                .mintKAISYA = gintInKaisya
                .mintMAKER = drowView("MAKER")
                .mstrHINBAN = drowView("HINBAN")

                If .Fnc品番_Check = True Then
                    strD1 = .mstrHINBAN_NM
                End If
            End With       '品番ヘルプクラスを利用して品番名称称を編集
            '部門ヘルプクラスを利用して部門名称称を編集
            With gobjBumon
                ' The department cell always begins with the code and a colon, for example BUMON
                ' 12 gives "12:", and the name is appended only when fncBumon_Check succeeds.
                strD2 = Format(CInt(drowView("BUMON")), "#0") & ":"
                .mintKaisya = gintInKaisya
                .mintCd = drowView("BUMON")
                If .fncBumon_Check = True Then
                    strD2 = strD2 & .mstrBumon_Name
                End If
            End With       '部門ヘルプクラスを利用して部門名称称を編集

            'サブ変数
            '下代計、上代計算
            decD6 = CInt(drowView("DKIN")) * CInt(drowView("KOSU"))
            ' Both amounts are integer products of the MAX unit price and the summed KOSU; for
            ' example UKIN 1200 with KOSU 3 gives 3600, which U6 shows as "3,600".
            decU6 = CInt(drowView("UKIN")) * CInt(drowView("KOSU"))


            '代表FPへの設定
            mrsDENP(intIndex, "U1").Value = CStr(drowView("HINBAN"))
            mrsDENP(intIndex, "U2").Value = strD2
            ' The "0000/00/00" mask slashes an eight-digit integer into groups of four, two and
            ' two, so 12345678 becomes "1234/56/78".
            mrsDENP(intIndex, "U3").Value = Format(CInt(drowView("NDATE1")), "0000/00/00")
            mrsDENP(intIndex, "U4").Value = Format(CInt(drowView("UKIN")), "#,##0")
            mrsDENP(intIndex, "U6").Value = Format(decU6, "#,##0")
            mrsDENP(intIndex, "U7").Value = Format(CInt(drowView("KOSU")), "#,##0")
            ' A SIDATE of 0 leaves U8 empty instead of showing "0000/00/00".
            If (CInt(drowView("SIDATE")) <> 0) Then
                mrsDENP(intIndex, "U8").Value = Format(CInt(drowView("SIDATE")), "0000/00/00")
            End If
            mrsDENP(intIndex, "D1").Value = strD1
            mrsDENP(intIndex, "D3").Value = Format(CInt(drowView("NDATE")), "0000/00/00")
            mrsDENP(intIndex, "D7").Editor = buttonEditor
            ' SIKOSU follows the same rule: a total of 0 leaves D8 blank.
            If CInt(drowView("SIKOSU")) <> 0 Then
                mrsDENP(intIndex, "D8").Value = Format(CInt(drowView("SIKOSU")), "####,##0")

            End If

            ' GENKA, PRES and the DKIN-based total are written only when gintIni下代表示 is 1; with
            ' any other value D4, D5 and D6 stay empty.
            If gintIni下代表示 = 1 Then

                mrsDENP(intIndex, "D4").Value = Format(CInt(drowView("GENKA")), "#,##0")
                mrsDENP(intIndex, "D5").Value = Format(CInt(drowView("PRES")), "#,##0")

                mrsDENP(intIndex, "D6").Value = Format(decD6, "#,##0")
            End If

        Next intIndex

        ' Row adding is locked again so that the user cannot append MRows to the finished display.
        mrsDENP.AllowUserToAddMRows = False
        mrsDENP.Visible = True

        mrsDENP.Focus()
        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)

    End Sub


    ''' <summary>
    ''' Fills the header controls from one grouped row; TANTO, MEMO1 and MEMO2 come from MAX in the
    ''' query, so they are one representative value for the slip.
    ''' </summary>
    Private Sub subHacyu33_Display_Head(Row As DataRow)
        txtKUBN.Text = Fnc33KUBN_To_Name(Row("KUBN"))    '取引区分

        ' Codes are formatted with "#" masks, so no leading zeros are shown, and the matching name
        ' labels come from lookup functions called with the raw column value.
        txtTenpo.Text = Format(CInt(Row("TENPO")), "###0")
        lblTenpo_Nm.Text = fncTENPO_Get(Row("TENPO"))
        txtCond1.Text = Format(CInt(Row("SIIRE")), "#######0")
        lblCond1_Nm.Text = FncSIIRE_Get(Row("SIIRE"))
        txtTANTO.Text = Format(CInt(Row("TANTO")), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(Row("TANTO"))

        'ヘッダーKEY（日付・店・取引先・伝票SEQ)
        txtBIKO.Text = Row("MEMO1")
        txtBiko2.Text = Row("MEMO2")

        txtSDate.Text = Format(CInt(Row("SDATE")), "0000/00/00")
        txtDenp.Text = Format(CInt(Row("DENP")), "#######0")

    End Sub

    ''' <summary>
    ''' Turns a KUBN code into its display label; only codes 1 and 2 have labels, and every other
    ''' value, including 0 from NVL, returns a single space.
    ''' </summary>
    Private Function Fnc33KUBN_To_Name(intKubn As Integer) As String
        Dim strWk As String

        strWk = " "
        Select Case (intKubn)
            Case 1
                strWk = "仕入（単品）"
            Case 2
                strWk = "返品（単品）"
            Case Else
                strWk = " "
        End Select
        Fnc33KUBN_To_Name = strWk

    End Function


    ''' <summary>
    ''' Builds and runs the line-level query for one MGYO of the slip selected by the gintIn*
    ''' globals, and returns False only when FncSQL_DataTable_EXEC_MEISAI reports failure; the
    ''' query's rows are handled inside that call.
    ''' </summary>
    Private Function Fnc発注明細取得(intMGYO As Integer) As Boolean
        Dim blnResult As Boolean

        blnResult = True

        mstrSQL = ""

        '*** アイテム部の編集
        mstrSQL_Item = " SELECT "
        mstrSQL_Item = mstrSQL_Item & "  NVL(A.JAN       ,0   ) AS JAN    "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.SIZENO    ,0   ) AS SIZENO "
        ' With gintSizeNameType 0, the size name comes from SNAME under MAIN 6 keyed by SIZENO,
        ' and DECODE blanks it when the matched SUB is 0; with any other value, SSIZE is read from
        ' the SYOHN row matched by JAN.
        If gintSizeNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(B.SUB,0,' ',NVL(B.NM        ,' ' )) AS SIZENM "

        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.COLONO    ,0   ) AS COLONO "
        ' Colour follows the same switch on gintColorNameType, using SNAME under MAIN 8 keyed by
        ' COLONO, or the COLOR column of SYOHN.
        If gintColorNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(C.SUB,0,' ',NVL(C.NM        ,' ' )) AS COLONM "
        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(H.COLOR, ' ') AS COLONM  "
        End If
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS KOSU  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.SIKOSU    ,0   ) AS SIKOSU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.SIENDDATE ,0   ) AS SIENDDATE "

        '*** 基本テーブル部の編集
        mstrSQL_From = " FROM  HACYU A "
        ' The FROM list must add exactly the aliases that the chosen SELECT expressions use (B or
        ' I, and C or H), so these branches test the same flags as the SELECT branches.
        If gintSizeNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME B "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN I "
        End If

        If gintColorNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME C "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN H "
        End If

        '*** WHERE条件部の編集
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "   AND A.DELDATE = 0 "
        If gintSizeNameType = 0 Then
            ' Every join to a master table uses Oracle's (+) outer-join marker, so a HACYU line
            ' without a matching name row is still returned, with NVL supplying a blank name.
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA =  B.KAISYA(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND 6        =  B.MAIN(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND A.SIZENO =  B.SUB(+) "
        Else
            ' Here the name comes from the product row matched by JAN, under the slip's store or,
            ' with the lock flag set, under store 0.
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = I.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO = I.TENPO(+) "
            Else
                mstrSQL_Where = mstrSQL_Where & "   AND 0       = I.TENPO(+) "
            End If
            mstrSQL_Where = mstrSQL_Where & "   AND A.JAN  = I.CD(+) "
        End If
        If gintColorNameType = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA =  C.KAISYA(+) "
            ' The same SNAME table is joined a second time under another alias, with MAIN 8
            ' instead of 6, so size and colour names can be looked up separately.
            mstrSQL_Where = mstrSQL_Where & "   AND 8        =  C.MAIN(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND A.COLONO =  C.SUB(+) "


        Else
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = H.KAISYA(+) "
            ' The colour lookup repeats the store rule used for the size lookup, so both names
            ' come from the same SYOHN row when both flags are non-zero.
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO = H.TENPO(+) "
            Else
                mstrSQL_Where = mstrSQL_Where & "   AND 0       = H.TENPO(+) "
            End If
            mstrSQL_Where = mstrSQL_Where & "   AND A.JAN  = H.CD(+) "
        End If

        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where = mstrSQL_Where & "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where = mstrSQL_Where & "   AND A.SIIRE  = " & gintInSiire
        mstrSQL_Where = mstrSQL_Where & "   AND A.DENP   = " & gintInDenp
        ' Compared with subHacyu33_Make_SQL, this adds MGYO to the key, narrowing the result to
        ' the lines of one grid row; those lines are ordered by GYO.
        mstrSQL_Where = mstrSQL_Where & "   AND A.MGYO   = " & intMGYO


        mstrSQL_Order = " ORDER BY A.GYO "
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order


        ' The result flag only reflects what the execution call reports; a successful query that
        ' returns no rows still yields True.
        If FncSQL_DataTable_EXEC_MEISAI(mstrSQL) = False Then
            blnResult = False
        End If

        Fnc発注明細取得 = blnResult

    End Function

    '----------------------------------------------------------------------------------------------------------|
    '   【移動データ・明細(01:BODY定番データ)】ＳＱＬ文作成
    '----------------------------------------------------------------------------------------------------------|
    Private Sub subIdotz38_01_Make_SQL()
        ' Builds the body query for a transfer slip with KUBN 1 and BGYO 0, selected by date,
        ' store and SEQ instead of the slip number used for orders.
        mstrSQL = ""
        '*** アイテム部の編集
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
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.JAN       ,0   ) AS  JAN "
        ' Names are resolved in SQL here rather than in VB: the product from SYOHN B, the maker
        ' from MAKER D, the department from BUMON C, and the season from SNAME E under MAIN 3.
        mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS  JANNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
        If gintSizeNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If

        If gintColorNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(H.COLOR, ' ') AS COLONM  "
        End If
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS  KOSU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKIN      ,0   ) AS  DKIN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKIN      ,0   ) AS  UKIN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKEI      ,0   ) AS  DKEI "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKEI      ,0   ) AS  UKEI "
        '
        '*** 基本テーブル部の編集
        mstrSQL_From = " FROM  IDOTZ A , SYOHN B , BUMON C , MAKER D "
        mstrSQL_From = mstrSQL_From & "     ,SNAME E "

        If gintSizeNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME F "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN I "
        End If

        If gintColorNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME G "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN H "
        End If

        '*** WHERE条件部の編集
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
        ' KUBN is fixed at 1 here, and subIdotz38_03_Make_SQL fixes it at 3, so the two builders
        ' never return the same IDOTZ rows.
        mstrSQL_Where = mstrSQL_Where & "  AND A.KUBN    = 1 "
        mstrSQL_Where = mstrSQL_Where & "  AND A.BGYO    = 0 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
        ' gintSyohnTenpoLock decides whether the product name is taken from the SYOHN row under
        ' the slip's own store or under store 0.
        If gintSyohnTenpoLock = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = B.TENPO(+) "
        Else
            mstrSQL_Where = mstrSQL_Where & "   AND 0        = B.TENPO(+) "
        End If
        mstrSQL_Where = mstrSQL_Where & "   AND A.JAN    = B.CD(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.BUMON  = C.CD(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = D.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.MAKER  = D.CD(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = E.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND 3        = E.MAIN(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KISETU = E.SUB(+) "
        ' Size and colour names follow the same gintSizeNameType and gintColorNameType switches,
        ' and the same joins, as Fnc発注明細取得.
        If gintSizeNameType = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = F.KAISYA(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND 6        = F.MAIN(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND A.SIZENO = F.SUB(+) "
        Else
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = I.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO = I.TENPO(+) "
            Else
                mstrSQL_Where = mstrSQL_Where & "   AND 0       = I.TENPO(+) "
            End If
            mstrSQL_Where = mstrSQL_Where & "   AND A.JAN  = I.CD(+) "
        End If

        If gintColorNameType = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = G.KAISYA(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND 8        = G.MAIN(+) "
            mstrSQL_Where = mstrSQL_Where & "   AND A.COLONO = G.SUB(+) "
        Else
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = H.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO = H.TENPO(+) "
            Else
                mstrSQL_Where = mstrSQL_Where & "   AND 0       = H.TENPO(+) "
            End If
            mstrSQL_Where = mstrSQL_Where & "   AND A.JAN  = H.CD(+) "

        End If

        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        ' gintInSEQ, together with the date and store, identifies the slip; DENP is selected but
        ' not filtered.
        mstrSQL_Where = mstrSQL_Where & "   AND A.SEQ    = " & gintInSEQ

        mstrSQL_Order = " ORDER BY A.GYO "
        '
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
    End Sub
    '----------------------------------------------------------------------------------------------------------|
    '   【移動データ・明細(02:BODY短期インターネットデータ)】ＳＱＬ文作成
    '----------------------------------------------------------------------------------------------------------|
    Private Sub subIdotz38_03_Make_SQL()
        ' Builds the body query for KUBN 3 slips, which differ from the KUBN 1 builder in two
        ' ways: a second department name, ABUMONNM, from BUMON H, and size and colour names taken
        ' from SNAME every time.
        mstrSQL = ""
        '*** アイテム部の編集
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
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.JAN       ,0   ) AS  JAN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS  JANNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.NM        ,' ' ) AS  MAKERNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(H.NM        ,' ' ) AS  ABUMONNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
        ' gintSizeNameType and gintColorNameType are not read here, so the SYOHN-based size and
        ' colour names are never used for KUBN 3 slips.
        mstrSQL_Item = mstrSQL_Item & " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
        mstrSQL_Item = mstrSQL_Item & " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS  KOSU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKIN      ,0   ) AS  DKIN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKIN      ,0   ) AS  UKIN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKEI      ,0   ) AS  DKEI "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.UKEI      ,0   ) AS  UKEI "
        '
        '*** 基本テーブル部の編集
        mstrSQL_From = " FROM  IDOTZ A , SYOHN B , BUMON C , MAKER D "
        ' BUMON is joined twice, as C keyed by BUMON and as H keyed by ABUMON, and SNAME three
        ' times, as E, F and G, each alias with its own join conditions below.
        mstrSQL_From = mstrSQL_From & "     ,SNAME E , SNAME F , SNAME G , BUMON H "
        '
        '*** WHERE条件部の編集
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
        mstrSQL_Where = mstrSQL_Where & "  AND A.KUBN    = 3 "
        mstrSQL_Where = mstrSQL_Where & "  AND A.BGYO    = 0 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
        ' Only the product-name join to B depends on gintSyohnTenpoLock in this builder.
        If gintSyohnTenpoLock = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = B.TENPO(+) "
        Else
            mstrSQL_Where = mstrSQL_Where & "   AND 0        = B.TENPO(+) "
        End If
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
        ' A NULL or unmatched ABUMON still keeps the line because of the outer join, and ABUMONNM
        ' then falls back to a single space.
        mstrSQL_Where = mstrSQL_Where & "   AND A.ABUMON  = H.CD(+) "
        '
        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        ' The slip key and the ordering by GYO match subIdotz38_01_Make_SQL, so for the same date,
        ' store and SEQ both builders list lines in the same order, each for its own KUBN.
        mstrSQL_Where = mstrSQL_Where & "   AND A.SEQ    = " & gintInSEQ

        mstrSQL_Order = " ORDER BY A.GYO "
        '
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
    End Sub


End Class
