''' <summary>
''' Sets a new password: the user types it twice, and Return moves focus from the first box to the
''' second and then to the save button. Saving checks both entries, then writes the new value to
''' every row of the Besitzer table. Error and success notices go through the shared FrmXmessage
''' dialog, which is filled from the shared msg fields before ShowDialog. After a successful write,
''' the global pws takes the new value and the form closes.
''' </summary>
Public Class Frm04NewPW
    Private Sub Frm04NewPW_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38")
        CaptionX(Me)
        ' Both boxes are emptied so a reopened form never shows an earlier entry.
        TBPWwiederholen.Text = ""
        TBnewPW.Text = ""
        TBnewPW.Select()
    End Sub

    Private Sub TBnewPW_KeyDown(sender As Object, e As KeyEventArgs) Handles TBnewPW.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Suppressing the key press keeps the Return from reaching the text box as input.
            e.SuppressKeyPress = True
            TBPWwiederholen.Focus()
        End If
    End Sub
    Private Sub TBikPW_KeyDown(sender As Object, e As KeyEventArgs) Handles TBPWwiederholen.KeyDown
        If e.KeyCode = Keys.Return Then
            e.SuppressKeyPress = True
            ButSave.Focus()
        End If
    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        ' Trim is used only for this emptiness test, so a password of only spaces counts as empty,
        ' while the comparison and the stored value use the untrimmed text.
        If Len(Trim(TBnewPW.Text)) = 0 Then
            msg1 = ""
            msg2 = GetCaption(idLang, "MS20")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            TBnewPW.Focus()
        ElseIf Len(Trim(TBPWwiederholen.Text)) = 0 Then
            msg1 = ""
            msg2 = GetCaption(idLang, "MS39")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            TBPWwiederholen.Focus()
        ElseIf TBnewPW.Text <> TBPWwiederholen.Text Then
            msg1 = ""
            msg2 = GetCaption(idLang, "MS4")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()

            TBPWwiederholen.Focus()
            TBPWwiederholen.SelectAll()
        Else

            'schreiben des neuen PW 
            sqlite_Cmd = SQLconn1.CreateCommand
            ' With no WHERE clause, every row of Besitzer gets the new value.
            sqlite_Cmd.CommandText = "Update Besitzer set PWS=@pws"
            sqlite_Cmd.Parameters.AddWithValue("@pws", TBnewPW.Text)
            Try
                ' DbPw is applied before Open so the connection opens with that key.
                SQLconn1.SetPassword(DbPw)
                SQLconn1.Open()
                sqlite_Cmd.ExecuteNonQuery()
            Catch ex As Exception
                ' The password stays as it was: the message says why, and the dialog stays open.
                SQLconn1.Close()
                MsgBox("Error on write" & vbCr & ex.Message)
                Exit Sub
            End Try

            SQLconn1.Close()
            ' pws changes only after the write succeeded, so memory and database hold the same
            ' password.
            pws = TBnewPW.Text
            msg1 = ""
            msg2 = GetCaption(idLang, "MS5")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.DarkGreen
            FrmXmessage.ShowDialog()
            Me.Close()
        End If
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click

        ' Closing here writes nothing and leaves pws unchanged.
        Me.Close()

    End Sub

End Class
