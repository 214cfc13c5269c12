Imports System.Data.SQLite
Imports System.IO
Imports LarcomAndYoung.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class Frm01Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backs up the open book into a new time-stamped subfolder of a folder the user picks, and
    ''' remembers that folder in the book.
    ''' </summary>
    Private Sub KeyBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim fnn As Integer
        Dim fn As String
        Dim fnP As String
        fnn = Len(AktualDB)
        ' Drops the last four characters of the file name, e.g. "Cash.abc" gives "Cash". A name
        ' shorter than four characters makes Mid throw.
        fn = Mid(AktualDB, 1, fnn - 4)
        ' SearchFolderBackup leaves ph empty when no folder is chosen, so it is cleared first to
        ' tell a cancel from a choice.
        ph = ""
        SearchTitel = GetCaption(idLang, "l009") + " * " + AktualDB + " * " + vbNewLine + GetCaption(idLang, "Br1")
        SearchPfad = BackupPlatz
        SearchFolderBackup()
        If ph <> "" Then
            BackupPlatz = ph
            sqlite_Cmd = SQLconn1.CreateCommand()
            sqlite_Cmd.CommandText = "Update Besitzer set Backuppfad=@pfad"
            sqlite_Cmd.Parameters.AddWithValue("@pfad", ph)
            ' A failed save of the path is ignored; the chosen folder is still used for this
            ' backup.
            Try
                ' The password is set before Open so the encrypted book can be read.
                SQLconn1.SetPassword(DbPw)
                SQLconn1.Open()
                sqlite_Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            SQLconn1.Close()

            ' Dots replace colons because Windows paths cannot contain colons. Each second gives a
            ' new folder, but File.Copy does not overwrite, so a second backup within the same
            ' second throws.
            fnP = ph + "\" + fn + " " + Format(Now(), "yyyy-MM-dd HH.mm.ss") + "\"
            Dim directoryPath As String = fnP
            Directory.CreateDirectory(directoryPath)
            File.Copy(Mydatabase1, fnP + AktualDB)
            msg1 = GetCaption(idLang, "Backup2")
            msg2 = ""
            msg3 = fnP & vbNewLine & AktualDB
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.DarkGreen
            FrmXmessage.ShowDialog()
        Else
        End If
    End Sub

    Private Sub KeyPasswort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty pws means the book has no password yet, so one is created instead of changed.
        If pws = "" Then
            Frm04NewPW.ShowDialog()
        Else
            Frm04PWchange.ShowDialog()
        End If
    End Sub

    Private Sub KeyNetzwerk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SearchTitel = GetCaption(idLang, "root") & " :" & vbNewLine & OrtEigDat & "CashBooks"
        SearchFolder()
        If ph <> "" Then
            UpdateNW()
            ' The app is restarted so the newly chosen root folder is used from startup; End stops
            ' this process at once.
            Me.Close()
            Application.Restart()
            End
        End If
    End Sub

    Private Sub KeyCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Process.Start("calc.exe")
    End Sub

    Private Sub KeyTeamViewerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FrmTeamViewer.ShowDialog()
    End Sub

    Private Sub KeyNeuesB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frm03NewBook.ShowDialog()
    End Sub

    Private Sub KeyBuchT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frm02Buchtitel.ShowDialog()
    End Sub

    Private Sub KeyBuchL_Click(sender As Object, e As EventArgs)
        Frm04DBrenameDelete.ShowDialog()
    End Sub

    Private Sub Extras_Click(sender As Object, e As EventArgs)

        Try
            'Aktuelle Kassenbuch Version der Website aus WebBrowser1 lesen
            Dim Lnes As String = WebBrowser1.Document.Body.InnerText
            newVersion = RTrim(Lnes)
        Catch ex As Exception
        End Try
        ' An empty or unset version disables the update item.
        If Left(newVersion, 1) = "" Then
            KeyUpdate.Text = "Update - " + GetCaption(idLang, "70")
            KeyUpdate.Enabled = False
            Exit Sub
        End If

        ' Versions are compared as strings, character by character, so both need the same digit
        ' layout to order correctly.
        If newVersion > aVers Then
            KeyUpdate.Text = "Update # " + newVersion
            KeyUpdate.Enabled = True
        ElseIf newVersion = aVers Or newVersion < aktVersion Then
            KeyUpdate.Text = "Update " + GetCaption(idLang, "71")
            KeyUpdate.Enabled = False
        End If
    End Sub

    Private Sub KeyHelp_Click_1(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start(MyHelpFile)
    End Sub

    Private Sub KeyWWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/beschreibung.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/beschreibung.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If idLang = "de" Then
            httpBef = "mailto:software@vendor.example"
        Else
            httpBef = "mailto:software@vendor.example"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/registrierung.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/registrierung.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyRegSchlEin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frm03RegEingeben.ShowDialog()
    End Sub

    Private Sub KeyUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/download.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/download.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyBuchw_Click_1(sender As Object, e As EventArgs)
        ' Toggles the second grid, which is only shown when it has rows.
        If g2.Visible = False And g2.RowCount > 0 Then
            CheckFCP()
            FillG2()
            g2.Visible = True
            ResizeMich()
        Else
            g2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Puk 5 enables all features and follows the saved DateCheck and MoneyCheck choices. Puk 4
    ''' forces the first option of both pairs and locks them. Any other value leaves the menus
    ''' unchanged.
    ''' </summary>
    Sub Ambach()
        If Puk = 5 Then
            Me.KeyRegister.Visible = False
            Me.KeyRegSchlEin.Visible = False
            Me.KeyExport.Enabled = True
            Me.CDein.Enabled = True
            Me.CDaus.Enabled = True
            If DateCheck = 0 Then
                Me.CDein.Checked = True
                Me.CDaus.Checked = False
            Else
                Me.CDein.Checked = False
                Me.CDaus.Checked = True
            End If

            Me.KGein.Enabled = True
            Me.KGaus.Enabled = True
            If MoneyCheck = 0 Then
                Me.KGein.Checked = True
                Me.KGaus.Checked = False
            Else
                Me.KGein.Checked = False
                Me.KGaus.Checked = True
            End If

            Me.KeyNetzwerk.Enabled = True
            Me.Buecher.Enabled = True
            Me.KeyNeuesB.Enabled = True
            Me.KeyBuchT.Enabled = True
            Me.KeyBuchw.Enabled = True
            Me.KeyPasswort.Enabled = True
            Me.KeyNeuesB.Enabled = True
            Me.KeyBuchT.Enabled = True
            Me.CmdSuch.Enabled = True
            Me.CmdAnna.Enabled = True
        ElseIf Puk = 4 Then
            Me.KeyExport.Enabled = True
            Me.CDein.Enabled = False
            Me.CDaus.Enabled = False
            Me.CDein.Checked = True
            Me.CDaus.Checked = False
            Me.KGein.Enabled = False
            Me.KGaus.Enabled = False
            Me.KGein.Checked = True
            Me.KGaus.Checked = False
            Me.KeyNetzwerk.Enabled = True
            Me.Buecher.Enabled = True
            Me.KeyNeuesB.Enabled = False
            Me.KeyBuchT.Enabled = False
            Me.CmdSuch.Enabled = False
            Me.CmdAnna.Enabled = False
        End If
    End Sub

    Sub VorSchliessen()
        ' After a book is deleted there is nothing to save; the flag is reset so the next close
        ' saves normally.
        If GeloeschteDB Then
            GeloeschteDB = False
            Exit Sub
        End If
        If G1.Visible = True Then

            With G1
                ' Takes 21 pixels off the usable width while the grid's second child control is
                ' visible.
                If .Controls.Item(1).Visible = True Then
                    Me.f = .Width - 21
                Else
                    Me.f = .Width
                End If
                Dim aj As Integer = 0
                ' Column widths are saved as percentages of the usable grid width. The ID column
                ' is not saved.
                SpaM1 = .Columns(1).Width / Me.f * 100
                aj = aj + SpaM1
                SpaM2 = .Columns(2).Width / Me.f * 100
                aj = aj + SpaM2
                SpaM3 = .Columns(3).Width / Me.f * 100
                aj = aj + SpaM3
                SpaM4 = .Columns(4).Width / Me.f * 100
                aj = aj + SpaM4
                SpaM5 = .Columns(5).Width / Me.f * 100
                aj = aj + SpaM5
                SpaM6 = .Columns(6).Width / Me.f * 100
                aj = aj + SpaM6
                SpaM7 = .Columns(7).Width / Me.f * 100
                aj = aj + SpaM7
                SpaM8 = .Columns(8).Width / Me.f * 100
                aj = aj + SpaM8
                SpaM9 = .Columns(9).Width / Me.f * 100
                aj = aj + SpaM9
                ' Any rounding shortfall goes to column 3, e.g. percentages summing to 97 add 3 to
                ' it.
                If aj < 100 Then SpaM3 = SpaM3 + (100 - aj)
                Dim spm As String
                ' Each percentage takes three digits, so the string is "sp" followed by 27 digits.
                spm = "sp" + Format(SpaM1, "000") + Format(SpaM2, "000") + Format(SpaM3, "000") + Format(SpaM4, "000") + Format(SpaM5, "000") _
                + Format(SpaM6, "000") + Format(SpaM7, "000") + Format(SpaM8, "000") + Format(SpaM9, "000")
                FensterH = Me.Height
                FensterW = Me.Width
                Dim hh As String = Format(FensterH, "000000")
                Dim ww As String = Format(FensterW, "000000")
                ' For example, 600 by 800 pixels gives "h000600w000800".
                FensterGr = "h" + hh + "w" + ww

                sqlite_Cmd = SQLconn1.CreateCommand()
                sqlite_Cmd.CommandText = "Update Besitzer set SpaltenMain='" & spm & "', Fenstergr='" & FensterGr & "'"
                Try
                    SQLconn1.SetPassword(DbPw)
                    SQLconn1.Open()
                    sqlite_Cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                SQLconn1.Close()
                Compact()
                List1.Items.Clear()
                List2.Items.Clear()
                ' Assigning 0 to the String field stores "0".
                LastNr = 0
                LastDay = Today

            End With
        End If
        GeloeschteDB = False
    End Sub

    Sub SetG()
        With G1
            .Rows.Clear()
            .Refresh()
            ' One empty row remains until FillG1 loads the entries.
            .RowCount = 1
            .Columns(0).HeaderText = "ID"
            .Columns(1).HeaderText = GetCaption(idLang, "l119")  ' "Datum"
            .Columns(2).HeaderText = GetCaption(idLang, 40) ' "Zahlung"
            .Columns(3).HeaderText = GetCaption(idLang, 41) ' "Beleg-Nr"
            .Columns(4).HeaderText = GetCaption(idLang, 54) ' "Konto"
            .Columns(5).HeaderText = "%"
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter     ' Spaltenköpfe zentrieren
            .Columns(6).HeaderText = MWStBez
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).HeaderText = GetCaption(idLang, "Lagin")
            .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).HeaderText = GetCaption(idLang, 44) ' "Einnahme"
            .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(9).HeaderText = GetCaption(idLang, 45) ' "Ausgabe"
            .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        FillG1()
    End Sub

End Class
