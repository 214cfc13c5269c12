' Lets the user change the text stored in the Kind column of the Besitzer table, starting from the
' shared Booktitel value. Pressing Enter in either text box or clicking the save button runs
' Speichern, which writes through the shared connection, copies the text into Booktitel and has
' the main form run Titel and ResizeMich before this form closes.
Imports System.Windows.Forms

Public Class Frm02Buchtitel

    Private Sub Frm02Buchtitel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38")

        CaptionX(Me)

        TxtBoxBuchtitel.Text = Booktitel
        TxtBoxBuchtitel.Focus()


    End Sub

    Private Sub TxtBoxBuchtitel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBoxBuchtitel.KeyPress, TxtBoxMWST.KeyPress

        ' Character 13 is the carriage return sent by the Enter key, so Enter saves without a
        ' click.
        If e.KeyChar = Convert.ToChar(13) Then Speichern()

    End Sub

    Private Sub ButSpeichern_Click(sender As Object, e As EventArgs) Handles ButSpeichern.Click
        Speichern()
    End Sub

    Public Sub Speichern()


        ' An empty box skips the write and just closes, leaving the stored value unchanged.
        If TxtBoxBuchtitel.Text <> "" Then

            sqlite_Cmd = SQLconn1.CreateCommand()

            ' With no WHERE clause, every Besitzer row gets the new value.
            sqlite_Cmd.CommandText = "Update Besitzer set Kind = @Kind"
            sqlite_Cmd.Parameters.AddWithValue("@Kind", TxtBoxBuchtitel.Text)

            Try

                SQLconn1.SetPassword(DbPw)
                SQLconn1.Open()
                sqlite_Cmd.ExecuteNonQuery()

            Catch ex As Exception
                ' Nothing was saved: the message says why, and the dialog stays open.
                SQLconn1.Close()
                MsgBox("Error on write" & vbCr & ex.Message)
                Exit Sub
            End Try

            SQLconn1.Close()

            Booktitel = TxtBoxBuchtitel.Text

            ' Called only after Booktitel holds the new text.
            Frm01Main.Titel()
            Frm01Main.ResizeMich()

        End If

        Close()

    End Sub

    Private Sub ButAbbr_Click(sender As Object, e As EventArgs) Handles ButAbbr.Click

        Close()

    End Sub
End Class
