''' <summary>
''' Shows one warning, chosen by the shared flags KeinGeld or ZuSpaet, with a tickbox for switching
''' that check off. On OK, a ticked box writes 1 to keinGeld or checkDate in Besitzer, sets
''' MoneyCheck or DateCheck, and flips the matching pair of switches on the main form. Both flags
''' are then cleared, so the caller must set one again before each showing.
''' </summary>
Public Class FrmMsgDateMoney

    Private Sub FrmMsgDateMoney_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = GetCaption(idLang, "38")
        Button1.Text = GetCaption(idLang, "b017")
        ' The form is shown again for each warning; each one opens unticked.
        CheckBox1.Checked = False
        ' If both flags are set, KeinGeld wins, so only the money warning is shown and saved.
        If KeinGeld Then
            Label1.Text = GetCaption(idLang, "MS28")
            CheckBox1.Text = GetCaption(idLang, "MS29")
            ' When the main form's switch is disabled, this check can't be turned off here, so the
            ' box is locked and an explanation label is shown.
            If Frm01Main.KGein.Enabled = False Then
                CheckBox1.Enabled = False
                LblAusschalten.Text = GetCaption(idLang, "MS47")
                LblAusschalten.Visible = True
            End If
        ElseIf ZuSpaet Then
            Label1.Text = GetCaption(idLang, "MS25")
            CheckBox1.Text = GetCaption(idLang, "MS29")
            If Frm01Main.CDein.Enabled = False Then
                CheckBox1.Enabled = False
                LblAusschalten.Text = GetCaption(idLang, "MS47")
                LblAusschalten.Visible = True
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If CheckBox1.Checked = True Then
            If KeinGeld = True Then
                sqlite_Cmd = SQLconn1.CreateCommand()
                sqlite_Cmd.CommandText = "Update Besitzer set keinGeld = 1"
                Try
                    SQLconn1.SetPassword(DbPw)
                    SQLconn1.Open()
                    sqlite_Cmd.ExecuteNonQuery()
                    ' The switch changes only once the setting is saved.
                    MoneyCheck = 1
                    Frm01Main.KGein.Checked = False
                    Frm01Main.KGaus.Checked = True
                Catch ex As Exception
                    MsgBox("Error on write" & vbCr & ex.Message)
                End Try
                ' The connection is closed whether the write succeeded or failed.
                SQLconn1.Close()
            ElseIf ZuSpaet Then
                sqlite_Cmd = SQLconn1.CreateCommand()
                sqlite_Cmd.CommandText = "Update Besitzer set checkDate = 1"
                Try
                    SQLconn1.SetPassword(DbPw)
                    SQLconn1.Open()
                    sqlite_Cmd.ExecuteNonQuery()
                    ' The switch changes only once the setting is saved.
                    DateCheck = 1
                    Frm01Main.CDein.Checked = False
                    Frm01Main.CDaus.Checked = True
                Catch ex As Exception
                    MsgBox("Error on write" & vbCr & ex.Message)
                End Try
                SQLconn1.Close()
            End If
        End If
        ' This runs on every OK, ticked or not and even after a failed write, so the warning is
        ' simply dismissed.
        LblAusschalten.Visible = False
        KeinGeld = False
        ZuSpaet = False

        Close()
    End Sub
End Class
