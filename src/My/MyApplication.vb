Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' The application framework shows mFrmSK_DENP_DISP at startup as its main form.
            Me.MainForm = Global.FrmSK_DENP_DISP.mFrmSK_DENP_DISP
        End Sub
    End Class
End Namespace
