Public Class frmMoveDirErr
    Public btnRepeatPressed As Boolean
    Dim glbExitBtnClicked As Boolean


    Private Sub btn_PONOW_errFrm_Click(sender As Object, e As EventArgs) Handles btn_PONOW_errFrm.Click
        btnRepeatPressed = True
        ' A retry disarms the abort, so it needs two clicks again.
        glbExitBtnClicked = False
        Me.Close()
    End Sub

    Private Sub btn_Exit_errFrm_Click(sender As Object, e As EventArgs) Handles btn_Exit_errFrm.Click
        ' The first click only warns; a second click quits the installer at once (Application.Exit would
        ' return here and let the backup loop open this dialog again on a closed wizard).
        If glbExitBtnClicked Then
            End
        Else
            glbExitBtnClicked = True
            lbl_info_errFrm.Text = "Powtórne kliknięcie PRZERWIJ INSTALACJĘ spowoduje zamknięcie Instalatora."
            lbl_info_errFrm.ForeColor = Color.Red
            lbl_info_errFrm.Font = New Font(lbl_info_errFrm.Font, FontStyle.Bold)
        End If
    End Sub
End Class
