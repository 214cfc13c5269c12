''' <summary>
''' Lets the user name a new book and creates its database file from that name. On load it sets a
''' localized caption and empties the name box. Each key press and release rejects any name
''' containing . &lt; &gt; ? " : | \ / * by showing a red one-button dialog and clearing the box. OK
''' refuses an empty name. Otherwise it resets the book count, sets SQLdbName to the name plus
''' ".Cdb" and calls NeueSQLerstellen. Unless that call leaves the sentinel file name, the form
''' closes and the main window is rebuilt.
''' </summary>
Public Class Frm03NewBook

    Private Sub Frm03NewBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "50")

        CaptionX(Me)
        TBnewBookName.Text = ""
    End Sub

    Private Sub TBnewBookName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBnewBookName.KeyDown, TBnewBookName.KeyUp
        ' KeyDown runs before the pressed key reaches Text; KeyUp checks the character just typed.
        If InStr(1, TBnewBookName.Text, ".", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "<", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, ">", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "?", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, Chr(34), CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, ":", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "|", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "\", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "/", CompareMethod.Text) <> 0 Or
            InStr(1, TBnewBookName.Text, "*", CompareMethod.Text) <> 0 Then
            msg1 = GetCaption(idLang, "x09")
            msg2 = GetCaption(idLang, "M2") & ":"
            msg3 = "< > ? " & Chr(34) & Chr(34) & " : | \ / * ."
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            ' The whole name is discarded, not just the offending character, so the user retypes
            ' from scratch.
            TBnewBookName.Clear()

        End If

    End Sub

    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        neuesBuch = 2 'Dim als Merker, um für einen Neuanfang zu sorgen.
        If TBnewBookName.Text = "" Then
            msg1 = ""
            msg2 = GetCaption(idLang, "m002")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            TBnewBookName.Focus()
            Exit Sub
        End If

        AnzBook = 0 ' zähler anzahl MBookCash
        ' Because dots are blocked while typing, the only dot is the extension, e.g. "Haus"
        ' becomes "Haus.Cdb".
        SQLdbName = TBnewBookName.Text & ".Cdb"
        NeueSQLerstellen()

        'Es kann sein, daß eine SQL-Datei schon da ist, dann NICHT überschreiben!
        If NeuerDateiname = "GoToEndexxxxxxxxxxxxxxxxxxxxxxxxxxxx" Then Exit Sub

        ' The form closes before CheckFCP and the main-window rebuild run, so those steps see the
        ' new database without this dialog open.
        Me.Close()

        CheckFCP()
        Frm01Main.FensterNeuAufbauen()
    End Sub

    ''' <summary>
    ''' Leaves without creating anything; SQLdbName and AnzBook stay as they were.
    ''' </summary>
    Private Sub ButClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButClose.Click
        Me.Close()
    End Sub

End Class
