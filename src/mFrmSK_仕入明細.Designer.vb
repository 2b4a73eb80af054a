<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmSK_仕入明細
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mFrmSK_仕入明細))
    Me.btn01 = New System.Windows.Forms.Button
    Me.lblTitle = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.txt品番 = New System.Windows.Forms.TextBox
    Me.txt品番名称 = New System.Windows.Forms.TextBox
    Me.txt部門名称 = New System.Windows.Forms.TextBox
    Me.txtSKosu = New System.Windows.Forms.TextBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.mrs仕入明細 = New GrapeCity.Win.ElTabelle.MultiRowSheet
    CType(Me.mrs仕入明細, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btn01
    '
    Me.btn01.BackColor = System.Drawing.Color.LightCoral
    Me.btn01.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.btn01.ForeColor = System.Drawing.Color.Black
    Me.btn01.Location = New System.Drawing.Point(8, 300)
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
    Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.lblTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(596, 26)
    Me.lblTitle.TabIndex = 8
    Me.lblTitle.Text = "仕入明細情報"
    Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Location = New System.Drawing.Point(42, 28)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(124, 18)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "品番コード"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.White
    Me.Label2.Location = New System.Drawing.Point(326, 28)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(158, 18)
    Me.Label2.TabIndex = 10
    Me.Label2.Text = "アイテム"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'txt品番
    '
    Me.txt品番.BackColor = System.Drawing.Color.White
    Me.txt品番.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txt品番.Location = New System.Drawing.Point(42, 46)
    Me.txt品番.Name = "txt品番"
    Me.txt品番.ReadOnly = True
    Me.txt品番.Size = New System.Drawing.Size(126, 19)
    Me.txt品番.TabIndex = 11
    '
    'txt品番名称
    '
    Me.txt品番名称.BackColor = System.Drawing.Color.White
    Me.txt品番名称.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txt品番名称.Location = New System.Drawing.Point(168, 46)
    Me.txt品番名称.Name = "txt品番名称"
    Me.txt品番名称.ReadOnly = True
    Me.txt品番名称.Size = New System.Drawing.Size(158, 19)
    Me.txt品番名称.TabIndex = 12
    '
    'txt部門名称
    '
    Me.txt部門名称.BackColor = System.Drawing.Color.White
    Me.txt部門名称.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txt部門名称.Location = New System.Drawing.Point(326, 46)
    Me.txt部門名称.Name = "txt部門名称"
    Me.txt部門名称.ReadOnly = True
    Me.txt部門名称.Size = New System.Drawing.Size(160, 19)
    Me.txt部門名称.TabIndex = 13
    '
    'txtSKosu
    '
    Me.txtSKosu.BackColor = System.Drawing.Color.White
    Me.txtSKosu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.txtSKosu.Location = New System.Drawing.Point(486, 46)
    Me.txtSKosu.Name = "txtSKosu"
    Me.txtSKosu.ReadOnly = True
    Me.txtSKosu.Size = New System.Drawing.Size(90, 19)
    Me.txtSKosu.TabIndex = 35
    Me.txtSKosu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.White
    Me.Label4.Location = New System.Drawing.Point(486, 28)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(88, 18)
    Me.Label4.TabIndex = 37
    Me.Label4.Text = "仕入数"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.White
    Me.Label5.Location = New System.Drawing.Point(168, 28)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(156, 18)
    Me.Label5.TabIndex = 38
    Me.Label5.Text = "品番名称"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'mrs仕入明細
    '
    Me.mrs仕入明細.Data = CType(resources.GetObject("mrs仕入明細.Data"), GrapeCity.Win.ElTabelle.TemplateData)
    Me.mrs仕入明細.Location = New System.Drawing.Point(0, 66)
    Me.mrs仕入明細.MaxMRows = 1
    Me.mrs仕入明細.Name = "mrs仕入明細"
    Me.mrs仕入明細.RowFooters.MaxMFooters = 1
    Me.mrs仕入明細.RowHeaders.MaxMHeaders = 1
    Me.mrs仕入明細.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    Me.mrs仕入明細.Size = New System.Drawing.Size(598, 226)
    Me.mrs仕入明細.TabIndex = 39
    Me.mrs仕入明細.Text = "MultiRowSheet1"
    '
    'mFrmSK_仕入明細
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(597, 337)
    Me.ControlBox = False
    Me.Controls.Add(Me.mrs仕入明細)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.txtSKosu)
    Me.Controls.Add(Me.txt部門名称)
    Me.Controls.Add(Me.txt品番名称)
    Me.Controls.Add(Me.txt品番)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.btn01)
    Me.KeyPreview = True
    Me.Name = "mFrmSK_仕入明細"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "仕入明細"
    CType(Me.mrs仕入明細, System.ComponentModel.ISupportInitialize).EndInit()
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
  Public WithEvents txtSKosu As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Public WithEvents mrs仕入明細 As GrapeCity.Win.ElTabelle.MultiRowSheet
End Class
