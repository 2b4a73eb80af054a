''' <summary>
''' Form whose only behaviour is closing itself, either when F1 arrives at its KeyDown handler or
''' when btn01 is clicked; the Load handler does nothing, so no data is loaded or kept between these
''' calls.
''' </summary>
Public Class mFrmSK_品番情報

    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub mFrmSK_品番情報_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    '------------------------------------------------------------------------------------------------------------------------------


    'ファンクションキー処理
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub mFrmSK_品番情報_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only F1 is checked; every other key falls through without being handled.
        If e.KeyCode = Keys.F1 Then
            Me.Close() '閉じる
        End If
    End Sub
    'F1:戻る
    '------------------------------------------------------------------------------------------------------------------------------
    Private Sub btn01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn01.Click
        ' Takes the same exit as the F1 key, so both routes end the form identically.
        Me.Close() '閉じる
    End Sub

End Class
