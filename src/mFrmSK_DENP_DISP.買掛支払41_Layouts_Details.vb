' Lays out and fills a slip-display form for several slip types, and builds and shows the rows of
' a payables payment (買掛支払) slip. Each *_Name_Disp routine loads a grid template and calls
' subALL_Set with that type's index, which resets and captions the fifteen header slots. It then
' hides the slots the type does not use and copies that type's captions into the two header rows
' of mrsDENP. sub買掛支払41_Make_SQL leaves its query in mstrSQL, and sub買掛支払41_Display fills the
' header fields and grid from the rows in mdtbData. For slip types 33 and 36, clicking certain
' grid cells opens modal detail forms that read both the grid cells and the mdtbData row at the
' same index.
Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Groups plain String fields in a value type, so assigning the structure copies every field.
    ''' Beyond the title, the field names follow the same order as the caption arrays that
    ''' subALL_Set reads.
    ''' </summary>
    Public Structure XmlData
        Public Xmlタイトル As String
        Public Xml伝票区分 As String
        Public Xml店舗 As String
        Public Xmlその他 As String
        Public Xml担当者 As String
        Public Xml備考 As String
        Public Xmlその他2 As String
        Public Xmlその他3 As String
        Public Xmlその他4 As String
        Public Xml備考2 As String
        Public Xml処理日付 As String
        Public Xml伝票日付 As String
        Public Xml伝票番号 As String
        Public Xmlその他5 As String
        Public Xmlその他6 As String
        Public Xmlその他7 As String
        Public XmlEL_33 As String
        Public XmlEL_34 As String
        Public XmlEL_36 As String
        Public XmlEL_38_01 As String
        Public XmlEL_38_03 As String
        Public XmlEL_38_11 As String
        Public XmlEL_38_12 As String
        Public XmlEL_39 As String
        Public XmlEL_40 As String
        Public XmlEL_41 As String
        Public XmlEL_36_01 As String
        Public XmlEL_TENDER As String
    End Structure


#Region "伝票毎設定"

    ''' <summary>
    ''' subALL_Set must run before the hiding loop, because it makes all fifteen slots visible
    ''' again; in the other order, the hidden slots would reappear.
    ''' </summary>
    Private Sub subIdotz38_11_Name_Disp()

        '画面制御
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")
        ' 全設定
        subALL_Set(5)

        Dim i As Integer

        ' Hides label and text box together, so no caption is left without its field. Slots 1–5
        ' and 10–12 stay visible for this type.
        For i = 1 To 15
            Select Case i
                Case 6, 7, 8, 9, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        ' Captions 0–6 fill header row 0, columns 0–6. Captions 7–13 fill row 1, columns 0–6
        ' through i - 7. For example, strEL_38_11(9) becomes the caption of column 2 in row 1.
        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_38_11(i)
        Next

        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_38_11(i)
        Next


    End Sub
    ''' <summary>
    ''' Same layout as subIdotz38_11_Name_Disp. Only the title and caption index (6) and the column
    ''' caption array differ.
    ''' </summary>
    Private Sub subIdotz38_12_Name_Disp()


        '画面制御
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")
        ' 全設定
        subALL_Set(6)


        Dim i As Integer

        For i = 1 To 15
            Select Case i
                Case 6, 7, 8, 9, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_38_12(i)
        Next

        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_38_12(i)
        Next


    End Sub
    ''' <summary>
    ''' Differs from the two routines above: slot 5 and slot 11 are hidden while slots 6 and 7 stay,
    ''' and the lblCond1_Nm name label is hidden.
    ''' </summary>
    Private Sub subTnatz39_Name_Disp()


        '画面制御
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")
        ' 全設定
        subALL_Set(7)

        Dim i As Integer

        For i = 1 To 15
            Select Case i
                Case 5, 8, 9, 11, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = False
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_39(i)
        Next

        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_39(i)
        Next


    End Sub
    ''' <summary>
    ''' Uses the 入払 grid template, whose header rows take five captions each rather than seven.
    ''' Captions 0–4 go to row 0 and captions 5–9 to row 1, so strEL_40(7) becomes column 2 of row
    ''' 1.
    ''' </summary>
    Private Sub sub売掛入金40_Name_Disp()

        '画面制御
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_入払.tbt")
        ' 全設定
        subALL_Set(8)

        Dim i As Integer

        For i = 1 To 15
            Select Case i
                Case 5, 6, 7, 8, 9, 11, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 4
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_40(i)
        Next

        For i = 5 To 9
            mrsDENP.ColumnHeaders(i - 5, 1).Caption = strEL_40(i)
        Next

    End Sub
    ''' <summary>
    ''' Same five-column layout as sub売掛入金40_Name_Disp, but slot 3 is also hidden, along with the
    ''' lblCond1_Nm label.
    ''' </summary>
    Private Sub sub買掛支払41_Name_Disp()


        '画面制御()
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_入払.tbt")
        ' 全設定
        subALL_Set(9)

        Dim i As Integer

        For i = 1 To 15
            Select Case i
                Case 3, 5, 6, 7, 8, 9, 11, 13, 14, 15
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select
        Next

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = False
        lblTanto_Nm.Visible = True

        For i = 0 To 4
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_41(i)
        Next

        For i = 5 To 9
            mrsDENP.ColumnHeaders(i - 5, 1).Caption = strEL_41(i)
        Next
    End Sub
    ''' <summary>
    ''' Hides fewer slots than the other types. Case Is = 7, 8, 9 matches exactly the values 7, 8
    ''' and 9.
    ''' </summary>
    Private Sub subsitzm36_01_Name_Disp()


        '画面制御
        mrsDENP.LoadTemplate("INI\FrmSK_Denp_Disp_通常.tbt")
        ' 全設定
        subALL_Set(10)

        Dim i As Integer


        For i = 1 To 15
            Select Case i
                Case Is = 7, 8, 9
                    mudtlblArray(i).Visible = False
                    mudttxtArray(i).Visible = False
            End Select

        Next

        ' When gintIni下代表示 is 0, slot 14 is also hidden. Any other value leaves it as subALL_Set
        ' made it: visible, with its caption set.
        If gintIni下代表示 = 0 Then
            mudtlblArray(14).Visible = False
            mudttxtArray(14).Visible = False
        End If

        lblTenpo_Nm.Visible = True
        lblCond1_Nm.Visible = True
        lblTanto_Nm.Visible = True

        For i = 0 To 6
            mrsDENP.ColumnHeaders(i, 0).Caption = strEL_36_01(i)
        Next

        For i = 7 To 13
            mrsDENP.ColumnHeaders(i - 7, 1).Caption = strEL_36_01(i)
        Next


    End Sub

