<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmSK_TENDER_Disp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mFrmSK_TENDER_Disp))
        Me.mrsTENDER = New GrapeCity.Win.ElTabelle.MultiRowSheet()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTITLE = New System.Windows.Forms.Label()
        CType(Me.mrsTENDER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mrsTENDER
        '
        Me.mrsTENDER.Data = CType(resources.GetObject("mrsTENDER.Data"), GrapeCity.Win.ElTabelle.TemplateData)
        Me.mrsTENDER.Location = New System.Drawing.Point(4, 40)
        Me.mrsTENDER.Name = "mrsTENDER"
        Me.mrsTENDER.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.mrsTENDER.Size = New System.Drawing.Size(584, 268)
        Me.mrsTENDER.TabIndex = 0
        Me.mrsTENDER.Text = "MultiRowSheet1"
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.Color.LightCoral
        Me.btn01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.Color.Black
        Me.btn01.Location = New System.Drawing.Point(8, 28)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(62, 28)
        Me.btn01.TabIndex = 5
        Me.btn01.Tag = "1"
        Me.btn01.Text = "戻る"
        Me.btn01.UseVisualStyleBackColor = False
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.Silver
        Me.lbl01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(8, 8)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(62, 20)
        Me.lbl01.TabIndex = 6
        Me.lbl01.Text = "F1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.btn01)
        Me.Panel1.Controls.Add(Me.lbl01)
        Me.Panel1.Location = New System.Drawing.Point(4, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 60)
        Me.Panel1.TabIndex = 7
        '
        'lblTITLE
        '
        Me.lblTITLE.BackColor = System.Drawing.Color.Blue
        Me.lblTITLE.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTITLE.ForeColor = System.Drawing.Color.Yellow
        Me.lblTITLE.Location = New System.Drawing.Point(4, 4)
        Me.lblTITLE.Name = "lblTITLE"
        Me.lblTITLE.Size = New System.Drawing.Size(584, 28)
        Me.lblTITLE.TabIndex = 79
        Me.lblTITLE.Text = "取引表示"
        Me.lblTITLE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mFrmTENDER_Disp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 378)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTITLE)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mrsTENDER)
        Me.KeyPreview = True
        Me.Name = "mFrmTENDER_Disp"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.mrsTENDER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mrsTENDER As GrapeCity.Win.ElTabelle.MultiRowSheet
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTITLE As System.Windows.Forms.Label
End Class
