''' <summary>
''' Shows the rows of mdtbTender as transaction details in the multi-row grid mrsTENDER. Load sets
''' the title and column headers from mstrTender and empties the grid. Shown then reads mdtbTender,
''' so the caller must fill it before showing the form. If the table is empty, Shown shows a message
''' and closes the form; otherwise it fills the grid and focuses btn01. F1 or btn01 closes the form.
''' </summary>
Public Class mFrmSK_TENDER_Disp
    '****************************************************************************************
    '　機能：支払明細情報画面
    '****************************************************************************************

    Public mdtbTender As New System.Data.DataTable
    Public mstrTender() As String = {"取引明細表示", "取引種別", "取引金額", "クレジット種別", "クレジット種別", "回数"}

    Private Sub mFrmTENDER_Disp_Load(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intLoop As Integer      'ループカウンタ

        '画面ラベル
        Me.lblTITLE.Text = Me.mstrTender(0)
        ' Element 0 of mstrTender is the title, so header columns 0 to 4 take elements 1 to 5.
        For intLoop = 0 To 4
            Me.mrsTENDER.ColumnHeaders(intLoop, 0).Caption = Me.mstrTender(intLoop + 1)
        Next

        '項目初期化
        Me.mrsTENDER.MaxMRows = 0
    End Sub

    Private Sub mFrmTENDER_Disp_Shown(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim intCNT As Integer           '件数

        '件数を取得
        intCNT = mdtbTender.Rows.Count

        '件数0件の場合の処理
        If intCNT = 0 Then            '0件処理

            ' With no rows there is nothing to display, so the form closes right after the
            ' message.
            MsgBox("対象取引は見つかりませんでした")
            Me.Close()

        Else

            '仮受表示処理（マルチ）
            Call submrsTENDER_Disp()

            '戻るボタンへフォーカス
            Me.btn01.Focus()

        End If

    End Sub

    Private Sub submrsTENDER_Disp()

        '***************************************************************************************
        '機能：取引明細情報表示処理関数
        '引数：mdtbTender    :取引明細情報データテーブル
        '戻値：なし
        '備考：
        '***************************************************************************************

        Dim lngKEISU As Integer             'ループ回数
        Dim intLoop As Integer          'ループカウンタ
        Dim drTENDER As System.Data.DataRow         '取引明細行データ

        'ループ回数の取得
        lngKEISU = Me.mdtbTender.Rows.Count - 1

        '画面停止
        Me.mrsTENDER.Visible = False

        '初期化
        mrsTENDER.MaxMRows = 0
        Me.mrsTENDER.AllowUserToAddMRows = True


        '取引明細表示
        For intLoop = 0 To lngKEISU
            drTENDER = mdtbTender.Rows(intLoop)

            ' The "####0" format shows 7 as "7", and the amount format shows 1234567 as
            ' "1,234,567".
            Me.mrsTENDER(intLoop, "KEI").Value = Format(CInt(drTENDER("KEI")), "####0")
            Me.mrsTENDER(intLoop, "KEINM").Value = CStr(drTENDER("KEINM"))
            Me.mrsTENDER(intLoop, "KINGAKU").Value = Format(CInt(drTENDER("KINGAKU")), "##,###,##0")

            ' A CREJIT of 0 leaves the three credit cells blank, and CREJITNM and KAISU are not
            ' read for that row.
            If CInt(drTENDER("CREJIT")) <> 0 Then
                Me.mrsTENDER(intLoop, "CREJIT").Value = Format(CInt(drTENDER("CREJIT")), "####0")
                Me.mrsTENDER(intLoop, "CREJITNM").Value = CStr(drTENDER("CREJITNM"))
                Me.mrsTENDER(intLoop, "KAISU").Value = Format(CInt(drTENDER("KAISU")), "##0")
            End If
        Next

        Me.mrsTENDER.AllowUserToAddMRows = False
        '画面再表示
        Me.mrsTENDER.Visible = True

    End Sub

    Private Sub mFrmTENDER_Disp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.Close()
        End If
    End Sub


    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click
        Me.Close()
    End Sub
End Class
