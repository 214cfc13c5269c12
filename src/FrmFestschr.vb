''' <summary>
''' Shows and saves a three-way setting held in the shared Fest value, where 0, 1 and 2 each map to
''' one radio button. Loading ticks the matching button; saving maps the ticked button back and
''' writes it to column Bes2 of every Besitzer row.
''' </summary>
Public Class FrmFestschr
    Private Sub FrmFestschr_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = GetCaption(idLang, "Data01") & " " & GetCaption(idLang, "Dblock")
        lblUeberschr.Text = Text
        RBask.Text = GetCaption(idLang, "DblockRB2")
        RBalways.Text = GetCaption(idLang, "DblockRB1")
        RBnotmoreask.Text = GetCaption(idLang, "DblockRB3")
        ButSave.Text = GetCaption(idLang, "b002")
        ButHelp.Text = GetCaption(idLang, "08")
        BackColor = Color.FromArgb(CInt(Fensterfarbe))

        ' A Fest outside 0 to 2 selects no button here, and saving then keeps that value unless a
        ' button gets ticked.
        If Fest = 1 Then
            RBalways.Checked = True
        ElseIf Fest = 0 Then
            RBask.Checked = True
        ElseIf Fest = 2 Then
            RBnotmoreask.Checked = True
        End If
    End Sub

    Private Sub ButSave_Click(sender As Object, e As EventArgs) Handles ButSave.Click
        If RBalways.Checked Then
            Fest = 1
        ElseIf RBask.Checked Then
            Fest = 0
        ElseIf RBnotmoreask.Checked Then
            Fest = 2
        End If

        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_Cmd.CommandText = "Update Besitzer set Bes2 = '" & CStr(Fest) & "'"
        Try
            ' The password is set before each Open because the connection is closed again after
            ' every write.
            SQLconn1.SetPassword(DbPw)
            SQLconn1.Open()
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The message says the choice was not saved, and the dialog stays open.
            SQLconn1.Close()
            MsgBox("Error on write" & vbCr & ex.Message)
            Exit Sub
        End Try
        ' Only a successful write closes the dialog.
        SQLconn1.Close()
        Close()
    End Sub

    Private Sub ButHelp_Click(sender As Object, e As EventArgs) Handles ButHelp.Click
        System.Diagnostics.Process.Start(MyHelpFile)
    End Sub
End Class
