' Runs the form's startup and shutdown. On load it opens the shared database connection, or reuses
' one already held by the form, and hands that connection and the common object to every global
' helper. It then copies the XML initial settings into globals, reads three system name values,
' and calls mfrm_Load_Sub to wire the control arrays and style the form and grid. On close it
' writes three settings back to the XML object and ends the common session. It closes the
' connection only when mblnDBOpen shows this form opened it.
Imports GrapeCity.Win.ElTabelle

Partial Public Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

#Region " Controlイベント "

    Private Sub mfrm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Writes the operator back as a five-digit zero-padded string, e.g. 42 becomes "00042";
        ' the level is written as a single unpadded number.
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        ' The connection is closed only if this form opened it in mfrm_Load; a connection passed
        ' in from outside stays open for its owner.
        gobjCommDB.psb共通終了()
        If mblnDBOpen Then
            gobjCommDB.mcnnMate.Close()
        End If

    End Sub

    Private Sub mfrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'アプリケーションの初期処理
        '共通をフォームごとにNewしておる
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH
        ' A closed connection means the form runs standalone and must start the common session and
        ' open the database itself. An already open mcnnMate is pushed into gobjCommDB instead,
        ' and mblnDBOpen stays False so FormClosed leaves it open.
        If mcnnMate.State = ConnectionState.Closed Then
            '画面のデータベース接続有時

            'プログラム開始
            If gobjCommDB.pfc共通開始(Nothing) = False Then

                MsgBox("プログラム開始できませんでした。強制終了いたします。")
                ' The flag is set and the form closed before Exit Sub, so none of the helper
                ' wiring or settings loading runs after a failed start.
                mbln強制終了 = True
                Me.Close()
                Exit Sub
            End If

            'データベースオープン
            If gobjCommDB.pfcDBOpen = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                mbln強制終了 = True
                Me.Close()
                Exit Sub
            End If
            ' The form keeps the connection gobjCommDB opened, so both branches end with the form
            ' and gobjCommDB sharing one connection.
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else

            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If


        ' Must follow the branch above, because gobjCommDB.mcnnMate is only set there; every
        ' helper then queries through the same connection.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjSName.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gobjHINBAN.mcnnMate = gobjCommDB.mcnnMate
        gobjKIKAK.mcnnMate = gobjCommDB.mcnnMate
        gobjLBCNT.mcnnMate = gobjCommDB.mcnnMate
        gobjMs_Get.mcnnMate = gobjCommDB.mcnnMate


        gobjTenpo.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjKmf.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjSName.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB
        gobjHINBAN.mobjcommDB = gobjCommDB
        gobjKIKAK.mobjcommDB = gobjCommDB
        gobjLBCNT.mobjcommDB = gobjCommDB
        ' gobjMs_Get receives the common object through mobjCmn rather than mobjcommDB.
        gobjMs_Get.mobjCmn = gobjCommDB

        ' Start date and time come from the database once the connection is open.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' Settings are copied once at load; later code reads these globals, and only three of them
        ' are written back on close.
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG

        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示

        ' The three lookups reuse slot 0 of mudtSNAME with company, main 999 and sub 40, 49 or 50.
        ' When fncその他名_get returns False, the value set to 0 just before the lookup stays 0.
        gintSyohnTenpoLock = 0
        With gobjSName
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 40
            If .fncその他名_get = True Then
                ' mdecVALUE1 is a decimal that is converted to the integer global on assignment.
                gintSyohnTenpoLock = .mudtSNAME(0).mdecVALUE1
            End If
        End With
        With gobjSName
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 49
            gintColorNameType = 0
            If .fncその他名_get = True Then
                gintColorNameType = .mudtSNAME(0).mdecVALUE1
            End If
        End With
        With gobjSName
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 50
            gintSizeNameType = 0
            If .fncその他名_get = True Then
                gintSizeNameType = .mudtSNAME(0).mdecVALUE1
            End If
        End With


        Call mfrm_Load_Sub()

    End Sub

#End Region

#Region " Private処理"

    '20050421-1
    Private Sub mfrm_Load_Sub()

        ' Indexes 1 to 15 pair each label with the text box at the same index in mudttxtArray, so
        ' code using one index reaches both controls.
        mudtlblArray(1) = lblKubn
        mudtlblArray(2) = lblTenpo
        mudtlblArray(3) = lblCond1
        mudtlblArray(4) = lblTanto
        mudtlblArray(5) = lblBiko
        mudtlblArray(6) = lblCond2
        mudtlblArray(7) = lblCond3
        mudtlblArray(8) = lblCond4
        mudtlblArray(9) = lblBiko2
        mudtlblArray(10) = lblSDate
        mudtlblArray(11) = lblDDate
        mudtlblArray(12) = lblDenp
        mudtlblArray(13) = lblCond5
        mudtlblArray(14) = lblCond6
        mudtlblArray(15) = lblCond7
        mudttxtArray(1) = txtKUBN
        mudttxtArray(2) = txtTenpo
        mudttxtArray(3) = txtCond1
        mudttxtArray(4) = txtTANTO
        mudttxtArray(5) = txtBIKO
        mudttxtArray(6) = txtCond2
        mudttxtArray(7) = txtCond3
        mudttxtArray(8) = txtCond4
        mudttxtArray(9) = txtBiko2
        mudttxtArray(10) = txtSDate
        mudttxtArray(11) = txtDDate
        mudttxtArray(12) = txtDenp
        mudttxtArray(13) = txtCond5
        mudttxtArray(14) = txtCond6
        mudttxtArray(15) = txtCond7

        With Me
            ' KeyPreview lets the form see key presses before the focused control does.
            .KeyPreview = True
            .StartPosition = FormStartPosition.CenterScreen
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = FormBorderStyle.Fixed3D
        End With


        ' Column resizing is turned off, and only a vertical scroll bar is shown on the slip grid.
        With mrsDENP
            .ColumnHeaders.AllowResize = DirectionMode.None
            .ScrollBars = ScrollBars.Vertical

            ' With AlternateMRowColor on, each grid row cycles through this pattern, alternating
            ' white and light cyan.
            Dim ColorI(1) As Color
            ColorI(0) = Color.White
            ColorI(1) = Color.FromArgb(192, 255, 255)
            '色指定
            .AlternateMRowColor = True
            '色指定
            .MRowColorPattern = ColorI
        End With

    End Sub

#End Region

End Class
