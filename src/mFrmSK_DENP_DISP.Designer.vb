Partial Class mFrmSK_DENP_DISP
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mFrmSK_DENP_DISP))
        Me.lblTITLE = New System.Windows.Forms.Label()
        Me.pnlHead = New System.Windows.Forms.Panel()
        Me.txtBiko2 = New NnsTextBox.NnsTextBox()
        Me.lblBiko2 = New System.Windows.Forms.Label()
        Me.txtDenp = New NnsTextBox.NnsTextBox()
        Me.lblDenp = New System.Windows.Forms.Label()
        Me.txtDDate = New NnsTextBox.NnsTextBox()
        Me.lblDDate = New System.Windows.Forms.Label()
        Me.txtSDate = New NnsTextBox.NnsTextBox()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.txtCond4 = New NnsTextBox.NnsTextBox()
        Me.lblCond4 = New System.Windows.Forms.Label()
        Me.txtCond3 = New NnsTextBox.NnsTextBox()
        Me.lblCond3 = New System.Windows.Forms.Label()
        Me.txtCond2 = New NnsTextBox.NnsTextBox()
        Me.lblCond2 = New System.Windows.Forms.Label()
        Me.txtBIKO = New NnsTextBox.NnsTextBox()
        Me.lblBiko = New System.Windows.Forms.Label()
        Me.txtKUBN = New NnsTextBox.NnsTextBox()
        Me.lblKubn = New System.Windows.Forms.Label()
        Me.lblTanto_Nm = New System.Windows.Forms.Label()
        Me.txtTANTO = New NnsTextBox.NnsTextBox()
        Me.lblTanto = New System.Windows.Forms.Label()
        Me.lblCond1_Nm = New System.Windows.Forms.Label()
        Me.txtCond1 = New NnsTextBox.NnsTextBox()
        Me.lblCond1 = New System.Windows.Forms.Label()
        Me.lblTenpo_Nm = New System.Windows.Forms.Label()
        Me.txtTenpo = New NnsTextBox.NnsTextBox()
        Me.lblTenpo = New System.Windows.Forms.Label()
        Me.CntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.mrsDENP = New GrapeCity.Win.ElTabelle.MultiRowSheet()
        Me.txtCond7 = New NnsTextBox.NnsTextBox()
        Me.lblCond7 = New System.Windows.Forms.Label()
        Me.txtCond6 = New NnsTextBox.NnsTextBox()
        Me.lblCond6 = New System.Windows.Forms.Label()
        Me.txtCond5 = New NnsTextBox.NnsTextBox()
        Me.lblCond5 = New System.Windows.Forms.Label()
        Me.pnlHead.SuspendLayout()
        CType(Me.mrsDENP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Blue
        Me.lblTITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.FloralWhite
        Me.lblTITLE.Location = New System.Drawing.Point(8, 4)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(780, 28)
        Me.lblTITLE.TabIndex = 78
        Me.lblTITLE.Text = "伝票表示"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHead
        '
        Me.pnlHead.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHead.Controls.Add(Me.txtBiko2)
        Me.pnlHead.Controls.Add(Me.lblBiko2)
        Me.pnlHead.Controls.Add(Me.txtDenp)
        Me.pnlHead.Controls.Add(Me.lblDenp)
        Me.pnlHead.Controls.Add(Me.txtDDate)
        Me.pnlHead.Controls.Add(Me.lblDDate)
        Me.pnlHead.Controls.Add(Me.txtSDate)
        Me.pnlHead.Controls.Add(Me.lblSDate)
        Me.pnlHead.Controls.Add(Me.txtCond4)
        Me.pnlHead.Controls.Add(Me.lblCond4)
        Me.pnlHead.Controls.Add(Me.txtCond3)
        Me.pnlHead.Controls.Add(Me.lblCond3)
        Me.pnlHead.Controls.Add(Me.txtCond2)
        Me.pnlHead.Controls.Add(Me.lblCond2)
        Me.pnlHead.Controls.Add(Me.txtBIKO)
        Me.pnlHead.Controls.Add(Me.lblBiko)
        Me.pnlHead.Controls.Add(Me.txtKUBN)
        Me.pnlHead.Controls.Add(Me.lblKubn)
        Me.pnlHead.Controls.Add(Me.lblTanto_Nm)
        Me.pnlHead.Controls.Add(Me.txtTANTO)
        Me.pnlHead.Controls.Add(Me.lblTanto)
        Me.pnlHead.Controls.Add(Me.lblCond1_Nm)
        Me.pnlHead.Controls.Add(Me.txtCond1)
        Me.pnlHead.Controls.Add(Me.lblCond1)
        Me.pnlHead.Controls.Add(Me.lblTenpo_Nm)
        Me.pnlHead.Controls.Add(Me.txtTenpo)
        Me.pnlHead.Controls.Add(Me.lblTenpo)
        Me.pnlHead.Location = New System.Drawing.Point(4, 38)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(788, 130)
        Me.pnlHead.TabIndex = 94
        '
        'txtBiko2
        '
        Me.txtBiko2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtBiko2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBiko2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBiko2.Location = New System.Drawing.Point(444, 100)
        Me.txtBiko2.MaxLength = 13
        Me.txtBiko2.Name = "txtBiko2"
        Me.txtBiko2.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtBiko2.NnsDecimal = 0
        Me.txtBiko2.NnsDefault = ""
        Me.txtBiko2.NnsErrValue = False
        Me.txtBiko2.NnsExitCheck = True
        Me.txtBiko2.NnsFormat = ""
        Me.txtBiko2.NnsMaxByte = CType(5, Short)
        Me.txtBiko2.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtBiko2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBiko2.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.All
        Me.txtBiko2.NnsMsg = "桁数オーバーです"
        Me.txtBiko2.NnsNextFocus = True
        Me.txtBiko2.NnsOnlyChar = ""
        Me.txtBiko2.NnsSelAll = True
        Me.txtBiko2.Nnsﾏｲﾅｽ = False
        Me.txtBiko2.ReadOnly = True
        Me.txtBiko2.Size = New System.Drawing.Size(220, 20)
        Me.txtBiko2.TabIndex = 92
        Me.txtBiko2.Tag = "5"
        '
        'lblBiko2
        '
        Me.lblBiko2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBiko2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBiko2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBiko2.Location = New System.Drawing.Point(356, 100)
        Me.lblBiko2.Name = "lblBiko2"
        Me.lblBiko2.Size = New System.Drawing.Size(88, 20)
        Me.lblBiko2.TabIndex = 93
        Me.lblBiko2.Text = "備考 :"
        Me.lblBiko2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDenp
        '
        Me.txtDenp.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenp.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDenp.Location = New System.Drawing.Point(660, 73)
        Me.txtDenp.MaxLength = 13
        Me.txtDenp.Name = "txtDenp"
        Me.txtDenp.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtDenp.NnsDecimal = 0
        Me.txtDenp.NnsDefault = ""
        Me.txtDenp.NnsErrValue = False
        Me.txtDenp.NnsExitCheck = True
        Me.txtDenp.NnsFormat = ""
        Me.txtDenp.NnsMaxByte = CType(5, Short)
        Me.txtDenp.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtDenp.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDenp.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtDenp.NnsMsg = "桁数オーバーです"
        Me.txtDenp.NnsNextFocus = True
        Me.txtDenp.NnsOnlyChar = ""
        Me.txtDenp.NnsSelAll = True
        Me.txtDenp.Nnsﾏｲﾅｽ = False
        Me.txtDenp.ReadOnly = True
        Me.txtDenp.Size = New System.Drawing.Size(100, 20)
        Me.txtDenp.TabIndex = 88
        Me.txtDenp.Tag = "5"
        Me.txtDenp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDenp
        '
        Me.lblDenp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDenp.Location = New System.Drawing.Point(576, 73)
        Me.lblDenp.Name = "lblDenp"
        Me.lblDenp.Size = New System.Drawing.Size(84, 20)
        Me.lblDenp.TabIndex = 91
        Me.lblDenp.Text = "伝票番号 :"
        Me.lblDenp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDDate
        '
        Me.txtDDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtDDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDDate.Location = New System.Drawing.Point(660, 52)
        Me.txtDDate.Name = "txtDDate"
        Me.txtDDate.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtDDate.NnsDecimal = 0
        Me.txtDDate.NnsDefault = ""
        Me.txtDDate.NnsErrValue = False
        Me.txtDDate.NnsExitCheck = True
        Me.txtDDate.NnsFormat = ""
        Me.txtDDate.NnsMaxByte = CType(32767, Short)
        Me.txtDDate.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtDDate.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDDate.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtDDate.NnsMsg = "桁数オーバーです"
        Me.txtDDate.NnsNextFocus = True
        Me.txtDDate.NnsOnlyChar = ""
        Me.txtDDate.NnsSelAll = True
        Me.txtDDate.Nnsﾏｲﾅｽ = False
        Me.txtDDate.ReadOnly = True
        Me.txtDDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDDate.TabIndex = 87
        Me.txtDDate.Tag = "3"
        Me.txtDDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDDate
        '
        Me.lblDDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDDate.Location = New System.Drawing.Point(576, 52)
        Me.lblDDate.Name = "lblDDate"
        Me.lblDDate.Size = New System.Drawing.Size(84, 20)
        Me.lblDDate.TabIndex = 90
        Me.lblDDate.Text = "伝票日付 :"
        Me.lblDDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSDate
        '
        Me.txtSDate.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDate.Location = New System.Drawing.Point(660, 32)
        Me.txtSDate.MaxLength = 5
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtSDate.NnsDecimal = 0
        Me.txtSDate.NnsDefault = ""
        Me.txtSDate.NnsErrValue = False
        Me.txtSDate.NnsExitCheck = True
        Me.txtSDate.NnsFormat = ""
        Me.txtSDate.NnsMaxByte = CType(5, Short)
        Me.txtSDate.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtSDate.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSDate.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtSDate.NnsMsg = "桁数オーバーです"
        Me.txtSDate.NnsNextFocus = True
        Me.txtSDate.NnsOnlyChar = ""
        Me.txtSDate.NnsSelAll = True
        Me.txtSDate.Nnsﾏｲﾅｽ = False
        Me.txtSDate.ReadOnly = True
        Me.txtSDate.Size = New System.Drawing.Size(100, 20)
        Me.txtSDate.TabIndex = 86
        Me.txtSDate.Tag = "1"
        Me.txtSDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSDate
        '
        Me.lblSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(576, 32)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(84, 20)
        Me.lblSDate.TabIndex = 89
        Me.lblSDate.Text = "処理日付 :"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCond4
        '
        Me.txtCond4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond4.Location = New System.Drawing.Point(444, 73)
        Me.txtCond4.MaxLength = 13
        Me.txtCond4.Name = "txtCond4"
        Me.txtCond4.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond4.NnsDecimal = 0
        Me.txtCond4.NnsDefault = ""
        Me.txtCond4.NnsErrValue = False
        Me.txtCond4.NnsExitCheck = True
        Me.txtCond4.NnsFormat = ""
        Me.txtCond4.NnsMaxByte = CType(5, Short)
        Me.txtCond4.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtCond4.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond4.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond4.NnsMsg = "桁数オーバーです"
        Me.txtCond4.NnsNextFocus = True
        Me.txtCond4.NnsOnlyChar = ""
        Me.txtCond4.NnsSelAll = True
        Me.txtCond4.Nnsﾏｲﾅｽ = False
        Me.txtCond4.ReadOnly = True
        Me.txtCond4.Size = New System.Drawing.Size(100, 20)
        Me.txtCond4.TabIndex = 80
        Me.txtCond4.Tag = "5"
        Me.txtCond4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond4
        '
        Me.lblCond4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCond4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond4.Location = New System.Drawing.Point(356, 73)
        Me.lblCond4.Name = "lblCond4"
        Me.lblCond4.Size = New System.Drawing.Size(88, 20)
        Me.lblCond4.TabIndex = 85
        Me.lblCond4.Text = "その他4 :"
        Me.lblCond4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCond3
        '
        Me.txtCond3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond3.Location = New System.Drawing.Point(444, 52)
        Me.txtCond3.Name = "txtCond3"
        Me.txtCond3.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond3.NnsDecimal = 0
        Me.txtCond3.NnsDefault = ""
        Me.txtCond3.NnsErrValue = False
        Me.txtCond3.NnsExitCheck = True
        Me.txtCond3.NnsFormat = ""
        Me.txtCond3.NnsMaxByte = CType(32767, Short)
        Me.txtCond3.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtCond3.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond3.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond3.NnsMsg = "桁数オーバーです"
        Me.txtCond3.NnsNextFocus = True
        Me.txtCond3.NnsOnlyChar = ""
        Me.txtCond3.NnsSelAll = True
        Me.txtCond3.Nnsﾏｲﾅｽ = False
        Me.txtCond3.ReadOnly = True
        Me.txtCond3.Size = New System.Drawing.Size(100, 20)
        Me.txtCond3.TabIndex = 79
        Me.txtCond3.Tag = "3"
        Me.txtCond3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond3
        '
        Me.lblCond3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCond3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond3.Location = New System.Drawing.Point(356, 52)
        Me.lblCond3.Name = "lblCond3"
        Me.lblCond3.Size = New System.Drawing.Size(88, 20)
        Me.lblCond3.TabIndex = 83
        Me.lblCond3.Text = "その他3 :"
        Me.lblCond3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCond2
        '
        Me.txtCond2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond2.Location = New System.Drawing.Point(444, 31)
        Me.txtCond2.MaxLength = 5
        Me.txtCond2.Name = "txtCond2"
        Me.txtCond2.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond2.NnsDecimal = 0
        Me.txtCond2.NnsDefault = ""
        Me.txtCond2.NnsErrValue = False
        Me.txtCond2.NnsExitCheck = True
        Me.txtCond2.NnsFormat = ""
        Me.txtCond2.NnsMaxByte = CType(5, Short)
        Me.txtCond2.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtCond2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond2.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond2.NnsMsg = "桁数オーバーです"
        Me.txtCond2.NnsNextFocus = True
        Me.txtCond2.NnsOnlyChar = ""
        Me.txtCond2.NnsSelAll = True
        Me.txtCond2.Nnsﾏｲﾅｽ = False
        Me.txtCond2.ReadOnly = True
        Me.txtCond2.Size = New System.Drawing.Size(100, 20)
        Me.txtCond2.TabIndex = 78
        Me.txtCond2.Tag = "1"
        Me.txtCond2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond2
        '
        Me.lblCond2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCond2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond2.Location = New System.Drawing.Point(356, 31)
        Me.lblCond2.Name = "lblCond2"
        Me.lblCond2.Size = New System.Drawing.Size(88, 20)
        Me.lblCond2.TabIndex = 81
        Me.lblCond2.Text = "その他2 :"
        Me.lblCond2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBIKO
        '
        Me.txtBIKO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtBIKO.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBIKO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBIKO.Location = New System.Drawing.Point(96, 100)
        Me.txtBIKO.MaxLength = 13
        Me.txtBIKO.Name = "txtBIKO"
        Me.txtBIKO.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtBIKO.NnsDecimal = 0
        Me.txtBIKO.NnsDefault = ""
        Me.txtBIKO.NnsErrValue = False
        Me.txtBIKO.NnsExitCheck = True
        Me.txtBIKO.NnsFormat = ""
        Me.txtBIKO.NnsMaxByte = CType(5, Short)
        Me.txtBIKO.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtBIKO.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBIKO.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.All
        Me.txtBIKO.NnsMsg = "桁数オーバーです"
        Me.txtBIKO.NnsNextFocus = True
        Me.txtBIKO.NnsOnlyChar = ""
        Me.txtBIKO.NnsSelAll = True
        Me.txtBIKO.Nnsﾏｲﾅｽ = False
        Me.txtBIKO.ReadOnly = True
        Me.txtBIKO.Size = New System.Drawing.Size(256, 20)
        Me.txtBIKO.TabIndex = 76
        Me.txtBIKO.Tag = "5"
        '
        'lblBiko
        '
        Me.lblBiko.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBiko.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBiko.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBiko.Location = New System.Drawing.Point(12, 100)
        Me.lblBiko.Name = "lblBiko"
        Me.lblBiko.Size = New System.Drawing.Size(84, 20)
        Me.lblBiko.TabIndex = 77
        Me.lblBiko.Text = "備考 :"
        Me.lblBiko.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKUBN
        '
        Me.txtKUBN.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtKUBN.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKUBN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtKUBN.Location = New System.Drawing.Point(96, 7)
        Me.txtKUBN.MaxLength = 5
        Me.txtKUBN.Name = "txtKUBN"
        Me.txtKUBN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtKUBN.NnsDecimal = 0
        Me.txtKUBN.NnsDefault = ""
        Me.txtKUBN.NnsErrValue = False
        Me.txtKUBN.NnsExitCheck = True
        Me.txtKUBN.NnsFormat = ""
        Me.txtKUBN.NnsMaxByte = 50999999
        Me.txtKUBN.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtKUBN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKUBN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.All
        Me.txtKUBN.NnsMsg = "桁数オーバーです"
        Me.txtKUBN.NnsNextFocus = True
        Me.txtKUBN.NnsOnlyChar = ""
        Me.txtKUBN.NnsSelAll = True
        Me.txtKUBN.Nnsﾏｲﾅｽ = False
        Me.txtKUBN.ReadOnly = True
        Me.txtKUBN.Size = New System.Drawing.Size(100, 20)
        Me.txtKUBN.TabIndex = 71
        Me.txtKUBN.Tag = "1"
        '
        'lblKubn
        '
        Me.lblKubn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKubn.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKubn.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblKubn.Location = New System.Drawing.Point(12, 7)
        Me.lblKubn.Name = "lblKubn"
        Me.lblKubn.Size = New System.Drawing.Size(84, 20)
        Me.lblKubn.TabIndex = 70
        Me.lblKubn.Text = "伝票区分"
        Me.lblKubn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTanto_Nm
        '
        Me.lblTanto_Nm.AutoEllipsis = True
        Me.lblTanto_Nm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTanto_Nm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTanto_Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTanto_Nm.Location = New System.Drawing.Point(196, 73)
        Me.lblTanto_Nm.Name = "lblTanto_Nm"
        Me.lblTanto_Nm.Size = New System.Drawing.Size(156, 20)
        Me.lblTanto_Nm.TabIndex = 67
        Me.lblTanto_Nm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTANTO
        '
        Me.txtTANTO.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTANTO.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTANTO.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTANTO.Location = New System.Drawing.Point(96, 73)
        Me.txtTANTO.MaxLength = 13
        Me.txtTANTO.Name = "txtTANTO"
        Me.txtTANTO.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtTANTO.NnsDecimal = 0
        Me.txtTANTO.NnsDefault = ""
        Me.txtTANTO.NnsErrValue = False
        Me.txtTANTO.NnsExitCheck = True
        Me.txtTANTO.NnsFormat = ""
        Me.txtTANTO.NnsMaxByte = CType(5, Short)
        Me.txtTANTO.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtTANTO.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTANTO.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtTANTO.NnsMsg = "桁数オーバーです"
        Me.txtTANTO.NnsNextFocus = True
        Me.txtTANTO.NnsOnlyChar = ""
        Me.txtTANTO.NnsSelAll = True
        Me.txtTANTO.Nnsﾏｲﾅｽ = False
        Me.txtTANTO.ReadOnly = True
        Me.txtTANTO.Size = New System.Drawing.Size(100, 20)
        Me.txtTANTO.TabIndex = 12
        Me.txtTANTO.Tag = "5"
        Me.txtTANTO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTanto
        '
        Me.lblTanto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTanto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTanto.Location = New System.Drawing.Point(12, 73)
        Me.lblTanto.Name = "lblTanto"
        Me.lblTanto.Size = New System.Drawing.Size(84, 20)
        Me.lblTanto.TabIndex = 65
        Me.lblTanto.Text = "担当者*:"
        Me.lblTanto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCond1_Nm
        '
        Me.lblCond1_Nm.AutoEllipsis = True
        Me.lblCond1_Nm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCond1_Nm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCond1_Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond1_Nm.Location = New System.Drawing.Point(196, 52)
        Me.lblCond1_Nm.Name = "lblCond1_Nm"
        Me.lblCond1_Nm.Size = New System.Drawing.Size(156, 20)
        Me.lblCond1_Nm.TabIndex = 59
        Me.lblCond1_Nm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCond1
        '
        Me.txtCond1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond1.Location = New System.Drawing.Point(96, 52)
        Me.txtCond1.Name = "txtCond1"
        Me.txtCond1.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond1.NnsDecimal = 0
        Me.txtCond1.NnsDefault = ""
        Me.txtCond1.NnsErrValue = False
        Me.txtCond1.NnsExitCheck = True
        Me.txtCond1.NnsFormat = ""
        Me.txtCond1.NnsMaxByte = CType(32767, Short)
        Me.txtCond1.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtCond1.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond1.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond1.NnsMsg = "桁数オーバーです"
        Me.txtCond1.NnsNextFocus = True
        Me.txtCond1.NnsOnlyChar = ""
        Me.txtCond1.NnsSelAll = True
        Me.txtCond1.Nnsﾏｲﾅｽ = False
        Me.txtCond1.ReadOnly = True
        Me.txtCond1.Size = New System.Drawing.Size(100, 20)
        Me.txtCond1.TabIndex = 10
        Me.txtCond1.Tag = "3"
        Me.txtCond1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond1
        '
        Me.lblCond1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCond1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond1.Location = New System.Drawing.Point(12, 52)
        Me.lblCond1.Name = "lblCond1"
        Me.lblCond1.Size = New System.Drawing.Size(84, 20)
        Me.lblCond1.TabIndex = 57
        Me.lblCond1.Text = "その他*:"
        Me.lblCond1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTenpo_Nm
        '
        Me.lblTenpo_Nm.AutoEllipsis = True
        Me.lblTenpo_Nm.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenpo_Nm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpo_Nm.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpo_Nm.Location = New System.Drawing.Point(196, 31)
        Me.lblTenpo_Nm.Name = "lblTenpo_Nm"
        Me.lblTenpo_Nm.Size = New System.Drawing.Size(156, 20)
        Me.lblTenpo_Nm.TabIndex = 55
        Me.lblTenpo_Nm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTenpo
        '
        Me.txtTenpo.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenpo.Location = New System.Drawing.Point(96, 31)
        Me.txtTenpo.MaxLength = 5
        Me.txtTenpo.Name = "txtTenpo"
        Me.txtTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtTenpo.NnsDecimal = 0
        Me.txtTenpo.NnsDefault = ""
        Me.txtTenpo.NnsErrValue = False
        Me.txtTenpo.NnsExitCheck = True
        Me.txtTenpo.NnsFormat = ""
        Me.txtTenpo.NnsMaxByte = CType(5, Short)
        Me.txtTenpo.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtTenpo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtTenpo.NnsMsg = "桁数オーバーです"
        Me.txtTenpo.NnsNextFocus = True
        Me.txtTenpo.NnsOnlyChar = ""
        Me.txtTenpo.NnsSelAll = True
        Me.txtTenpo.Nnsﾏｲﾅｽ = False
        Me.txtTenpo.ReadOnly = True
        Me.txtTenpo.Size = New System.Drawing.Size(100, 20)
        Me.txtTenpo.TabIndex = 8
        Me.txtTenpo.Tag = "1"
        Me.txtTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpo
        '
        Me.lblTenpo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpo.Location = New System.Drawing.Point(12, 31)
        Me.lblTenpo.Name = "lblTenpo"
        Me.lblTenpo.Size = New System.Drawing.Size(84, 20)
        Me.lblTenpo.TabIndex = 53
        Me.lblTenpo.Text = "店舗*:"
        Me.lblTenpo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(4, 604)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(788, 92)
        Me.CntFP.TabIndex = 95
        '
        'mrsDENP
        '
        Me.mrsDENP.ActiveBorder = New GrapeCity.Win.ElTabelle.BorderLine(System.Drawing.Color.Black, CType(12, GrapeCity.Win.ElTabelle.BorderLineStyle))
        Me.mrsDENP.AlternateMRowColor = True
        Me.mrsDENP.Data = CType(resources.GetObject("mrsDENP.Data"), GrapeCity.Win.ElTabelle.TemplateData)
        Me.mrsDENP.Location = New System.Drawing.Point(4, 180)
        Me.mrsDENP.MaxMRows = 0
        Me.mrsDENP.Name = "mrsDENP"
        Me.mrsDENP.RowFooters.MaxMFooters = 0
        Me.mrsDENP.RowHeaders.AllowResize = GrapeCity.Win.ElTabelle.DirectionMode.Hidden
        Me.mrsDENP.RowHeaders.MaxMHeaders = 0
        Me.mrsDENP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mrsDENP.SelectionType = GrapeCity.Win.ElTabelle.SelectionType.CellRange
        Me.mrsDENP.Size = New System.Drawing.Size(788, 388)
        Me.mrsDENP.TabIndex = 0
        Me.mrsDENP.Text = "MultiRowSheet1"
        Me.mrsDENP.VScrollUnit = GrapeCity.Win.ElTabelle.VScrollUnit.Row
        '
        'txtCond7
        '
        Me.txtCond7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond7.Location = New System.Drawing.Point(606, 580)
        Me.txtCond7.MaxLength = 5
        Me.txtCond7.Name = "txtCond7"
        Me.txtCond7.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond7.NnsDecimal = 0
        Me.txtCond7.NnsDefault = ""
        Me.txtCond7.NnsErrValue = False
        Me.txtCond7.NnsExitCheck = True
        Me.txtCond7.NnsFormat = ""
        Me.txtCond7.NnsMaxByte = CType(5, Short)
        Me.txtCond7.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtCond7.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond7.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond7.NnsMsg = "桁数オーバーです"
        Me.txtCond7.NnsNextFocus = True
        Me.txtCond7.NnsOnlyChar = ""
        Me.txtCond7.NnsSelAll = True
        Me.txtCond7.Nnsﾏｲﾅｽ = False
        Me.txtCond7.ReadOnly = True
        Me.txtCond7.Size = New System.Drawing.Size(90, 20)
        Me.txtCond7.TabIndex = 96
        Me.txtCond7.Tag = "1"
        Me.txtCond7.Text = "0"
        Me.txtCond7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond7
        '
        Me.lblCond7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond7.Location = New System.Drawing.Point(520, 583)
        Me.lblCond7.Name = "lblCond7"
        Me.lblCond7.Size = New System.Drawing.Size(88, 17)
        Me.lblCond7.TabIndex = 97
        Me.lblCond7.Text = "その他7 :"
        Me.lblCond7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCond6
        '
        Me.txtCond6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond6.Location = New System.Drawing.Point(426, 580)
        Me.txtCond6.MaxLength = 5
        Me.txtCond6.Name = "txtCond6"
        Me.txtCond6.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond6.NnsDecimal = 0
        Me.txtCond6.NnsDefault = ""
        Me.txtCond6.NnsErrValue = False
        Me.txtCond6.NnsExitCheck = True
        Me.txtCond6.NnsFormat = ""
        Me.txtCond6.NnsMaxByte = CType(5, Short)
        Me.txtCond6.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtCond6.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond6.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond6.NnsMsg = "桁数オーバーです"
        Me.txtCond6.NnsNextFocus = True
        Me.txtCond6.NnsOnlyChar = ""
        Me.txtCond6.NnsSelAll = True
        Me.txtCond6.Nnsﾏｲﾅｽ = False
        Me.txtCond6.ReadOnly = True
        Me.txtCond6.Size = New System.Drawing.Size(90, 20)
        Me.txtCond6.TabIndex = 98
        Me.txtCond6.Tag = "1"
        Me.txtCond6.Text = "0"
        Me.txtCond6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond6
        '
        Me.lblCond6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond6.Location = New System.Drawing.Point(340, 583)
        Me.lblCond6.Name = "lblCond6"
        Me.lblCond6.Size = New System.Drawing.Size(88, 17)
        Me.lblCond6.TabIndex = 99
        Me.lblCond6.Text = "その他6 :"
        Me.lblCond6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCond5
        '
        Me.txtCond5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtCond5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCond5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCond5.Location = New System.Drawing.Point(246, 580)
        Me.txtCond5.MaxLength = 5
        Me.txtCond5.Name = "txtCond5"
        Me.txtCond5.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.DEFAULT
        Me.txtCond5.NnsDecimal = 0
        Me.txtCond5.NnsDefault = ""
        Me.txtCond5.NnsErrValue = False
        Me.txtCond5.NnsExitCheck = True
        Me.txtCond5.NnsFormat = ""
        Me.txtCond5.NnsMaxByte = CType(5, Short)
        Me.txtCond5.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtCond5.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCond5.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.SuuJi
        Me.txtCond5.NnsMsg = "桁数オーバーです"
        Me.txtCond5.NnsNextFocus = True
        Me.txtCond5.NnsOnlyChar = ""
        Me.txtCond5.NnsSelAll = True
        Me.txtCond5.Nnsﾏｲﾅｽ = False
        Me.txtCond5.ReadOnly = True
        Me.txtCond5.Size = New System.Drawing.Size(90, 20)
        Me.txtCond5.TabIndex = 100
        Me.txtCond5.Tag = "1"
        Me.txtCond5.Text = "0"
        Me.txtCond5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCond5
        '
        Me.lblCond5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCond5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCond5.Location = New System.Drawing.Point(164, 580)
        Me.lblCond5.Name = "lblCond5"
        Me.lblCond5.Size = New System.Drawing.Size(84, 20)
        Me.lblCond5.TabIndex = 101
        Me.lblCond5.Text = "その他5 :"
        Me.lblCond5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mFrmSK_DENP_DISP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCond5)
        Me.Controls.Add(Me.lblCond5)
        Me.Controls.Add(Me.txtCond6)
        Me.Controls.Add(Me.lblCond6)
        Me.Controls.Add(Me.txtCond7)
        Me.Controls.Add(Me.lblCond7)
        Me.Controls.Add(Me.mrsDENP)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.pnlHead)
        Me.Controls.Add(Me.lblTITLE)
        Me.KeyPreview = True
        Me.Name = "mFrmSK_DENP_DISP"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "伝票表示処理"
        Me.pnlHead.ResumeLayout(False)
        Me.pnlHead.PerformLayout()
        CType(Me.mrsDENP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
