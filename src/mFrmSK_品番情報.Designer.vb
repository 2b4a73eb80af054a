<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmSK_品番情報
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn01 = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt品番 = New System.Windows.Forms.TextBox
        Me.txt品番名称 = New System.Windows.Forms.TextBox
        Me.txt部門名称 = New System.Windows.Forms.TextBox
        Me.lbl季節 = New System.Windows.Forms.Label
        Me.lbl委託 = New System.Windows.Forms.Label
        Me.lbl企画１ = New System.Windows.Forms.Label
        Me.lbl企画２ = New System.Windows.Forms.Label
        Me.lbl企画３ = New System.Windows.Forms.Label
        Me.lbl企画４ = New System.Windows.Forms.Label
        Me.lbl企画５ = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbl企画６ = New System.Windows.Forms.Label
        Me.lblKISETU = New System.Windows.Forms.Label
        Me.lblITAK = New System.Windows.Forms.Label
        Me.lblKIKAK1 = New System.Windows.Forms.Label
        Me.lblKIKAK2 = New System.Windows.Forms.Label
        Me.lblKIKAK3 = New System.Windows.Forms.Label
        Me.lblKIKAK4 = New System.Windows.Forms.Label
        Me.lblKIKAK5 = New System.Windows.Forms.Label
        Me.lblKIKAK6 = New System.Windows.Forms.Label
        Me.lblHINBAN = New System.Windows.Forms.Label
        Me.lblTAG = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.LightCoral
        Me.btn01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.Black
        Me.btn01.Location = New System.Drawing.Point(6, 292)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(94, 28)
        Me.btn01.TabIndex = 7
        Me.btn01.Tag = "1"
        Me.btn01.Text = "F1 戻る"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Red
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(296, 26)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Text = "品番情報"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-2, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "品番／名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(148, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "アイテム"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt品番
        '
        Me.txt品番.BackColor = System.Drawing.Color.White
        Me.txt品番.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt品番.Location = New System.Drawing.Point(-2, 46)
        Me.txt品番.Name = "txt品番"
        Me.txt品番.ReadOnly = True
        Me.txt品番.Size = New System.Drawing.Size(150, 19)
        Me.txt品番.TabIndex = 11
        '
        'txt品番名称
        '
        Me.txt品番名称.BackColor = System.Drawing.Color.White
        Me.txt品番名称.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt品番名称.Location = New System.Drawing.Point(-2, 62)
        Me.txt品番名称.Name = "txt品番名称"
        Me.txt品番名称.ReadOnly = True
        Me.txt品番名称.Size = New System.Drawing.Size(150, 19)
        Me.txt品番名称.TabIndex = 12
        '
        'txt部門名称
        '
        Me.txt部門名称.BackColor = System.Drawing.Color.White
        Me.txt部門名称.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt部門名称.Location = New System.Drawing.Point(148, 46)
        Me.txt部門名称.Name = "txt部門名称"
        Me.txt部門名称.ReadOnly = True
        Me.txt部門名称.Size = New System.Drawing.Size(150, 19)
        Me.txt部門名称.TabIndex = 13
        '
        'lbl季節
        '
        Me.lbl季節.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl季節.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl季節.ForeColor = System.Drawing.Color.White
        Me.lbl季節.Location = New System.Drawing.Point(0, 84)
        Me.lbl季節.Name = "lbl季節"
        Me.lbl季節.Size = New System.Drawing.Size(148, 18)
        Me.lbl季節.TabIndex = 14
        Me.lbl季節.Text = "季節 : "
        Me.lbl季節.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl委託
        '
        Me.lbl委託.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl委託.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl委託.ForeColor = System.Drawing.Color.White
        Me.lbl委託.Location = New System.Drawing.Point(0, 104)
        Me.lbl委託.Name = "lbl委託"
        Me.lbl委託.Size = New System.Drawing.Size(148, 18)
        Me.lbl委託.TabIndex = 15
        Me.lbl委託.Text = "買取委託 : "
        Me.lbl委託.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画１
        '
        Me.lbl企画１.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画１.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画１.ForeColor = System.Drawing.Color.White
        Me.lbl企画１.Location = New System.Drawing.Point(0, 124)
        Me.lbl企画１.Name = "lbl企画１"
        Me.lbl企画１.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画１.TabIndex = 16
        Me.lbl企画１.Text = "企画１ : "
        Me.lbl企画１.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画２
        '
        Me.lbl企画２.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画２.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画２.ForeColor = System.Drawing.Color.White
        Me.lbl企画２.Location = New System.Drawing.Point(0, 144)
        Me.lbl企画２.Name = "lbl企画２"
        Me.lbl企画２.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画２.TabIndex = 17
        Me.lbl企画２.Text = "企画２ : "
        Me.lbl企画２.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画３
        '
        Me.lbl企画３.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画３.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画３.ForeColor = System.Drawing.Color.White
        Me.lbl企画３.Location = New System.Drawing.Point(0, 164)
        Me.lbl企画３.Name = "lbl企画３"
        Me.lbl企画３.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画３.TabIndex = 18
        Me.lbl企画３.Text = "企画３ : "
        Me.lbl企画３.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画４
        '
        Me.lbl企画４.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画４.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画４.ForeColor = System.Drawing.Color.White
        Me.lbl企画４.Location = New System.Drawing.Point(0, 184)
        Me.lbl企画４.Name = "lbl企画４"
        Me.lbl企画４.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画４.TabIndex = 19
        Me.lbl企画４.Text = "企画４ : "
        Me.lbl企画４.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画５
        '
        Me.lbl企画５.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画５.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画５.ForeColor = System.Drawing.Color.White
        Me.lbl企画５.Location = New System.Drawing.Point(0, 204)
        Me.lbl企画５.Name = "lbl企画５"
        Me.lbl企画５.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画５.TabIndex = 20
        Me.lbl企画５.Text = "企画５ : "
        Me.lbl企画５.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(0, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 18)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "タグ種別 : "
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(0, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 18)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "品番区分 : "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl企画６
        '
        Me.lbl企画６.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl企画６.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl企画６.ForeColor = System.Drawing.Color.White
        Me.lbl企画６.Location = New System.Drawing.Point(0, 224)
        Me.lbl企画６.Name = "lbl企画６"
        Me.lbl企画６.Size = New System.Drawing.Size(148, 18)
        Me.lbl企画６.TabIndex = 21
        Me.lbl企画６.Text = "企画６ : "
        Me.lbl企画６.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKISETU
        '
        Me.lblKISETU.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKISETU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKISETU.ForeColor = System.Drawing.Color.Black
        Me.lblKISETU.Location = New System.Drawing.Point(150, 84)
        Me.lblKISETU.Name = "lblKISETU"
        Me.lblKISETU.Size = New System.Drawing.Size(148, 18)
        Me.lblKISETU.TabIndex = 24
        Me.lblKISETU.Text = "季節 : "
        Me.lblKISETU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblITAK
        '
        Me.lblITAK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblITAK.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblITAK.ForeColor = System.Drawing.Color.Black
        Me.lblITAK.Location = New System.Drawing.Point(150, 104)
        Me.lblITAK.Name = "lblITAK"
        Me.lblITAK.Size = New System.Drawing.Size(148, 18)
        Me.lblITAK.TabIndex = 25
        Me.lblITAK.Text = "季節 : "
        Me.lblITAK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK1
        '
        Me.lblKIKAK1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK1.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK1.Location = New System.Drawing.Point(150, 124)
        Me.lblKIKAK1.Name = "lblKIKAK1"
        Me.lblKIKAK1.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK1.TabIndex = 26
        Me.lblKIKAK1.Text = "季節 : "
        Me.lblKIKAK1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK2
        '
        Me.lblKIKAK2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK2.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK2.Location = New System.Drawing.Point(150, 144)
        Me.lblKIKAK2.Name = "lblKIKAK2"
        Me.lblKIKAK2.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK2.TabIndex = 27
        Me.lblKIKAK2.Text = "季節 : "
        Me.lblKIKAK2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK3
        '
        Me.lblKIKAK3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK3.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK3.Location = New System.Drawing.Point(150, 164)
        Me.lblKIKAK3.Name = "lblKIKAK3"
        Me.lblKIKAK3.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK3.TabIndex = 28
        Me.lblKIKAK3.Text = "季節 : "
        Me.lblKIKAK3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK4
        '
        Me.lblKIKAK4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK4.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK4.Location = New System.Drawing.Point(150, 184)
        Me.lblKIKAK4.Name = "lblKIKAK4"
        Me.lblKIKAK4.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK4.TabIndex = 29
        Me.lblKIKAK4.Text = "季節 : "
        Me.lblKIKAK4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK5
        '
        Me.lblKIKAK5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK5.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK5.Location = New System.Drawing.Point(150, 204)
        Me.lblKIKAK5.Name = "lblKIKAK5"
        Me.lblKIKAK5.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK5.TabIndex = 30
        Me.lblKIKAK5.Text = "季節 : "
        Me.lblKIKAK5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAK6
        '
        Me.lblKIKAK6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblKIKAK6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAK6.ForeColor = System.Drawing.Color.Black
        Me.lblKIKAK6.Location = New System.Drawing.Point(150, 224)
        Me.lblKIKAK6.Name = "lblKIKAK6"
        Me.lblKIKAK6.Size = New System.Drawing.Size(148, 18)
        Me.lblKIKAK6.TabIndex = 31
        Me.lblKIKAK6.Text = "季節 : "
        Me.lblKIKAK6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHINBAN
        '
        Me.lblHINBAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblHINBAN.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINBAN.ForeColor = System.Drawing.Color.Black
        Me.lblHINBAN.Location = New System.Drawing.Point(150, 244)
        Me.lblHINBAN.Name = "lblHINBAN"
        Me.lblHINBAN.Size = New System.Drawing.Size(148, 18)
        Me.lblHINBAN.TabIndex = 32
        Me.lblHINBAN.Text = "季節 : "
        Me.lblHINBAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTAG
        '
        Me.lblTAG.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTAG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTAG.ForeColor = System.Drawing.Color.Black
        Me.lblTAG.Location = New System.Drawing.Point(150, 264)
        Me.lblTAG.Name = "lblTAG"
        Me.lblTAG.Size = New System.Drawing.Size(148, 18)
        Me.lblTAG.TabIndex = 33
        Me.lblTAG.Text = "季節 : "
        Me.lblTAG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mFrmSK_品番情報
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTAG)
        Me.Controls.Add(Me.lblHINBAN)
        Me.Controls.Add(Me.lblKIKAK6)
        Me.Controls.Add(Me.lblKIKAK5)
        Me.Controls.Add(Me.lblKIKAK4)
        Me.Controls.Add(Me.lblKIKAK3)
        Me.Controls.Add(Me.lblKIKAK2)
        Me.Controls.Add(Me.lblKIKAK1)
        Me.Controls.Add(Me.lblITAK)
        Me.Controls.Add(Me.lblKISETU)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lbl企画６)
        Me.Controls.Add(Me.lbl企画５)
        Me.Controls.Add(Me.lbl企画４)
        Me.Controls.Add(Me.lbl企画３)
        Me.Controls.Add(Me.lbl企画２)
        Me.Controls.Add(Me.lbl企画１)
        Me.Controls.Add(Me.lbl委託)
        Me.Controls.Add(Me.lbl季節)
        Me.Controls.Add(Me.txt部門名称)
        Me.Controls.Add(Me.txt品番名称)
        Me.Controls.Add(Me.txt品番)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.btn01)
        Me.KeyPreview = True
        Me.Name = "mFrmSK_品番情報"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "品番情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txt品番 As System.Windows.Forms.TextBox
    Public WithEvents txt品番名称 As System.Windows.Forms.TextBox
    Public WithEvents txt部門名称 As System.Windows.Forms.TextBox
    Friend WithEvents lbl季節 As System.Windows.Forms.Label
    Friend WithEvents lbl委託 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lbl企画１ As System.Windows.Forms.Label
    Public WithEvents lbl企画２ As System.Windows.Forms.Label
    Public WithEvents lbl企画３ As System.Windows.Forms.Label
    Public WithEvents lbl企画４ As System.Windows.Forms.Label
    Public WithEvents lbl企画５ As System.Windows.Forms.Label
    Public WithEvents lbl企画６ As System.Windows.Forms.Label
    Public WithEvents lblKISETU As System.Windows.Forms.Label
    Public WithEvents lblITAK As System.Windows.Forms.Label
    Public WithEvents lblKIKAK1 As System.Windows.Forms.Label
    Public WithEvents lblKIKAK2 As System.Windows.Forms.Label
    Public WithEvents lblKIKAK3 As System.Windows.Forms.Label
    Public WithEvents lblKIKAK4 As System.Windows.Forms.Label
    Public WithEvents lblKIKAK5 As System.Windows.Forms.Label
    Public WithEvents lblKIKAK6 As System.Windows.Forms.Label
    Public WithEvents lblHINBAN As System.Windows.Forms.Label
    Public WithEvents lblTAG As System.Windows.Forms.Label
End Class
