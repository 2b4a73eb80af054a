Namespace cntFkeyPanel86

    ''' <summary>
    ''' ファンクションキーパネル。F1～F12 のボタン(キー名ラベル付き)、メッセージ行、プログレスバーを持つ。
    ''' 呼び出し側は配列(0～24)に設定してから cntsubFP_Disp で表示に反映する。
    ''' </summary>
    Public Class cntFkeyPanel86
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Only keys 1 to 12 get controls. The arrays run 0 to 24, but index 0 and indexes 13 to 24
        ''' are never shown.
        ''' </summary>
        Private Const C_KEYS As Integer = 12

        ''' <summary>
        ''' Index n holds key n's settings, and cntsubFP_Disp(1) copies indexes 1 to 12 onto the
        ''' controls.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPstrMsg As String = ""
        ''' <summary>(0) 最大値、(1) 現在値</summary>
        Public mcntFPintPbar(1) As Integer

        Public Event cntFkey_Down(ByVal e As Integer)

        ''' <summary>
        ''' The arrays have C_KEYS+1 slots, so key numbers index them directly and element 0 stays
        ''' Nothing.
        ''' </summary>
        Private mlblKey(C_KEYS) As Label
        Private mbtnKey(C_KEYS) As Button
        Private mlblMsg As New Label
        Private mpbrBar As New ProgressBar

        Public Sub New()
            Dim i As Integer
            ' Each key is 62 pixels wide on a 65-pixel step. Key 12 starts at 11*65+2 = 717 and
            ' ends at 779, inside the width of 788.
            Me.Size = New Size(788, 92)
            For i = 1 To C_KEYS
                mlblKey(i) = New Label With {.Location = New Point((i - 1) * 65 + 2, 2), .Size = New Size(62, 18),
                    .BackColor = Color.Silver, .BorderStyle = BorderStyle.Fixed3D, .TextAlign = ContentAlignment.MiddleCenter}
                ' The Tag carries the key number for btnKey_Click. Buttons start disabled until
                ' cntsubFP_Disp(1) applies mcntFPintF_FUNC.
                mbtnKey(i) = New Button With {.Location = New Point((i - 1) * 65 + 2, 20), .Size = New Size(62, 28),
                    .Tag = i, .Enabled = False}
                AddHandler mbtnKey(i).Click, AddressOf btnKey_Click
                Me.Controls.Add(mlblKey(i))
                Me.Controls.Add(mbtnKey(i))
            Next
            mlblMsg.Location = New Point(2, 54)
            mlblMsg.Size = New Size(560, 20)
            mlblMsg.BorderStyle = BorderStyle.Fixed3D
            mpbrBar.Location = New Point(566, 54)
            mpbrBar.Size = New Size(216, 20)
            Me.Controls.Add(mlblMsg)
            Me.Controls.Add(mpbrBar)
            ' The reset leaves a new panel blank until the caller fills the arrays and calls
            ' cntsubFP_Disp.
            mcntFP_Init()
        End Sub

        ''' <summary>全キーを未使用・無効に、メッセージとプログレスバーを空に戻す。</summary>
        Public Sub mcntFP_Init()
            Dim i As Integer
            For i = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
        End Sub

        ''' <summary>1:キー表示　5:メッセージ表示　6:プログレスバー表示</summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            Dim i As Integer
            Select Case intMode
                Case 1
                    For i = 1 To C_KEYS
                        mlblKey(i).Text = mcntFPstrL_NAME(i)
                        mbtnKey(i).Text = mcntFPstrB_NAME(i)
                        mbtnKey(i).BackColor = mcntFPcolBColor(i)
                        mbtnKey(i).ForeColor = mcntFPcolFColor(i)
                        mbtnKey(i).Enabled = mcntFPintF_FUNC(i)
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    ' Refresh paints the message at once, so it shows even while the caller keeps
                    ' the UI thread busy.
                    mlblMsg.Refresh()
                Case 6
                    ' 0件の表示では最大値が -1 で渡される。
                    mpbrBar.Maximum = Math.Max(mcntFPintPbar(0), 0)
                    ' Value is clamped to the range 0 to Maximum, which ProgressBar requires. For
                    ' example, a maximum of 100 with a current value of 150 shows 100.
                    mpbrBar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mpbrBar.Maximum)
            End Select
        End Sub

        ''' <summary>キー n が有効なときだけ cntFkey_Down(n) を発生させる。</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' AndAlso checks the range before indexing, so keys 0 or 13 never touch the button
            ' array.
            If intKey >= 1 AndAlso intKey <= C_KEYS AndAlso mbtnKey(intKey).Enabled Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        Public Sub cntsubFP_Focus(ByVal intKey As Integer)
            ' intKey must be 1 to 12: index 0 holds Nothing, and 13 or more is outside the array.
            mbtnKey(intKey).Focus()
        End Sub

        Private Sub btnKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Clicks go through the same enabled check as key presses.
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub

    End Class

End Namespace
