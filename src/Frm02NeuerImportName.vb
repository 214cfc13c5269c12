' Asks for a new name and passes it back in the shared NeuerDateiname. Save stores the typed text,
' Cancel stores a fixed marker string instead, and both close the form.
Imports System.Windows.Forms

Public Class Frm02NeuerImportName
    Private Sub Frm02NeuerImportName_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38")
        CaptionX(Me)

    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click


        NeuerDateiname = "GoToEndexxxxxxxxxxxxxxxxxxxxxxxxxxxx"
        Close()

    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click

        NeuerDateiname = TxtBoxneuerDBname.Text
        Close()

    End Sub

End Class
