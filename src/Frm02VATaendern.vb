' Edits the MWStBez value of every Besitzer row, starting from the shared MWStBez. Pressing Enter
' or clicking Save runs Speichern, which writes through the shared connection and copies the text
' back into MWStBez. An empty box closes the form without writing.
Imports System.Windows.Forms

Public Class Frm02VATaendern
    Private Sub Frm02VATaendern_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CaptionX(Me)

        TxtBoxMWST.Text = MWStBez
        TxtBoxMWST.Focus()

    End Sub

    Private Sub TxtBoxMWST_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBoxMWST.KeyPress


        If e.KeyChar = Convert.ToChar(13) Then Speichern()

    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click

        Speichern()

    End Sub

    Public Sub Speichern()


        If TxtBoxMWST.Text <> "" Then

            sqlite_Cmd = SQLconn1.CreateCommand()

            sqlite_Cmd.CommandText = "Update Besitzer set MWStBez = @MWStBez"
            sqlite_Cmd.Parameters.AddWithValue("@MWStBez", TxtBoxMWST.Text)

            Try

                ' SetPassword has to come before Open, because the connection uses the password
                ' when it opens.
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

            ' This line runs only after the write succeeds, because the error path exits earlier
            ' and the form stays open.
            MWStBez = TxtBoxMWST.Text

        End If

        Close()

    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click

        Close()

    End Sub

End Class
