''' <summary>
''' The program's message box: msg1 to msg3 are its three lines, msgButLeft, MsgButMid and
''' msgButRight its button texts. The caller sets which buttons show and the colour.
''' </summary>
Public Class FrmXmessage

    Private Sub FrmXmessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = GetCaption(idLang, "38")
        LblMsg1.Text = msg1
        LblMsg2.Text = msg2
        LblMsg3.Text = msg3
        ButLeft.Text = msgButLeft
        ButMitte.Text = MsgButMid
        ButRight.Text = msgButRight
    End Sub

    ' The left button confirms (MsgOK), the middle one sets MsgButMidOK, the right one only closes.
    Private Sub ButLeft_Click(sender As Object, e As EventArgs) Handles ButLeft.Click
        MsgOK = True
        Close()
    End Sub

    Private Sub ButMitte_Click(sender As Object, e As EventArgs) Handles ButMitte.Click
        MsgButMidOK = True
        Close()
    End Sub

    Private Sub ButRight_Click(sender As Object, e As EventArgs) Handles ButRight.Click
        MsgOK = False
        Close()
    End Sub
End Class
