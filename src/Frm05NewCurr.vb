''' <summary>
''' Lets the user edit the shared Curr value: loading shows it preselected for overtyping, and OK
''' writes the text back and closes.
''' </summary>
Public Class Frm05NewCurr

    Private Sub Frm05NewCurr_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = GetCaption(idLang, "38")
        Label1.Text = GetCaption(idLang, "CurN") & " " & GetCaption(idLang, "19")
        ButOK.Text = GetCaption(idLang, "b017")
        TxtCurr.Text = Curr
        TxtCurr.SelectAll()
    End Sub

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        Curr = TxtCurr.Text
        Close()
    End Sub
End Class
