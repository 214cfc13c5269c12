''' <summary>
''' Password prompt for an import: the typed text is checked against pwsImport, and a match sets
''' PWok to True and closes the form. A mismatch shows a red message dialog and leaves the form open
''' for another try.
''' </summary>
Public Class Frm04PWimport

    Private Sub Frm04PWimport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38") & " " & GetCaption(idLang, "Import")
        CaptionX(Me)
        ' Cleared on each load so text from an earlier showing of the form is not kept.
        TBPW.Text = ""
        TBPW.Select()
    End Sub

    Private Sub TBPW_KeyDown(sender As Object, e As KeyEventArgs) Handles TBPW.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True 'disable that ding noise when pressing return
            ' Enter only moves focus to the save button, so a second Enter is needed to run the
            ' check.
            ButSave.Focus()
        End If
    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        If TBPW.Text = pwsImport Then
            PWok = True
            Close()
        Else
            ' The message fields are set before ShowDialog, and only the right-hand button is
            ' shown on the red dialog.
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
        ' Only this button sets PWok to False, because a wrong password leaves it unchanged.
        PWok = False
        Close()
    End Sub
End Class
