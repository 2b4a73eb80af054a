' Builds Oracle-style SELECT statements for one voucher and shows their results in the mrsDENP
' multi-row grid and the form's header controls. Each Make_SQL routine assembles mstrSQL_Item,
' mstrSQL_From, mstrSQL_Where and mstrSQL_Order from the gintIn* key fields and global option
' flags, then joins them into mstrSQL. The Display routines walk mdtbData and read the column
' aliases their matching Make_SQL statement produces, so a renamed alias must change in both
' places. The Name_Disp routines load a grid template, call subALL_Set with a mode number, hide
' label and text box pairs, and write two header rows of column captions.
Option Strict Off
Option Explicit On

Imports GrapeCity.Win.ElTabelle.Editors
Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the lines of one voucher (alias A) with its header row (alias D) and outer-joined name
    ''' tables. Every column is wrapped in NVL, so an unmatched outer join yields 0 or a single
    ''' space instead of NULL. subUrtzm34_Display converts each value with CInt, CLng or CStr, which
    ''' would fail on DBNull.
    ''' </summary>
    Private Sub subUrtzm34_Make_SQL()
        'SELECT文作成
        'データ項目
        mstrSQL_Item = " SELECT "
        mstrSQL_Item = mstrSQL_Item & "  NVL(D.S_DATE    ,0   ) AS SDATE "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.KUBN      ,0   ) AS KUBN  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.REGNO     ,0   ) AS REGNO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.KYAKU     ,0   ) AS KYAKU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.DENP      ,0   ) AS DENP  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.KYKSO     ,0   ) AS KYKSO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.DDATE     ,0   ) AS DDATE "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.TANTO     ,0   ) AS TANTO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.MEMO1     ,' ' ) AS MEMO1 "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.MEMO2     ,' ' ) AS MEMO2 "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.DATA2     ,0   ) AS DATA2 "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(D.DATA3     ,0   ) AS DATA3  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.JAN       ,0   ) AS  JAN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS  JANNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(H.NM        ,' ' ) AS  MAKERNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.HINBAN    ,' ' ) AS  HINBAN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS  BUMONNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(E.NM        ,' ' ) AS  KISETUNM "
        If gintSizeNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(F.SUB,0,' ',NVL(F.NM        ,' ' )) AS  SIZENM "
        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(I.SSIZE , ' ') AS SIZENM  "
        End If
        ' Follows the same three-place pattern as the size name, using gintColorNameType with
        ' alias G (SNAME, MAIN 8, keyed by COLONO) or alias K (the COLOR column of SYOHN).
        If gintColorNameType = 0 Then
            mstrSQL_Item = mstrSQL_Item & " ,DECODE(G.SUB,0,' ',NVL(G.NM        ,' ' )) AS  COLONM "
        Else
            mstrSQL_Item = mstrSQL_Item & " ,NVL(K.COLOR, ' ') AS COLONM  "
        End If
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KOSU      ,0   ) AS  KOSU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.URKIN     ,0   ) AS  URKIN "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.URKEI     ,0   ) AS  URKEI "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.NEBK      ,0   ) AS  NEBK "
        'データソース
        mstrSQL_From = " FROM  URTZM A , SYOHN B , BUMON C , URTZT D "
        mstrSQL_From = mstrSQL_From & "     ,SNAME E , MAKER H "
        If gintSizeNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME F "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN I "
        End If
        If gintColorNameType = 0 Then
            mstrSQL_From = mstrSQL_From & "     ,SNAME G "
        Else
            mstrSQL_From = mstrSQL_From & "     ,SYOHN K "
        End If
        'データキー
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "   AND A.DELDATE = 0 "
        'Ｂ行を除外
        mstrSQL_Where = mstrSQL_Where & "   AND A.BGYO    = 0 "
        ' The (+) marks B as the optional side of an Oracle outer join, so a line whose JAN has no
        ' product row is still returned, with a blank JANNM.
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
        If gintSyohnTenpoLock = 0 Then
            mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = B.TENPO(+) "
        Else
            mstrSQL_Where = mstrSQL_Where & "   AND 0        = B.TENPO(+) "
        End If
        mstrSQL_Where = mstrSQL_Where & "   AND A.JAN    = B.CD(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.BUMON  = C.CD(+) "
        ' The voucher key comes from the global input fields, concatenated into the text as
        ' numbers. The same five keys filter subUrtzm34_Make_SQL_Tender, so both statements
        ' address one voucher.
        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where = mstrSQL_Where & "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where = mstrSQL_Where & "   AND A.REGNO  = " & gintInREGNO
        mstrSQL_Where = mstrSQL_Where & "   AND A.DENP   = " & gintInDenp
        ' D is joined without (+), so this is an inner join: a line is dropped when there is no
        ' undeleted D row with DKUBN 0 under the same key. Every line joins the same D row, so its
        ' columns repeat on each result row.
        mstrSQL_Where = mstrSQL_Where & "   AND D.KAISYA = A.KAISYA "
        mstrSQL_Where = mstrSQL_Where & "   AND D.S_DATE = A.S_DATE "
        mstrSQL_Where = mstrSQL_Where & "   AND D.TENPO  = A.TENPO "
        mstrSQL_Where = mstrSQL_Where & "   AND D.KUBN   = A.KUBN "
        mstrSQL_Where = mstrSQL_Where & "   AND D.REGNO  = A.REGNO "
        mstrSQL_Where = mstrSQL_Where & "   AND D.DENP   = A.DENP "
        mstrSQL_Where = mstrSQL_Where & "   AND D.DKUBN  = 0 "
        mstrSQL_Where = mstrSQL_Where & "   AND D.DELDATE= 0 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = E.KAISYA(+) "
        ' Putting (+) on the constant condition keeps MAIN 3 inside the outer join, so a line
        ' whose KISETU has no name still appears. Without the (+), the condition would filter out
        ' such lines. The same form is used for every other constant MAIN condition in these
        ' statements.
        mstrSQL_Where = mstrSQL_Where & "   AND 3        = E.MAIN(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KISETU = E.SUB(+) "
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
            mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = K.KAISYA(+) "
            If gintSyohnTenpoLock = 0 Then
                mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO = K.TENPO(+) "
            Else
                mstrSQL_Where = mstrSQL_Where & "   AND 0       = K.TENPO(+) "
            End If
            mstrSQL_Where = mstrSQL_Where & "   AND A.JAN  = K.CD(+) "
        End If
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = H.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.MAKER  = H.CD(+) "
        'ソート順指定
        mstrSQL_Order = " ORDER BY A.GYO "
        'SQL文
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order

    End Sub

    ''' <summary>
    ''' Reads the URTZT rows of the same voucher whose DKUBN lies from 1 through 10, each with two
    ''' outer-joined SNAME names: MAIN 7 keyed by DKUBN and MAIN 1 keyed by DATA3. Rows come back
    ''' grouped by DKUBN and, within each group, in GYO order.
    ''' </summary>
    Private Sub subUrtzm34_Make_SQL_Tender()
        'SELECT文作成
        'データ項目
        mstrSQL_Item = " SELECT "
        mstrSQL_Item = mstrSQL_Item & "  NVL(A.DKUBN     ,0   ) AS KEI "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DATA1     ,0   ) AS KINGAKU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DATA3     ,0   ) AS CREJIT "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DATA4     ,0   ) AS KAISU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS KEINM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(C.NM        ,' ' ) AS CREJITNM "
        'データソース
        mstrSQL_From = " FROM  URTZT A , SNAME B , SNAME C  "
        'データキー
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "   AND A.DELDATE = 0 "
        'Ｃ行を除外
        mstrSQL_Where = mstrSQL_Where & "   AND A.DKUBN BETWEEN  1 AND 10 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where = mstrSQL_Where & "   AND A.KUBN   = " & gintInKubn
        mstrSQL_Where = mstrSQL_Where & "   AND A.REGNO  = " & gintInREGNO
        mstrSQL_Where = mstrSQL_Where & "   AND A.DENP   = " & gintInDenp
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND 7        = B.MAIN(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.DKUBN  = B.SUB(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND 1        = C.MAIN(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.DATA3  = C.SUB(+) "
        'ソート順指定
        mstrSQL_Order = " ORDER BY A.DKUBN , A.GYO "
        'SQL文
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order

    End Sub

    ''' <summary>
    ''' Fills mrsDENP with one row per mdtbData row while the grid is hidden. The first row also
    ''' fills the header controls through subUrtzm34_Display_Head. Setting MaxMRows to 0 empties the
    ''' grid, and adding rows is allowed only for the duration of the loop, so the user cannot add
    ''' rows once the grid is shown.
    ''' </summary>
    Private Sub subUrtzm34_Display()

        Dim intCNT As Integer
        Dim intROW As Integer

        ' Holds the last row index. For an empty table this is -1, so the loop body never runs:
        ' the header controls keep their previous text, and an empty grid is still shown with the
        ' Fkey entry set.
        intROW = mdtbData.Rows.Count - 1

        mrsDENP.Visible = False

        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        mrsDENP.MaxMRows = 0
        mrsDENP.AllowUserToAddMRows = True

        ' mcntFPintPbar(0) holds the last index and (1) the current one, and cntsubFP_Disp(6) is
        ' called with them on every pass. Element (0) is set back to 0 after the loop.
        CntFP.mcntFPintPbar(0) = intROW
        CntFP.mcntFPintPbar(1) = 0

        For intCNT = 0 To intROW
            CntFP.mcntFPintPbar(1) = intCNT
            CntFP.cntsubFP_Disp(6)

            With mdtbData.Rows(intCNT)

                ' Header values are taken from the first row only. Every line carries the same D
                ' columns, so any row would give the same values.
                If intCNT = 0 Then
                    subUrtzm34_Display_Head(mdtbData.Rows(intCNT))
                End If

                'JAN
                mrsDENP(intCNT, "U1").Value = Format(CLng(.Item("JAN")), "#############0")
                mrsDENP(intCNT, "D1").Value = CStr(.Item("JANNM"))
                'メーカー名・品番
                mrsDENP(intCNT, "U2").Value = CStr(.Item("MAKERNM"))
                mrsDENP(intCNT, "D2").Value = CStr(.Item("HINBAN"))
                '部門
                mrsDENP(intCNT, "U3").Value = CStr(.Item("BUMONNM"))
                ' Cells with no source column, here and D6, are cleared explicitly, so every cell
                ' of the row is written.
                mrsDENP(intCNT, "D3").Value = ""
                'ｻｲｽﾞ
                mrsDENP(intCNT, "U4").Value = CStr(.Item("SIZENM"))
                mrsDENP(intCNT, "D4").Value = CStr(.Item("COLONM"))
                '季節
                mrsDENP(intCNT, "D5").Value = CStr(.Item("KISETUNM"))
                ' Quantities and amounts go through CInt, so a value above 2,147,483,647 raises an
                ' overflow. The mask "####,##0" prints 1234567 as "1,234,567" and 0 as "0".
                mrsDENP(intCNT, "U5").Value = Format(CInt(.Item("KOSU")), "####,##0")
                mrsDENP(intCNT, "D6").Value = ""
                mrsDENP(intCNT, "U6").Value = Format(CInt(.Item("URKIN")), "####,##0")
                '値引額
                mrsDENP(intCNT, "D7").Value = Format(CInt(.Item("NEBK")), "####,###,##0")
                '売上額
                mrsDENP(intCNT, "U7").Value = Format(CInt(.Item("URKEI")), "####,###,##0")
            End With

        Next intCNT

        mrsDENP.AllowUserToAddMRows = False
        mrsDENP.Visible = True
        mrsDENP.Focus()

        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)

        'Fキー
        Fkey(C_取引) = True
        ' Runs after the C_取引 entry of Fkey has been set to True, so it sees that entry already
        ' enabled.
        subFkey_Function()

    End Sub

    ''' <summary>
    ''' Fills the header controls from one row. Store and staff names come from the lookup tables,
    ''' and the customer name comes from gobjKmf.
    ''' </summary>
    Private Sub subUrtzm34_Display_Head(ByVal Row As DataRow)

        '区分
        txtKUBN.Text = Fnc34KUBN_To_Name(CInt(Row.Item("KUBN")))

        'データ項目のセット
        '店舗
        txtTenpo.Text = Format(CInt(Row.Item("TENPO")), "###0")
        lblTenpo_Nm.Text = fncTENPO_Get(CInt(Row.Item("TENPO")))
        '客先
        txtCond1.Text = Format(CLng(Row.Item("KYAKU")), "############0")

        ' gobjKmf is shared state: the company and code must be set before fncKmf_Check runs, and
        ' mstrKmf_Name is read only afterwards, so the label shows this row's customer.
        With gobjKmf
            .mintKaisya = gintInKaisya
            .mlngCd = CLng(Row.Item("KYAKU"))
            Call .fncKmf_Check()
            lblCond1_Nm.Text = .mstrKmf_Name
        End With
        '担当者
        txtTANTO.Text = Format(CInt(Row.Item("TANTO")), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(CInt(Row.Item("TANTO")))
        '備考
        txtBIKO.Text = CStr(Row.Item("MEMO1"))
        txtBiko2.Text = CStr(Row.Item("MEMO2"))

        'REGNO
        txtCond2.Text = Format(CInt(Row.Item("REGNO")), "#####0")
        '拡大サイズ数
        txtCond3.Text = Format(CInt(Row.Item("KYKSO")), "#####0")

        'DO納期
        txtSDate.Text = Format(CInt(Row.Item("SDATE")), "0000/00/00")
        ' The date integer is printed through a digit mask: 12345678 becomes "1234/56/78", and 0
        ' becomes "0000/00/00".
        txtDDate.Text = Format(CInt(Row.Item("DDATE")), "0000/00/00")
        '伝票№
        txtDenp.Text = Format(CInt(Row.Item("DENP")), "#######0")

        '上代金額
        txtCond5.Text = Format(CInt(Row.Item("DATA2")), "###,###,##0")
        '原価金額
        txtCond7.Text = Format(CInt(Row.Item("DATA3")), "###,###,##0")

    End Sub

    ''' <summary>
    ''' Values 1 to 4 map to their names. Any other value returns the single space the variable
    ''' starts with, not an empty string.
    ''' </summary>
    Private Function Fnc34KUBN_To_Name(ByVal intKubn As Integer) As String

        Dim strkubn As String = " "

        Select Case intKubn
            Case 1
                strkubn = "売上"
            Case 2
                strkubn = "返品"
            Case 3
                strkubn = "売上取消"
            Case 4
                strkubn = "返品取消"
        End Select

        Fnc34KUBN_To_Name = strkubn

    End Function

    ''' <summary>
    ''' Rows.Find searches gdtbSIIRE by its primary key, which must be defined on the table or Find
    ''' throws. A missing code returns an empty string, and a found name is cut by Mid to its first
    ''' 20 characters.
    ''' </summary>
    Private Function FncSIIRE_Get(ByVal intSIIRE As Integer) As String

        Dim Row As DataRow

        Row = gdtbSIIRE.Rows.Find(intSIIRE)

        If Row Is Nothing Then
            FncSIIRE_Get = ""
        Else
            FncSIIRE_Get = Mid(CStr(Row.Item("NM")), 1, 20)
        End If
    End Function

    ''' <summary>
    ''' Builds the statement that sub売掛入金40_Display reads. Unlike subUrtzm34_Make_SQL, KUBN is fixed
    ''' at 30 instead of gintInKubn, and no REGNO condition is applied. DKUBN is returned as KAMOKU
    ''' with its name from SNAME MAIN 2, and DATA1 is returned as KEI3.
    ''' </summary>
    Private Sub sub売掛入金40_Make_SQL()

        'SELECT文作成
        mstrSQL = ""
        'データ項目
        mstrSQL_Item = " SELECT "
        mstrSQL_Item = mstrSQL_Item & "  NVL(A.S_DATE    ,0   ) AS SDATE "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DENP      ,0   ) AS DENP  "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.TANTO     ,0   ) AS TANTO "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.KYAKU     ,0   ) AS KYAKU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DKUBN     ,0   ) AS KAMOKU "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(B.NM        ,' ' ) AS KAMOKUNM "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.DATA1     ,0   ) AS KEI3 "
        mstrSQL_Item = mstrSQL_Item & " ,NVL(A.MEMO1     ,' ' ) AS BIKOU "

        'データソース
        mstrSQL_From = " FROM  URTZT A , SNAME B "
        'データキー
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where = mstrSQL_Where & "  AND A.DELDATE = 0 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.S_DATE  = " & gintInSdate
        mstrSQL_Where = mstrSQL_Where & "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where = mstrSQL_Where & "   AND A.KUBN   = 30 "
        mstrSQL_Where = mstrSQL_Where & "   AND A.DENP   = " & gintInDenp
        mstrSQL_Where = mstrSQL_Where & "   AND A.KAISYA = B.KAISYA(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND 2        = B.MAIN(+) "
        mstrSQL_Where = mstrSQL_Where & "   AND A.DKUBN  = B.SUB(+) "
        'ソート順指定
        mstrSQL_Order = " ORDER BY A.GYO "
        'SQL文
        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order
    End Sub

    ''' <summary>
    ''' Follows the same fill pattern as subUrtzm34_Display, with this statement's columns. The
    ''' SIIRE, SIIRENM, KEI1 and KEI2 cells are blanked because the statement returns nothing for
    ''' them, and, unlike subUrtzm34_Display, this routine leaves the F keys untouched.
    ''' </summary>
    Private Sub sub売掛入金40_Display()

        Dim intCNT As Integer
        Dim intROW As Integer

        intROW = mdtbData.Rows.Count - 1

        mrsDENP.Visible = False

        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        mrsDENP.MaxMRows = 0
        mrsDENP.AllowUserToAddMRows = True

        CntFP.mcntFPintPbar(0) = intROW
        CntFP.mcntFPintPbar(1) = 0

        For intCNT = 0 To intROW

            CntFP.mcntFPintPbar(1) = intCNT
            CntFP.cntsubFP_Disp(6)

            With mdtbData.Rows(intCNT)

                If intCNT = 0 Then
                    sub売掛入金40_Display_Head(mdtbData.Rows(intCNT))
                End If

                '仕入先
                mrsDENP(intCNT, "SIIRE").Value = ""
                mrsDENP(intCNT, "SIIRENM").Value = ""
                '科目
                mrsDENP(intCNT, "KAMOKU").Value = Format(CInt(.Item("KAMOKU")), "#0")
                mrsDENP(intCNT, "KAMOKUNM").Value = CStr(.Item("KAMOKUNM"))
                mrsDENP(intCNT, "BIKOU").Value = CStr(.Item("BIKOU"))
                '今回売掛
                mrsDENP(intCNT, "KEI1").Value = ""
                mrsDENP(intCNT, "KEI2").Value = ""
                mrsDENP(intCNT, "KEI3").Value = Format(CInt(.Item("KEI3")), "####,###,##0")

            End With


        Next intCNT

        mrsDENP.AllowUserToAddMRows = False
        mrsDENP.Visible = True
        mrsDENP.Focus()

        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)


    End Sub

    ''' <summary>
    ''' Works like subUrtzm34_Display_Head, but with a fixed category text. It sets no remarks,
    ''' REGNO, KYKSO, DDATE or amount fields, none of which this statement selects.
    ''' </summary>
    Private Sub sub売掛入金40_Display_Head(ByVal Row As DataRow)

        '区分
        txtKUBN.Text = "売掛入金"
        'データ項目のセット
        '店舗
        txtTenpo.Text = Format(CInt(Row.Item("TENPO")), "###0")
        lblTenpo_Nm.Text = fncTENPO_Get(CInt(Row.Item("TENPO")))
        '客先
        txtCond1.Text = Format(CLng(Row.Item("KYAKU")), "############0")
        With gobjKmf
            .mintKaisya = gintInKaisya
            .mlngCd = CLng(Row.Item("KYAKU"))
            Call .fncKmf_Check()
            lblCond1_Nm.Text = .mstrKmf_Name
        End With
        '担当者
        txtTANTO.Text = Format(CInt(Row.Item("TANTO")), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(CInt(Row.Item("TANTO")))
        'DO納期
        txtSDate.Text = Format(CInt(Row.Item("SDATE")), "0000/00/00")
        '伝票№
        txtDenp.Text = Format(CInt(Row.Item("DENP")), "#######0")
    End Sub

    ''' <summary>
    ''' Uses the same lookup pattern as FncSIIRE_Get, against gdtbTENPO: it returns an empty string
    ''' when the store code is absent, otherwise the name cut to 20 characters.
    ''' </summary>
    Private Function fncTENPO_Get(ByVal intTENPO As Integer) As String

        Dim Row As DataRow

        Row = gdtbTENPO.Rows.Find(intTENPO)

        If Row Is Nothing Then
            fncTENPO_Get = ""
        Else
            fncTENPO_Get = Mid(CStr(Row.Item("NM")), 1, 20)
        End If
    End Function

    ''' <summary>
    ''' Takes a Long, so the Integer staff codes passed in are widened before Rows.Find searches
    ''' gdtbTANTO. The result follows the same empty-or-20-character rule as the other lookups.
    ''' </summary>
    Private Function FncTANTO_Get(ByVal lngTANTO As Long) As String

        Dim Row As DataRow

        Row = gdtbTANTO.Rows.Find(lngTANTO)

        If Row Is Nothing Then
            FncTANTO_Get = ""
        Else
            FncTANTO_Get = Mid(CStr(Row.Item("NM")), 1, 20)
        End If
    End Function

    ''' <summary>
    ''' Loads the template before subALL_Set and the caption writes, so those apply to the loaded
    ''' layout. It hides label and text box pairs 6, 7, 8, 11, 13, 14 and 15 of 1 to 15. Each header
    ''' row has eight columns: strEL_33 entries 0 to 7 go to row 0 and entries 8 to 15 to row 1, so
    ''' strEL_33(10) becomes the caption of column 2 in row 1.
    ''' </summary>
    Private Sub subHatyu33_Name_Disp()
        '発注仕入用ラベルのセット
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_発注仕入.tbt")
        subALL_Set(0)
        Dim i As Integer
        For i = 1 To 15
            Select Case i
                Case 6, 7, 8, 11, 13, 14, 15
                    '不要なラベル・コントロールをNon.Visibleに
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select

        Next i
        For i = 0 To 7
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_33(i)
        Next
        For i = 8 To 15
            mrsDENP.ColumnHeaders(i - 8, 1).Caption = strEL_33(i)
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True
    End Sub

    ''' <summary>
    ''' Uses the 通常 template with seven columns per header row: strEL_34 entries 0 to 6 fill row 0
    ''' and entries 7 to 13 fill row 1, so strEL_34(9) lands in column 2 of row 1. Only pairs 8 and
    ''' 14 are hidden.
    ''' </summary>
    Private Sub subUrtzm34_Name_Disp()
        '売上返品納品・発注返品仕入用ラベルのセット
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")

        Call subALL_Set(1)

        Dim i As Integer
        For i = 1 To 15
            Select Case i
                Case 8, 14
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next i

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_34(i)
        Next
        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_34(i)
        Next
    End Sub

    ''' <summary>
    ''' Uses the same template and eight-column caption split as subHatyu33_Name_Disp, with mode 2
    ''' and strEL_36. Only pair 9 is hidden.
    ''' </summary>
    Private Sub subSitzm36_Name_Disp()
        '仕入返品用ラベルのセット
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_発注仕入.tbt")
        subALL_Set(2)
        Dim i As Integer

        For i = 1 To 15
            Select Case i
                Case 9
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next i

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 7
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_36(i)
        Next
        For i = 8 To 15
            mrsDENP.ColumnHeaders(i - 8, 1).Caption = strEL_36(i)
        Next

    End Sub

    ''' <summary>
    ''' Applies mode 3 on the 通常 template, with seven caption columns per row from strEL_38_01.
    ''' Pairs 7, 8, 9, 13, 14 and 15 are hidden.
    ''' </summary>
    Private Sub subIdotz38_01_Name_Disp()
        '返品ﾛｽ店獲得個数用ラベルのセット
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")

        Call subALL_Set(3)

        Dim i As Integer
        For i = 1 To 15
            Select Case i
                Case 7, 8, 9, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next i

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_38_01(i)
        Next
        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_38_01(i)
        Next
    End Sub

    ''' <summary>
    ''' Applies mode 4 with strEL_38_03. It hides pairs 3 and 6 in addition to those hidden for mode
    ''' 3, and it is the only layout here that hides lblCond1_Nm.
    ''' </summary>
    Private Sub subIdotz38_03_Name_Disp()
        'ﾛｽ計上用ラベルのセット
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")

        Call subALL_Set(4)

        Dim i As Integer
        For i = 1 To 15
            Select Case i
                Case 3, 6, 7, 8, 9, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next i

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = False
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_38_03(i)
        Next
        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_38_03(i)
        Next
    End Sub

End Class
