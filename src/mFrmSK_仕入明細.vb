''' <summary>
''' Fills the grid mrs仕入明細 on Shown with one row per row of the public table mdtbData, which the
''' caller must fill before showing the form, and closes on F1 or btn01.
''' </summary>
Public Class mFrmSK_仕入明細

  ''' <summary>
  ''' Needs columns JAN, SIZENM, COLONM and KOSU; a DBNull in any of them makes the CType
  ''' conversions throw.
  ''' </summary>
  Public mdtbData As New DataTable

  ''' <summary>
  ''' Shown イベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub mFrmSK_仕入明細_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    Dim ii As Integer
    ' Index of the last row; an empty table gives -1, so the loop never runs.
    Dim intGyo As Integer = mdtbData.Rows.Count - 1    '行数

    Dim dtrData As DataRow

    mrs仕入明細.Visible = False

    mrs仕入明細.MaxMRows = 0
    ' Adding rows is switched on only while filling, then off again.
    mrs仕入明細.AllowUserToAddMRows = True


    For ii = 0 To intGyo

      dtrData = mdtbData.Rows(ii)

      With mrs仕入明細

        .Item(ii, "JAN").Value = CType(dtrData("JAN"), String)

        .Item(ii, "SIZE").Value = CType(dtrData("SIZENM"), String)
        .Item(ii, "COLO").Value = CType(dtrData("COLONM"), String)
        ' Quantity gets thousands separators, e.g. 1234 becomes "1,234".
        .Item(ii, "SKOSU").Value = Format(CType(dtrData("KOSU"), Integer), "#,##0")

      End With
    Next
    mrs仕入明細.AllowUserToAddMRows = False

    mrs仕入明細.Visible = True
    mrs仕入明細.Focus()
    ' Focus ends on btn01.
    btn01.Focus()

  End Sub

  ''' <summary>
  ''' KeyDown イベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub mFrmSK_仕入明細_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    If e.KeyCode = Windows.Forms.Keys.F1 Then
      '戻るボタン押下の動作処理を記述

      Me.Close()

    End If

  End Sub

  ''' <summary>
  ''' Click イベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click

    '戻るボタン押下の動作処理を記述

    Me.Close()

  End Sub

End Class
