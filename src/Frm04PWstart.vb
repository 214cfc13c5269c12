''' <summary>
''' Start-up password prompt that works like the import prompt but compares against pws. A match
''' sets PWok to True and closes the form, while a wrong entry opens a red dialog and keeps the
''' prompt open.
''' </summary>
Public Class Frm04PWstart

    Private Sub Frm04PWstart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38")
        CaptionX(Me)
        ' Starts with an empty box that already has focus, so the user can type at once.
        TBPW.Text = ""
        TBPW.Select()
    End Sub

    Private Sub TBPW_KeyDown(sender As Object, e As KeyEventArgs) Handles TBPW.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True 'disable that ding noise when pressing return
            ' Focus moves to save instead of running the check directly, so pressing Enter again
            ' confirms.
            ButSave.Focus()
        End If
    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        If TBPW.Text = pws Then
            PWok = True
            Close()
        Else
            ' A wrong entry neither clears the box nor sets PWok, and the prompt stays open.
            msg1 = ""
            msg2 = GetCaption(idLang, "MS19")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
        End If
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        ' Cancel is the only path here that sets PWok to False before closing.
        PWok = False
        Close()
    End Sub

End Class