#End Region

    ''' <summary>
    ''' Sets the title and the fifteen header captions from per-type arrays, all indexed by intDENP.
    ''' The callers pass 5 to 10. The first loop restores visibility and clears every caption, so
    ''' nothing carries over from the previous type's layout.
    ''' </summary>
    Private Sub subALL_Set(ByVal intDENP As Integer)

        Dim i As Integer

        lblTITLE.Text = strタイトル(intDENP)

        For i = 1 To 15

            mudtlblArray(i).Visible = True
            mudtlblArray(i).Text = ""
            mudttxtArray(i).Visible = True
        Next

        mudtlblArray(1).Text = str伝票区分(intDENP)
        mudtlblArray(2).Text = str店舗(intDENP)
        mudtlblArray(3).Text = strその他(intDENP)
        mudtlblArray(4).Text = str担当者(intDENP)
        mudtlblArray(5).Text = str備考(intDENP)
        mudtlblArray(6).Text = strその他2(intDENP)
        mudtlblArray(7).Text = strその他3(intDENP)
        mudtlblArray(8).Text = strその他4(intDENP)
        mudtlblArray(9).Text = str備考2(intDENP)
        mudtlblArray(10).Text = str処理日付(intDENP)
        mudtlblArray(11).Text = str伝票日付(intDENP)
        mudtlblArray(12).Text = str伝票番号(intDENP)
        mudtlblArray(13).Text = strその他5(intDENP)
        mudtlblArray(14).Text = strその他6(intDENP)
        mudtlblArray(15).Text = strその他7(intDENP)


    End Sub
    ''' <summary>
    ''' Builds the query in three parts, the column list, the tables and the conditions, and joins
    ''' them into mstrSQL. It uses Oracle syntax: NVL, plus (+) for outer joins. Missing numbers
    ''' come back as 0 and missing names as a single space, so the CType conversions in the display
    ''' code do not meet nulls.
    ''' </summary>
    Private Sub sub買掛支払41_Make_SQL()

        mstrSQL = ""
        mstrSQL_Item = " SELECT "
        mstrSQL_Item &= "  NVL(A.S_DATE    ,0   ) AS SDATE "
        mstrSQL_Item &= " ,NVL(A.TENPO     ,0   ) AS TENPO "
        mstrSQL_Item &= " ,NVL(A.DENP      ,0   ) AS DENP  "
        mstrSQL_Item &= " ,NVL(A.TANTO     ,0   ) AS TANTO "
        mstrSQL_Item &= " ,NVL(A.SIIRE     ,0   ) AS SIIRE "
        mstrSQL_Item &= " ,NVL(C.NM        ,' ' ) AS SIIRENM "
        mstrSQL_Item &= " ,NVL(A.KUBN      ,0   ) AS KAMOKU "
        mstrSQL_Item &= " ,NVL(B.NM        ,' ' ) AS KAMOKUNM "
        ' KEI1 is the amount net of the fee. For example, SKEI 10000 and TESURYO 330 give KEI1
        ' 9670, KEI2 330 and KEI3 10000.
        mstrSQL_Item &= " ,NVL(A.SKEI,0) - NVL(A.TESURYO,0) AS KEI1 "
        mstrSQL_Item &= " ,NVL(A.TESURYO   ,0   ) AS KEI2 "
        ' 2011 05 19
        mstrSQL_Item &= " ,NVL(A.SKEI      ,0   ) AS KEI3 "
        mstrSQL_Item &= " ,NVL(A.MEMO      ,' ' ) AS BIKOU "


        mstrSQL_From = " FROM  SITZT A , SNAME B , SIIRE C "

        ' Values are concatenated straight into the text. Rows must match the company, store, date
        ' and sequence keys, have DELDATE 0, and have a KUBN between 30 and 39.
        mstrSQL_Where = " WHERE A.KAISYA = " & gintInKaisya
        mstrSQL_Where &= "  AND A.DELDATE = 0 "
        mstrSQL_Where &= "   AND A.S_DATE  = " & gintInSdate
        mstrSQL_Where &= "   AND A.TENPO  = " & gintInTenpo
        mstrSQL_Where &= "   AND A.KUBN  BETWEEN  30 AND 39 "
        mstrSQL_Where &= "   AND A.SEQ    = " & gintInSEQ

        ' Outer joins keep every slip row even when no name exists. B must be the SNAME entry
        ' whose MAIN is fixed at 4 and whose SUB equals the row's KUBN; C is the SIIRE entry whose
        ' CD matches.
        mstrSQL_Where &= "   AND A.KAISYA = B.KAISYA(+) "
        mstrSQL_Where &= "   AND 4        = B.MAIN(+) "
        mstrSQL_Where &= "   AND A.KUBN   = B.SUB(+) "

        mstrSQL_Where &= "   AND A.KAISYA = C.KAISYA(+) "
        mstrSQL_Where &= "   AND A.SIIRE  = C.CD(+) "

        mstrSQL_Order = " ORDER BY A.GYO "

        mstrSQL = mstrSQL_Item & mstrSQL_From & mstrSQL_Where & mstrSQL_Order

    End Sub
    ''' <summary>
    ''' Hides the grid while filling it and drives the CntFP progress display, with mcntFPintPbar(0)
    ''' as the maximum and (1) as the current row. When mdtbData is empty, intLastLine is -1, the
    ''' loop never runs and the header fields are not filled.
    ''' </summary>
    Private Sub sub買掛支払41_Display()

        Dim i As Integer
        Dim intLastLine As Integer = mdtbData.Rows.Count - 1

        mrsDENP.Visible = False
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)

        ' Starting from zero rows with AllowUserToAddMRows enabled lets each assignment to row i
        ' create that grid row. Adding is switched off again after the loop.
        mrsDENP.MaxMRows = 0
        mrsDENP.AllowUserToAddMRows = True

        CntFP.mcntFPintPbar(0) = intLastLine
        CntFP.mcntFPintPbar(1) = 0


        Dim row As DataRow

        For i = 0 To intLastLine

            CntFP.mcntFPintPbar(1) = i
            CntFP.cntsubFP_Disp(6)

            row = mdtbData.Rows(i)
            ' The header fields come from the first data row only; the query restricts every row
            ' to the same company, date, store and sequence.
            If i = 0 Then
                sub買掛支払41_Display_Head(row)
            End If
            mrsDENP(i, "SIIRE").value = Format(CType(row("SIIRE"), Integer), "#####0")
            mrsDENP(i, "SIIRENM").value = CType(row("SIIRENM"), String)
            mrsDENP(i, "KAMOKU").value = Format(CType(row("KAMOKU"), Integer), "#0")
            mrsDENP(i, "KAMOKUNM").value = CType(row("KAMOKUNM"), String)
            mrsDENP(i, "BIKOU").value = CType(row("BIKOU"), String)
            ' "####,###,##0" adds thousands separators and keeps one digit at least, so 1234567
            ' shows as "1,234,567" and 0 as "0".
            mrsDENP(i, "KEI1").value = Format(CType(row("KEI1"), Integer), "####,###,##0")
            mrsDENP(i, "KEI2").value = Format(CType(row("KEI2"), Integer), "####,###,##0")
            ' 2011 05 19
            mrsDENP(i, "KEI3").value = Format(CType(row("KEI3"), Integer), "####,###,##0")
        Next

        mrsDENP.AllowUserToAddMRows = False
        mrsDENP.Visible = True
        mrsDENP.Focus()

        CntFP.mcntFPintPbar(0) = 0
        CntFP.cntsubFP_Disp(6)


    End Sub
    ''' <summary>
    ''' Fills the header text boxes and looks up the store and staff names. The date format only
    ''' inserts slashes into the digits, so 12345678 shows as "1234/56/78".
    ''' </summary>
    Private Sub sub買掛支払41_Display_Head(ByVal Row As DataRow)
        txtKUBN.Text = "買掛支払"
        txtTenpo.Text = Format(CType(Row("TENPO"), Integer), "###0")

        lblTenpo_Nm.Text = fncTENPO_Get(CType(Row("TENPO"), Integer))

        txtTANTO.Text = Format(CType(Row("TANTO"), Integer), "############0")
        lblTanto_Nm.Text = FncTANTO_Get(CType(Row("TANTO"), Integer))
        txtSDate.Text = Format(CType(Row("SDATE"), Integer), "0000/00/00")
        txtDenp.Text = Format(CType(Row("DENP"), Integer), "#######0")


    End Sub

    ' ****************************************************************************
    ' 機能    : mrsDENP のセルイベント
    ' ****************************************************************************
    Private Sub mrsDENP_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelle.MCellNotifyEventArgs) Handles mrsDENP.CellNotify
        ' Only slip types 33 and 36 react. Column 1 opens the item information form and column 6
        ' opens the order or purchase detail. Other columns and other slip types do nothing.
        Dim intColumn, intMRow As Integer

        intColumn = e.Position.Column
        intMRow = e.Position.MRow

        Select Case gintInDenpNo
            Case 33
                Select Case intColumn
                    Case Is = 1
                        subMrsDenp_品番情報(intMRow)
                        ' 明細情報
                    Case Is = 6

                        SubMrsDenp_発注明細(intMRow)
                    Case 2 To 5

                End Select
            Case 36

                Select Case intColumn
                    Case Is = 1
                        subMrsDenp_品番情報(intMRow)
                        ' 明細情報
                    Case Is = 6

                        SubMrsDenp_仕入明細(intMRow)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Reads the grid cells and the mdtbData row at the same index, so the grid rows must stay in
    ''' the same order as the data rows.
    ''' </summary>
    Private Sub subMrsDenp_品番情報(ByVal intGyo As Integer)

        Dim row As DataRow

        row = mdtbData.Rows(intGyo)

        Dim frm品番 As mFrmSK_品番情報
        Dim intLOOP As Integer
        Dim strKI As String

        frm品番 = New mFrmSK_品番情報
        With frm品番

            .txt品番.Text = CType(mrsDENP(intGyo, "U1").value, String)
            .txt品番名称.Text = CType(mrsDENP(intGyo, "D1").value, String)
            .txt部門名称.Text = CType(mrsDENP(intGyo, "U2").value, String)


            ' Passing blnFlag False makes FncKikak_Get run its lookup with detail code 0, which
            ' yields the six category heading names for the row's BUMON.
            For intLOOP = 1 To 6
                strKI = FncKikak_Get(CType(row("BUMON"), Integer), intLOOP, 0, False)
                Select Case intLOOP
                    Case Is = 1
                        .lbl企画１.Text = strKI & " : "
                    Case Is = 2
                        .lbl企画２.Text = strKI & " : "
                    Case Is = 3
                        .lbl企画３.Text = strKI & " : "
                    Case Is = 4
                        .lbl企画４.Text = strKI & " : "
                    Case Is = 5
                        .lbl企画５.Text = strKI & " : "
                    Case Is = 6
                        .lbl企画６.Text = strKI & " : "
                End Select
            Next

            ' The value labels are cleared first, so they stay blank when the item lookup fails.
            .lblKISETU.Text = ""
            .lblITAK.Text = ""
            .lblKIKAK1.Text = ""
            .lblKIKAK2.Text = ""
            .lblKIKAK3.Text = ""
            .lblKIKAK4.Text = ""
            .lblKIKAK5.Text = ""
            .lblKIKAK6.Text = ""
            .lblHINBAN.Text = ""
            .lblTAG.Text = ""


            ' On success, the item's details are read from the first entry of the shared
            ' gobjHINBAN, which Fnc品番情報_Get has just loaded. An ITAK of 0 shows 買取, and any other
            ' value shows 委託.
            If Fnc品番情報_Get(CType(row("MAKER"), Integer), CType(row("HINBAN"), String).Trim) Then
                .lblKISETU.Text = " " & FncSname_Get(3, gobjHINBAN.mudtHINBAN(0).mintKISETU)
                ' 買取か委託かの設定
                If CType(row("ITAK"), Integer) = 0 Then
                    .lblITAK.Text = " 買取"
                Else
                    .lblITAK.Text = " 委託"
                End If

                ' A category code of 0 makes FncKikak_Get return an empty string without a lookup,
                ' which leaves the label with just its leading space.
                .lblKIKAK1.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 1, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD1, True)
                .lblKIKAK2.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 2, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD2, True)
                .lblKIKAK3.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 3, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD3, True)
                .lblKIKAK4.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 4, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD4, True)
                .lblKIKAK5.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 5, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD5, True)
                .lblKIKAK6.Text = " " & FncKikak_Get(CType(row("BUMON"), Integer), 6, gobjHINBAN.mudtHINBAN(0).mintKIKAKCD6, True)
                .lblHINBAN.Text = " " & FncSname_Get(gobjHINBAN.mudtHINBAN(0).mintHINKUBN1, gobjHINBAN.mudtHINBAN(0).mintHINKUBN2)
                .lblTAG.Text = " " & FncLBCNT_Get(gobjHINBAN.mudtHINBAN(0).mintLABELNO)

            End If

            ' The dialog is shown modally and disposed once it closes.
            .ShowDialog()
            .Dispose()


        End With
        frm品番 = Nothing
    End Sub
    ''' <summary>
    ''' Writes the company, maker and item code into the shared gobjHINBAN and runs its lookup. Any
    ''' result is left in that object for the caller. The function returns True unless Fnc品番_Get
    ''' reports False.
    ''' </summary>
    Private Function Fnc品番情報_Get(ByVal intMaker As Integer, ByVal strHINBAN As String) As Boolean
        ' 戻り値　 True：データあり　　 False：  データなし
        '          gobjHINBAN・・・clsHINBAN オブジェクト
        '                     ⇒　 データがいらない場合があるのでデータの設定は呼び出し側で判断する事
        Fnc品番情報_Get = True
        With gobjHINBAN
            .mintKAISYA = gintInKaisya
            .mintMAKER = intMaker
            .mstrHINBAN = strHINBAN

            If .Fnc品番_Get() = False Then
                Fnc品番情報_Get = False
                Exit Function
            End If


        End With
    End Function

    ''' <summary>
    ''' Loads the company and the main and sub keys into the shared gobjSName. It returns the name
    ''' when fncSname_Check succeeds, otherwise an empty string.
    ''' </summary>
    Public Function FncSname_Get(ByVal intMain As Integer, ByVal lngSub As Long) As String


        FncSname_Get = ""

        With gobjSName

            .mintKaisya = Me.gintInKaisya

            .mintMain = intMain
            .mlngSub = lngSub
            If .fncSname_Check() = True Then
                FncSname_Get = .mstrSname_Name
            End If
        End With

    End Function
    ''' <summary>
    ''' When blnFlag is True and intMEIS is 0, it returns an empty string without querying.
    ''' Otherwise it returns the name found through gobjKIKAK, or an empty string when nothing is
    ''' found.
    ''' </summary>
    Private Function FncKikak_Get(ByVal intBumon As Integer, ByVal intCD As Integer, ByVal intMEIS As Integer, ByVal blnFlag As Boolean) As String

        FncKikak_Get = ""
        If blnFlag = True And intMEIS = 0 Then
            Exit Function
        End If
        With gobjKIKAK
            .mintKAISYA = gintInKaisya

            .mintBUMON = intBumon
            .mintKIKAKCD = intCD
            .mintKIKAKMEIS = intMEIS
            If .fncKIKAK_Check() = True Then
                FncKikak_Get = .mstrKIKAK_Name
            End If
        End With

    End Function
    ''' <summary>
    ''' Looks up a name through gobjLBCNT with the field number fixed at 1. It returns an empty
    ''' string when fncLbcnt_Check fails.
    ''' </summary>
    Private Function FncLBCNT_Get(ByVal intCD As Integer) As String

        FncLBCNT_Get = ""
        With gobjLBCNT
            .mintKaisya = gintInKaisya

            .mintCd = intCD
            .mintLfildno = 1
            If .fncLbcnt_Check() = True Then
                FncLBCNT_Get = .mstrLbcnt_Name
            End If
        End With

    End Function
    Private Sub SubMrsDenp_発注明細(ByVal intGyo As Integer)
        Dim row As DataRow
        Dim frm発注 As mFrmSK_発注明細

        row = mdtbData.Rows(intGyo)
        frm発注 = New mFrmSK_発注明細
        With frm発注

            .txt品番.Text = CType(mrsDENP(intGyo, "U1").value, String)
            .txt品番名称.Text = CType(mrsDENP(intGyo, "D1").value, String)
            .txt部門名称.Text = CType(mrsDENP(intGyo, "U2").value, String)
            ' "#,##0" formats 1500 as "1,500". When the D8 cell is empty, txtSKosu keeps its
            ' existing text instead of failing the Integer conversion.
            .txtHKosu.Text = Format(CType(mrsDENP(intGyo, "U7").value, Integer), "#,##0")
            If CType(mrsDENP(intGyo, "D8").value, String) = "" Then
            Else
                .txtSKosu.Text = Format(CType(mrsDENP(intGyo, "D8").value, Integer), "#,##0")
            End If

            ' The detail dialog opens only when Fnc発注明細取得 succeeds for the row's MGYO, and then it
            ' receives mdtbData_MEISAI. The form is disposed either way.
            If Fnc発注明細取得(CType(row("MGYO"), Integer)) Then
                .mdtbData = mdtbData_MEISAI

                .ShowDialog()

            End If
            .Dispose()
        End With
        frm発注 = Nothing

    End Sub
    ''' <summary>
    ''' Same flow as SubMrsDenp_発注明細, but it takes the quantity from U7 into txtSKosu and loads the
    ''' rows through Fnc仕入明細取得.
    ''' </summary>
    Private Sub SubMrsDenp_仕入明細(ByVal intGyo As Integer)
        Dim row As DataRow
        Dim frm仕入 As mFrmSK_仕入明細

        row = mdtbData.Rows(intGyo)
        frm仕入 = New mFrmSK_仕入明細
        With frm仕入
            .txt品番.Text = CType(mrsDENP(intGyo, "U1").value, String)
            .txt品番名称.Text = CType(mrsDENP(intGyo, "D1").value, String)
            .txt部門名称.Text = CType(mrsDENP(intGyo, "U2").value, String)

            .txtSKosu.Text = Format(CType(mrsDENP(intGyo, "U7").value, Integer), "#,##0")

            If Fnc仕入明細取得(CType(row("MGYO"), Integer)) Then
                .mdtbData = mdtbData_MEISAI

                .ShowDialog()

            End If
            .Dispose()
        End With

    End Sub


End Class
