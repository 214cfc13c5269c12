''' <summary>
''' Lists the book files named in the rows of DT and lets the user delete or rename the chosen one
''' inside the OrtEigBooks folder. A click on the list copies the name into TextBox1 and OrigName.
''' Edit enables the text box and hides Delete, Edit and End until Save or Cancel shows them again.
''' Delete asks for confirmation through FrmXmessage, which hands the answer back in MsgOK. After a
''' file changes, CheckFCP runs, then the list is refilled from DT and the main window is refilled
''' or rebuilt.
''' </summary>
Public Class Frm04DBrenameDelete
    ''' <summary>
    ''' The file name as listed, used as the source of a rename and to spot an unchanged name; empty
    ''' means nothing is chosen.
    ''' </summary>
    Dim OrigName As String = ""

    Private Sub Frm04DBrenameDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = GetCaption(idLang, "38")
        CaptionX(Me)
        FillListBoxDB()
    End Sub
    Sub FillListBoxDB()
        ListBoxDB.Items.Clear()
        With ListBoxDB
            ' Each row's bPfad value becomes one entry, so an empty DT leaves the list empty.
            For intR As Integer = 0 To DT.Rows.Count - 1
                Drow = DT.Rows(intR)
                .Items.Add(Drow("bPfad"))
            Next intR
        End With
        ListBoxDB.Refresh()
    End Sub

    Private Sub ListBoxDB_Click(sender As Object, e As EventArgs) Handles ListBoxDB.Click
        TextBox1.Text = CStr(ListBoxDB.SelectedItem)
        OrigName = CStr(ListBoxDB.SelectedItem)
    End Sub

    Private Sub ButDelete_Click(sender As Object, e As EventArgs) Handles ButDelete.Click
        ' With no name chosen there is nothing to delete, so a message is shown instead.
        If TextBox1.Text = "" Then
            MessDaten()
            ListBoxDB.Focus()
        Else
            WirklichLoeschen()
        End If
    End Sub
    Sub WirklichLoeschen()
        msg1 = ""
        msg2 = GetCaption(idLang, "x06")
        msg3 = ""
        msgButRight = GetCaption(idLang, "b004")
        msgButLeft = GetCaption(idLang, "b017")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = True
        ' Reset before the dialog so that a value left by an earlier dialog cannot confirm this
        ' deletion.
        MsgOK = False
        FrmXmessage.BackColor = Color.Red
        FrmXmessage.ShowDialog()
        If MsgOK = True Then
            ' The full path is built before the text box is cleared, since it is still needed
            ' afterwards.
            Dim fi As String = OrtEigBooks & "\" & TextBox1.Text
            TextBox1.Text = ""
            ' löscht die ausgewählte Datenbank und im textbox wenn da ein Eintrag steht
            Dim ix As String = idLang
            ' Deleting the open database closes this form and rebuilds the main window; if its
            ' grid g2 then has one row, the application restarts.
            If fi = Mydatabase1 Then
                Kill(fi)
                CheckFCP()
                Me.Close()
                GeloeschteDB = True
                ' prüfen ob Dieses Buch existiert
                Frm01Main.FensterNeuAufbauen()
                If Frm01Main.g2.RowCount = 1 Then
                    Application.Restart()
                End If
                Exit Sub
            End If
            Kill(fi)
            CheckFCP()
            ' Puts idLang back to the value it had before the deletion, before the grid and the
            ' list are refilled.
            idLang = ix
            Frm01Main.FillG2() ' Füllt den Datengrid mit Daten
            FillListBoxDB()
        End If
    End Sub

    Private Sub ButEdit_Click(sender As Object, e As EventArgs) Handles ButEdit.Click
        ' erzeugt ein textbox um den namen zu ändern
        If TextBox1.Text <> "" Then
            OrigName = TextBox1.Text
            TextBox1.Enabled = True
            ButDelete.Visible = False
            ButEdit.Visible = False
            ButEnd.Visible = False
            TextBox1.Focus()
            TextBox1.SelectAll()
            Exit Sub
        End If
        ' Edit with no name chosen only shows a blue message with a single button.
        msg1 = ""
        msg2 = GetCaption(idLang, "L20")
        msg3 = ""
        msgButRight = GetCaption(idLang, "b017")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.Blue
        FrmXmessage.ShowDialog()
    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        ' An empty or unchanged name leaves edit mode without renaming; a name without its
        ' extension, or with it in other letter case, is unchanged too.
        If TextBox1.Text = "" Or LCase(TextBox1.Text) = LCase(OrigName) Or LCase(TextBox1.Text & ".Cdb") = LCase(OrigName) Then
            ' wenn Textbox leer oder gleich OrigName nicht Speichern !!!
            TextBox1.Text = ""
            OrigName = ""
            TextBox1.Enabled = False
            ButDelete.Visible = True
            ButEdit.Visible = True
            ButEnd.Visible = True
            Exit Sub
        End If
        ' Adds the book extension when missing, e.g. "Haus" becomes "Haus.Cdb"; "Haus.cdb" becomes
        ' "Haus.Cdb", as the list of books only takes that one.
        If Strings.Right(TextBox1.Text, 4) <> ".Cdb" Then
            TextBox1.Text = Strings.Left(TextBox1.Text, Len(TextBox1.Text) - IIf(LCase(Strings.Right(TextBox1.Text, 4)) = ".cdb", 4, 0)) & ".Cdb"
        End If
        ' RenameFile takes a bare name, not a path, so the file stays in OrtEigBooks; it throws if
        ' that name already exists there.
        My.Computer.FileSystem.RenameFile(OrtEigBooks & "\" & OrigName, TextBox1.Text)
        TextBox1.Text = ""
        OrigName = ""
        TextBox1.Enabled = False
        ButDelete.Visible = True
        ButEdit.Visible = True
        ButEnd.Visible = True
        CheckFCP()
        FillListBoxDB()
        Me.Close()
        ' Set just as after deleting the open book, before the main window is rebuilt.
        GeloeschteDB = True
        Frm01Main.FensterNeuAufbauen()
    End Sub
    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        ' Leaves edit mode without touching the file.
        OrigName = ""
        TextBox1.Text = ""
        TextBox1.Enabled = False
        ButDelete.Visible = True
        ButEdit.Visible = True
        ButEnd.Visible = True
    End Sub
    ''' <summary>
    ''' Shown when Delete is pressed while TextBox1 is empty.
    ''' </summary>
    Sub MessDaten()
        msg1 = ""
        msg2 = GetCaption(idLang, "MS41")
        msg3 = ""
        msgButRight = GetCaption(idLang, "b017")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.Blue
        FrmXmessage.ShowDialog()
    End Sub
    Private Sub ButEnd_Click(sender As Object, e As EventArgs) Handles ButEnd.Click
        OrigName = ""
        Me.Close()
    End Sub

End Class
