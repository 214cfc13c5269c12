''' <summary>
''' Takes a registration key and hands it to CheckNewReg, which decides and closes this form on
''' success.
''' </summary>
Public Class Frm03RegEingeben

    Private Sub Frm03RegEingeben_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = GetCaption(idLang, "38")
        CaptionX(Me)
        TextBox1.Text = ""
        TextBox1.Select()
    End Sub

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        NewReg = Val(TextBox1.Text)
        CheckNewReg()
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        Close()
    End Sub
End Class
