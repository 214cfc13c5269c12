''' <summary>
''' Lets the user change the stored password in a short dialog, checking the old password against
''' the in-memory value pws and requiring the new one to be typed twice. Enter walks the focus from
''' old to new to repeat to the Save button, but only while each check passes. Save repeats both
''' checks, writes the new password to the Besitzer table and then updates pws. Every message goes
''' through the shared FrmXmessage dialog, which is filled through shared msg variables before
''' ShowDialog.
''' </summary>
Public Class Frm04PWchange

    Private Sub Frm04PWchange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = GetCaption(idLang, "38")   'wechseln passwort change
        CaptionX(Me)
        ' All three boxes are cleared on each load, so a reopened dialog never shows earlier
        ' entries.
        TBnewPW.Text = ""
        TBPWwiederholen.Text = ""
        TBoldPW.Text = ""
        TBoldPW.Select()
    End Sub

    Private Sub TBoldPW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBoldPW.LostFocus
        ' The message of Enter's check takes the focus; it is already shown.
        If FrmXmessage.Visible Then Exit Sub
        ' An empty box is skipped, so tabbing past it without typing shows no message.
        If TBoldPW.Text <> "" Then
            If TBoldPW.Text <> pws Then
                OldPWwrong()
            End If
        End If
    End Sub

    Private Sub TBoldPW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBoldPW.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A wrong password shows the message and the focus stays in this box.
            If TBoldPW.Text = pws Then
                e.SuppressKeyPress = True
                TBnewPW.Focus()
            Else
                OldPWwrong()
            End If
        End If
    End Sub
    Private Sub TBnewPW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBnewPW.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the text box from handling Enter itself after the focus
            ' has moved.
            e.SuppressKeyPress = True
            TBPWwiederholen.Focus()
        End If
    End Sub
    Private Sub TBikPW_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBPWwiederholen.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' If the entries differ, the focus stays in the repeat box and the mismatch message is
            ' shown in red with only the right-hand button.
            If TBnewPW.Text = TBPWwiederholen.Text Then
                e.SuppressKeyPress = True
                ButSave.Focus()
            Else
                msg1 = ""
                msg2 = GetCaption(idLang, "MS39")    'bitte neues passwort korrekt wiederholen
                msg3 = ""
                msgButRight = GetCaption(idLang, "j002")   'ok okay
                FrmXmessage.ButRight.Visible = True
                FrmXmessage.ButLeft.Visible = False
                FrmXmessage.BackColor = Color.Red
                FrmXmessage.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click

        ' Save checks again because the user can click it without pressing Enter through the
        ' boxes.
        If TBoldPW.Text <> pws Then
            OldPWwrong()
            TBoldPW.Focus()
            Exit Sub
        End If

        If TBnewPW.Text <> TBPWwiederholen.Text Then
            msg1 = ""
            msg2 = GetCaption(idLang, "MS39")    'bitte neues passwort korrekt wiederholen
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")   'ok okay
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            Exit Sub
        End If

        sqlite_Cmd = SQLconn1.CreateCommand
        ' The statement has no WHERE clause, so every row of Besitzer gets the new value.
        sqlite_Cmd.CommandText = "Update Besitzer set PWS=@pws"
        sqlite_Cmd.Parameters.AddWithValue("@pws", TBnewPW.Text)
        Try
            ' The database password is set before Open, since the connection uses it when opening.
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
        ' pws changes only after the write succeeded, so later checks in this session use the new
        ' password.
        pws = TBnewPW.Text
        msg1 = ""
        msg2 = GetCaption(idLang, "MS5")    'ist gespeichert
        msg3 = ""
        msgButRight = GetCaption(idLang, "j002")   'ok okay
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.DarkGreen
        FrmXmessage.ShowDialog()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shared by LostFocus, the old password's Enter handler and Save.
    ''' </summary>
    Public Sub OldPWwrong()
        msg1 = ""
        msg2 = GetCaption(idLang, "m015")    'password wrong
        msg3 = ""
        msgButRight = GetCaption(idLang, "j002")   'ok okay
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.Red
        FrmXmessage.ShowDialog()
    End Sub
    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Me.Close()
    End Sub

End Class
