' Shows the order detail rows from a DataTable as a grid that cannot be edited, then closes on F1
' or the button. The caller must fill mdtbData before the form is shown, because the Shown handler
' copies it into the grid only once.
Option Strict On
Option Explicit On

Imports GrapeCity.Win.ElTabelle
Imports System.Data.OracleClient

Public Class mFrmSK_発注明細

    ''' <summary>
    ''' Each row needs SIZENM, COLONM, KOSU, SIKOSU and SIENDDATE; the CStr and CInt calls below
    ''' would fail on DBNull.
    ''' </summary>
    Public mdtbData As New DataTable


    Private Sub mFrmSK_発注明細_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim ii As Integer
        Dim intRC As Integer

        intRC = mdtbData.Rows.Count - 1
        Me.mrs発注明細.Visible = False
        Me.mrs発注明細.MaxMRows = 0
        ' Adding rows is allowed only while the grid is being filled, and is switched off again
        ' afterwards.
        Me.mrs発注明細.AllowUserToAddMRows = True

        For ii = 0 To intRC
            With Me.mdtbData.Rows(ii)
                Me.mrs発注明細(ii, "SIZE").Value = CStr(.Item("SIZENM"))
                Me.mrs発注明細(ii, "COLO").Value = CStr(.Item("COLONM"))
                Me.mrs発注明細(ii, "HKOSU").Value = Format(CInt(.Item("KOSU")), "#,##0")
                Me.mrs発注明細(ii, "SKOSU").Value = Format(CInt(.Item("SIKOSU")), "#,##0")
                ' A SIENDDATE of zero means the row is not finished, so END stays blank.
                If CInt(.Item("SIENDDATE")) <> 0 Then
                    Me.mrs発注明細(ii, "END").Value = "完了"
                End If
            End With
        Next

        Me.mrs発注明細.AllowUserToAddMRows = False
        Me.mrs発注明細.Visible = True
        Me.mrs発注明細.Focus()
        Me.btn01.Focus()
    End Sub

    Private Sub mFrmSK_発注明細_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.Close()
        End If
    End Sub

    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        Me.Close()
    End Sub
End Class
