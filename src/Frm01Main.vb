' Runs the main window of a cash book program, where one password-protected SQLite book at a time
' is opened, shown, edited and closed. Form_Load picks one of three starts: the first-start
' screen, opening the only book, or the list of books. OeffneEinBuch then loads the book into the
' grid and labels. New and edited bookings go from the entry fields through CmdSave into table
' cb2, and GridNeu redraws the view. Settings are written to table Besitzer, and every close runs
' VorSchliessen, which locks bookings and saves column shares and window size. All steps share
' module-wide state such as SQLconn1, DbPw, ph and the msg1 to msg3 texts, and each database step
' opens SQLconn1 with SetPassword and closes it again.
Imports System.Data.SQLite
Imports System.IO
Imports LarcomAndYoung.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class Frm01Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the open book file into a new folder under the backup place the user picks, and
    ''' stores that place in Besitzer as the next default.
    ''' </summary>
    Private Sub KeyBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyBackup.Click
        Dim fn As String
        Dim fnP As String
        ' Drops the last four characters, the extension, from the file name; for example
        ' "Kasse.Cdb" gives "Kasse", which names the backup folder.
        fn = Mid(AktualDB, 1, Len(AktualDB) - 4)
        ' SearchFolderBackup leaves ph empty when nothing is chosen, so ph is cleared first and
        ' the If below stands for a cancel.
        ph = ""
        SearchTitel = GetCaption(idLang, "l009") + " * " + AktualDB + " * " + vbNewLine + GetCaption(idLang, "Br1")
        SearchPfad = BackupPlatz
        SearchFolderBackup()
        If ph <> "" Then
            BackupPlatz = ph
            sqlite_Cmd = SQLconn1.CreateCommand()
            sqlite_Cmd.CommandText = "Update Besitzer set Backuppfad=@pfad"
            sqlite_Cmd.Parameters.AddWithValue("@pfad", ph)
            Try
                ' A failure to store the path is swallowed here, and the copy below still goes
                ' ahead; Close sits outside the Try so it runs either way.
                SQLconn1.SetPassword(DbPw)
                SQLconn1.Open()
                sqlite_Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            SQLconn1.Close()

            ' The folder name is the book name plus a timestamp with dots instead of colons, which
            ' Windows does not allow in file names. A new folder per second keeps File.Copy from
            ' meeting an existing target.
            fnP = ph + "\" + fn + " " + Format(Now(), "yyyy-MM-dd HH.mm.ss") + "\"
            Directory.CreateDirectory(fnP)
            File.Copy(Mydatabase1, fnP + AktualDB)
            msg1 = GetCaption(idLang, "Backup2")
            msg2 = ""
            ' The confirmation shows the folder and the file name on two lines, on a dark green
            ' single-button FrmXmessage.
            msg3 = fnP & vbNewLine & AktualDB
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.DarkGreen
            FrmXmessage.ShowDialog()
        Else
        End If
    End Sub

    Private Sub KeyPasswort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyPasswort.Click
        ' An empty pws means the book has no password yet, so one is set instead of changed.
        If pws = "" Then
            Frm04NewPW.ShowDialog()
        Else
            Frm04PWchange.ShowDialog()
        End If
    End Sub

    Private Sub KeyNetzwerk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyNetzwerk.Click
        ' Builds the title of the folder dialog from a caption and the default CashBooks folder
        ' under OrtEigDat.
        SearchTitel = GetCaption(idLang, "root") & " :" & vbNewLine & OrtEigDat & "CashBooks"
        ' SearchFolder leaves ph as it was on a cancel, so it is cleared first.
        ph = ""
        SearchFolder()
        If ph <> "" Then
            ' The chosen folder is written to Netzwerk.txt, and Form_Load reads it on the next
            ' start. Close runs FormClosing, and so VorSchliessen, before the restart ends this
            ' instance.
            UpdateNW()
            Me.Close()
            Application.Restart()
            End
        End If
    End Sub

    Private Sub KeyCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KeyCalc.Click
        Process.Start("calc.exe")
    End Sub

    Private Sub KeyTeamViewerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeyTeamViewerToolStripMenuItem.Click
        FrmTeamViewer.ShowDialog()
    End Sub

    Private Sub KeyNeuesB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyNeuesB.Click
        Frm03NewBook.ShowDialog()
    End Sub

    Private Sub KeyBuchT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyBuchT.Click
        Frm02Buchtitel.ShowDialog()
    End Sub

    Private Sub KeyBuchL_Click(sender As Object, e As EventArgs) Handles KeyBuchL.Click
        Frm04DBrenameDelete.ShowDialog()
    End Sub

    Private Sub Extras_Click(sender As Object, e As EventArgs) Handles Extras.Click

        ' Any failure to read the page text is ignored, and newVersion keeps whatever it held
        ' before.
        Try
            'Aktuelle Kassenbuch Version der Website aus WebBrowser1 lesen
            newVersion = RTrim(WebBrowser1.Document.Body.InnerText)
        Catch ex As Exception
        End Try
        ' Left of an empty or unset string gives "", so no version text at all disables the update
        ' item.
        If Strings.Left(newVersion, 1) = "" Then
            KeyUpdate.Text = "Update - " + GetCaption(idLang, "70")
            KeyUpdate.Enabled = False
            Exit Sub
        End If

        ' The versions are compared as strings. If neither branch matches, KeyUpdate keeps its
        ' previous text and state.
        If newVersion > aVers Then
            KeyUpdate.Text = "Update # " + newVersion
            KeyUpdate.Enabled = True
        ElseIf newVersion = aVers Or newVersion < aktVersion Then
            KeyUpdate.Text = "Update " + GetCaption(idLang, "71")
            KeyUpdate.Enabled = False
        End If
    End Sub

    Private Sub KeyHelp_Click(sender As Object, e As EventArgs) Handles KeyHelp.Click
        System.Diagnostics.Process.Start(MyHelpFile)
    End Sub

    Private Sub KeyWWW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Keywww.Click
        ' German pages for "de", the English ones for every other language.
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/beschreibung.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/beschreibung.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyMail.Click
        If idLang = "de" Then
            httpBef = "mailto:software@vendor.example"
        Else
            httpBef = "mailto:software@vendor.example"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyRegister.Click
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/registrierung.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/registrierung.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyRegSchlEin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyRegSchlEin.Click
        Frm03RegEingeben.ShowDialog()
    End Sub

    Private Sub KeyUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyUpdate.Click
        If idLang = "de" Then
            httpBef = "http://www.vendor.example/de/kassenbuch/download.html"
        Else
            httpBef = "http://www.vendor.example/en/kassenbuch/download.html"
        End If
        System.Diagnostics.Process.Start(httpBef)
    End Sub

    Private Sub KeyBuchw_Click(sender As Object, e As EventArgs) Handles KeyBuchw.Click
        ' Toggles the list of books. It is only shown when g2 already has rows, and it is refilled
        ' and sized before it appears.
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
    ''' Sets the menus to the licence level in Puk. With 5 everything is enabled and the warning
    ''' switches follow DateCheck and MoneyCheck. With 4 the switches are forced on and locked, and
    ''' new book, titles, search and analysis are disabled. Any other Puk value leaves the controls
    ''' as they are.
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

    ''' <summary>
    ''' Saves the open book's state on every close: it locks bookings, stores column shares and
    ''' window size in Besitzer, compacts, and resets the entry helpers. After a book is deleted,
    ''' GeloeschteDB makes it skip everything once.
    ''' </summary>
    Sub VorSchliessen()
        If GeloeschteDB Then
            GeloeschteDB = False
            Exit Sub
        End If
        If G1.Visible = True Then

            With G1
                ' When the grid's child control at index 1 is visible, 21 pixels are taken off the
                ' width. ResizeMich uses the same rule, so the shares saved here come back to the
                ' same widths.
                If .Controls.Item(1).Visible = True Then
                    Me.GridBreite = .Width - 21
                Else
                    Me.GridBreite = .Width
                End If
                Dim aj As Integer = 0
                ' Each column's share is its width in percent of GridBreite; for example 120
                ' pixels of 1000 gives 12, written below as "012".
                SpaM1 = .Columns(1).Width / Me.GridBreite * 100
                aj = aj + SpaM1
                SpaM2 = .Columns(2).Width / Me.GridBreite * 100
                aj = aj + SpaM2
                SpaM3 = .Columns(3).Width / Me.GridBreite * 100
                aj = aj + SpaM3
                SpaM4 = .Columns(4).Width / Me.GridBreite * 100
                aj = aj + SpaM4
                SpaM5 = .Columns(5).Width / Me.GridBreite * 100
                aj = aj + SpaM5
                SpaM6 = .Columns(6).Width / Me.GridBreite * 100
                aj = aj + SpaM6
                SpaM7 = .Columns(7).Width / Me.GridBreite * 100
                aj = aj + SpaM7
                SpaM8 = .Columns(8).Width / Me.GridBreite * 100
                aj = aj + SpaM8
                SpaM9 = .Columns(9).Width / Me.GridBreite * 100
                aj = aj + SpaM9
                ' Rounding can leave the shares short of 100; the rest goes to column 3, the
                ' description. A sum above 100 is left unchanged.
                If aj < 100 Then SpaM3 = SpaM3 + (100 - aj)
                Dim spm As String
                ' Nine three-digit shares after "sp", 29 characters in all, for the SpaltenMain
                ' field of Besitzer.
                spm = "sp" + Format(SpaM1, "000") + Format(SpaM2, "000") + Format(SpaM3, "000") + Format(SpaM4, "000") + Format(SpaM5, "000") _
                + Format(SpaM6, "000") + Format(SpaM7, "000") + Format(SpaM8, "000") + Format(SpaM9, "000")
                FensterH = Me.Height
                FensterW = Me.Width
                Dim hh As String = Format(FensterH, "000000")
                Dim ww As String = Format(FensterW, "000000")
                ' For example a height of 575 and a width of 1024 give "h000575w001024".
                FensterGr = "h" + hh + "w" + ww

                ' Locking comes before the settings update, so its question, if Fest asks one,
                ' appears while the book is still open.
                Festschreiben()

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
                ' The description and category lists, the last receipt number and the last date
                ' start fresh for the next book.
                List1.Items.Clear()
                List2.Items.Clear()
                LastNr = 0
                LastDay = Today

            End With
        End If
        GeloeschteDB = False
    End Sub

    ''' <summary>
    ''' Clears the grid, gives the ten columns their captions from the current language, and fills
    ''' it through FillG1. Column 0 holds the booking ID, which OffeneBuchung reads and ResizeMich
    ''' hides.
    ''' </summary>
    Sub SetG()
        With G1
            .Rows.Clear()
            .Refresh()
            .RowCount = 1
            .Columns(0).HeaderText = "ID"
            .Columns(1).HeaderText = GetCaption(idLang, "l119")  ' "Datum"
            .Columns(2).HeaderText = GetCaption(idLang, 40) ' "Beleg-Nr."
            .Columns(3).HeaderText = GetCaption(idLang, 41) ' "Beschreibung"
            .Columns(4).HeaderText = GetCaption(idLang, 54) ' "Kategorie"
            .Columns(5).HeaderText = "%"
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter     ' Spaltenköpfe zentrieren
            ' The tax column is captioned with MWStBez, so KeyBezMWSt_Click calls GridNeu after it
            ' is changed.
            .Columns(6).HeaderText = MWStBez
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(7).HeaderText = GetCaption(idLang, "Lagin")
            .Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(8).HeaderText = GetCaption(idLang, 44) ' "Ausgabe"
            .Columns(8).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(9).HeaderText = GetCaption(idLang, 45) ' "Bestand"
            .Columns(9).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        FillG1()
    End Sub

    ' The languages Main1 accepts, in the order CBLanguage lists them.
    Private ReadOnly Sprachen() As String = {"de", "en", "th", "it", "fr", "es", "pt", "tr", "no", "sv", "sr", "ru"}
    ''' <summary>
    ''' Display names in the same order as Sprachen; CBLanguage index n stands for Sprachen(n).
    ''' </summary>
    Private ReadOnly SprachNamen() As String = {"Deutsch", "English", "ไทย", "Italiano", "Français", "Español", "Português", "Türkçe", "Norsk", "Svenska", "Srpski", "Русский"}

    Private Sub Frm01Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Main1 runs before Netzwerk.txt is read, so a books folder saved there overrides the one
        ' Main1 sets.
        Main1()
        ' A books folder chosen under KeyNetzwerk replaces the default one.
        If File.Exists(OrtEigDat & "Netzwerk.txt") Then OrtEigBooks = File.ReadAllText(OrtEigDat & "Netzwerk.txt").Trim()
        ' Nothing of a book shows until one is opened.
        ClearScreen()
        If CheckFCP() = False Then
            ' First start: no readable book yet, so the language is chosen and a book is made.
            MenuStrip1.Visible = False
            PictureBox1.Visible = True
            LblFullPfad.Text = OrtEigBooks
            CBLanguage.Items.Clear()
            CBLanguage.Items.AddRange(SprachNamen)
            GPLanguage.Visible = True
            ' IndexOf gives -1 for a language not in Sprachen, which leaves the box without a
            ' selection; the change handler ignores that case.
            CBLanguage.SelectedIndex = Array.IndexOf(Sprachen, idLang)
            CaptionX(Me)
            CaptionMenu()
            ResizeMich()
        ElseIf AnzBook = 1 Then
            ' With exactly one book, it opens directly instead of showing the list.
            Mydatabase1 = Mydatabase3
            OeffneEinBuch()
        Else
            FensterNeuAufbauen()
        End If
    End Sub

    Private Sub CBLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBLanguage.SelectedIndexChanged
        ' Covers the cleared or unselected box, for example after Items.Clear above.
        If CBLanguage.SelectedIndex < 0 Then Exit Sub
        strLang = Sprachen(CBLanguage.SelectedIndex)
        ' Main1 reloads the captions for strLang, and both caption passes redraw the first-start
        ' screen in that language.
        Main1()
        CaptionX(Me)
        CaptionMenu()
    End Sub

    Private Sub CmdMakeDB_Click(sender As Object, e As EventArgs) Handles CmdMakeDB.Click
        ' An empty name keeps the focus in the box and creates nothing.
        If TbDBname.Text = "" Then TbDBname.Focus() : Exit Sub
        SQLdbName = TbDBname.Text & ".Cdb"
        ph = ""
        ' neuesBuch = 1 marks the creation of a new book, unlike the address edit, which sets 0.
        neuesBuch = 1
        NeueSQLerstellen()
        ' When NeueSQLerstellen leaves NeuerDateiname at this marker value, nothing more is done
        ' and the screen stays as it is.
        If NeuerDateiname = "GoToEndexxxxxxxxxxxxxxxxxxxxxxxxxxxx" Then Exit Sub
        GroupBox4.Visible = False
        PictureBox1.Visible = False
        ' The file list is read again before the new book, named in Mydatabase4, is opened.
        CheckFCP()
        Mydatabase1 = Mydatabase4
        OeffneEinBuch()
    End Sub

    Private Sub g2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles g2.CellClick
        ' Header clicks have row index -1, and rows without a file name in column 1 are ignored.
        If e.RowIndex < 0 OrElse g2.Rows(e.RowIndex).Cells(1).Value Is Nothing Then Exit Sub
        ' A book still open is saved and closed first.
        If G1.Visible Then VorSchliessen()
        ' Column 1 holds the file name, which is joined to the books folder to give the path that
        ' OeffneEinBuch opens.
        Mydatabase1 = OrtEigBooks & "\" & g2.Rows(e.RowIndex).Cells(1).Value
        g2.Visible = False
        OeffneEinBuch()
    End Sub

    ''' <summary>
    ''' Opens the book in Mydatabase1: owner data, start password, grid, labels, columns and window
    ''' size. A wrong or cancelled password leads back to the list of books.
    ''' </summary>
    Public Sub OeffneEinBuch()
        MainDB()
        Besitzer()
        ' AktualDB keeps only the file name, which backup and the dialog titles use.
        AktualDB = Path.GetFileName(Mydatabase1)
        ' A password proven just before (an imported book's, Frm04PWimport) is not asked again.
        If pws <> "" And PWok = False Then
            Frm04PWstart.ShowDialog()
            ' A failed or cancelled start password returns to the list of books and shows nothing
            ' of this book.
            If PWok = False Then
                FensterNeuAufbauen()
                Exit Sub
            End If
        End If
        ' PWok is reset, so the next book opened asks for its password again.
        PWok = False
        GPLanguage.Visible = False : GroupBox1.Visible = False : GroupBox2.Visible = False : GroupBox4.Visible = False
        g2.Visible = False : PictureBox1.Visible = False
        SetG()
        ' Unless FensterGr is "2", the window is made normal and given FensterH and FensterW.
        If FensterGr <> "2" Then
            WindowState = FormWindowState.Normal
            Height = FensterH
            Width = FensterW
        End If
        ' Fensterfarbe holds a colour as the text of its ARGB integer, as KeyFarbbox_Click stores
        ' it.
        BackColor = Color.FromArgb(CInt(Fensterfarbe))
        LblName1und2.Text = Name1 & " " & Name2
        LblAdresse.Text = Street & ", " & PLZ & " " & Ort
        LblBestand.Text = GetCaption(idLang, 45) & ":  " & SumRest
        LblDatum.Text = Format(Today, "D")
        LblDB.Text = GetCaption(idLang, "db") & " = " & Mydatabase1
        G1.Visible = True : MenuStrip1.Visible = True : LblBooktitel.Visible = True : LblDatum.Visible = True
        LblName1und2.Visible = True : LblAdresse.Visible = True : LblBestand.Visible = True : LblDB.Visible = True
        CmdNew.Visible = True : CmdSuch.Visible = True : CmdAnna.Visible = True : CmdClose.Visible = True
        CaptionX(Me)
        CaptionMenu()
        ' MenuFlags runs before Ambach, so for Puk 4 Ambach's forced switch settings win.
        MenuFlags()
        Ambach()
        CheckIst()
        Titel()
        ResizeMich()
        Hilfedatei()
        hlpCHMlocal.HelpNamespace = MyHelpFile
    End Sub

    ''' <summary>
    ''' Hides the open book's view: grid, labels, entry fields and buttons.
    ''' </summary>
    Public Sub ClearScreen()
        ' The book title text is also emptied, not just hidden, so no old title shows before Titel
        ' sets it again.
        G1.Visible = False : LblBooktitel.Text = "" : LblBooktitel.Visible = False
        LblBestand.Visible = False : LblDB.Visible = False : LblDatum.Visible = False
        LblName1und2.Visible = False : LblAdresse.Visible = False
        For Each c As Control In New Control() {TxtLfNr, DT1, TxtBeschreibung, TxtKateg, TxtVat, TxtEingang, TxtAusgang, Lid,
            Label14, Label15, Label18, Label19, Label20, Label21, Label22, List1, List2, CmdSave, CmdCancel,
            CmdNew, CmdEdit, CmdDel, CmdPrint, CmdSuch, CmdAnna}
            c.Visible = False
        Next
    End Sub

    Public Sub Titel()
        LblBooktitel.Text = Booktitel
        ' Without a custom KBTitel the window caption is the program caption plus aktVersion,
        ' followed by the book title.
        Text = IIf(KBTitel = "", GetCaption(idLang, "38") & "  " & aktVersion, KBTitel) & "  -  " & Booktitel
    End Sub

    ''' <summary>
    ''' Texts of the menus and of the controls inside the group boxes, which CaptionX does not reach.
    ''' </summary>
    Public Sub CaptionMenu()
        ' The group boxes are passed to CaptionX one by one. The fixed texts set afterwards
        ' override whatever CaptionX gave those controls.
        For Each gb As Control In New Control() {GPLanguage, GroupBox1, GroupBox2, GroupBox3, GroupBox4}
            CaptionX(gb)
        Next
        GPLanguage.Text = GetCaption(idLang, "st01") : LblWelcome.Text = GetCaption(idLang, "st02")
        LblFGS.Text = GetCaption(idLang, "st03") : ButLangSave.Text = GetCaption(idLang, "j002")
        ' The three setup group boxes share one caption, numbered "# 1" to "# 3".
        GroupBox1.Text = GetCaption(idLang, "st04") & " # 1" : Label3.Text = GetCaption(idLang, "st05")
        LblCanImport.Text = GetCaption(idLang, "st06") : CmdWeiter1.Text = GetCaption(idLang, "50")
        CmdImport.Text = GetCaption(idLang, "Import")
        GroupBox2.Text = GetCaption(idLang, "st04") & " # 2" : GroupBox3.Text = ""
        Label6.Text = GetCaption(idLang, "st07") : CmdWeiter2.Text = GetCaption(idLang, "st08")
        GroupBox4.Text = GetCaption(idLang, "st04") & " # 3" : Label33.Text = GetCaption(idLang, "st09")
        Label32.Text = GetCaption(idLang, "st10") : Label30.Text = GetCaption(idLang, "13")
        CmdMakeDB.Text = GetCaption(idLang, "st11")
        keyDatei.Text = GetCaption(idLang, "mn01") : KeyLockData.Text = GetCaption(idLang, "Dblock")
        KeyExport.Text = GetCaption(idLang, "Export") : KeyImport.Text = GetCaption(idLang, "Import") & " (.Cdb)"
        KeyImport2.Text = GetCaption(idLang, "Import") & " (.fcp)" : KeyExit.Text = GetCaption(idLang, "mn02")
        keyZubehoer.Text = GetCaption(idLang, "mn03") : keyLanguage.Text = GetCaption(idLang, "mn04")
        ' Items whose caption key is in Tag take their text through it; the others use fixed keys.
        KeyCurr.Text = GetCaption(idLang, KeyCurr.Tag) : KeyStand.Text = GetCaption(idLang, KeyStand.Tag)
        ' Each currency caption starts with its symbol followed by a space, which KeyEuro_Click
        ' splits off as the currency.
        KeyEuro.Text = "€  Euro" : KeyDollar.Text = "$  Dollar" : KeyBth.Text = "฿  Baht" : KeyEngland.Text = "£  Pound"
        KeySwiss.Text = "CHF  Franken" : KeyAussi.Text = "A$  Dollar" : KeyDanmark.Text = "kr  Krone" : KeyRuss.Text = "₽  Rubel"
        KeyTurkey.Text = GetCaption(idLang, KeyTurkey.Tag) : KeyJapan.Text = "¥  Yen" : KeyChina.Text = "元  Yuan"
        KeyOhne.Text = GetCaption(idLang, KeyOhne.Tag)
        KeyFarbe.Text = GetCaption(idLang, "mn05") : KeyFarbbox.Text = GetCaption(idLang, "mn06")
        KeyOrigFarbe.Text = GetCaption(idLang, "mn07") : KeyBezMWSt.Text = GetCaption(idLang, "mn08")
        CheckDa.Text = GetCaption(idLang, "mn09") : WarnKeinGeld.Text = GetCaption(idLang, WarnKeinGeld.Tag)
        ' The date and money switches share the same on and off captions.
        CDein.Text = GetCaption(idLang, "mn10") : KGein.Text = CDein.Text
        CDaus.Text = GetCaption(idLang, "mn11") : KGaus.Text = CDaus.Text
        OrigSize.Text = GetCaption(idLang, OrigSize.Tag) : Voll.Text = GetCaption(idLang, "mn12")
        Org.Text = GetCaption(idLang, Org.Tag) : KeyAdresse.Text = GetCaption(idLang, "mn13")
        KeyBackup.Text = GetCaption(idLang, "mn14") : KeyPasswort.Text = GetCaption(idLang, "mn15")
        KeyNetzwerk.Text = GetCaption(idLang, "mn16") : KeyCalc.Text = GetCaption(idLang, "mn17")
        KeyTeamViewerToolStripMenuItem.Text = GetCaption(idLang, "72")
        Buecher.Text = GetCaption(idLang, "mn18") : KeyNeuesB.Text = GetCaption(idLang, "50")
        KeyBuchT.Text = GetCaption(idLang, "mn19") : KeyBuchL.Text = GetCaption(idLang, "mn20")
        KeyHelp.Text = GetCaption(idLang, "08") : Keywww.Text = GetCaption(idLang, "mn21")
        KeyMail.Text = GetCaption(idLang, "mn22") : KeyRegister.Text = GetCaption(idLang, "mn23")
        KeyRegSchlEin.Text = GetCaption(idLang, "mn24") : KeyBuchw.Text = GetCaption(idLang, "mn25")
        Label15.Text = GetCaption(idLang, "l119") : Label14.Text = GetCaption(idLang, 40)
        Label18.Text = GetCaption(idLang, 41) : Label19.Text = GetCaption(idLang, 54) : Label20.Text = "%"
        Label21.Text = GetCaption(idLang, "Lagin") : Label22.Text = GetCaption(idLang, 44)
    End Sub

    ''' <summary>
    ''' Ticks the language item of idLang (the items of languages Main1 does not keep stand for
    ''' English) and the items of the two warning switches.
    ''' </summary>
    Public Sub MenuFlags()
        KeyDeu.Checked = (idLang = "de") : KeyEng.Checked = (idLang = "en") : KeyItal.Checked = (idLang = "it")
        KeySerb.Checked = (idLang = "sr") : KeyThai.Checked = (idLang = "th") : KeyFrench.Checked = (idLang = "fr")
        KeySpain.Checked = (idLang = "es") : KeyPort.Checked = (idLang = "pt") : KeyTurk.Checked = (idLang = "tr")
        KeyNorge.Checked = (idLang = "no") : KeySweden.Checked = (idLang = "sv") : KeyRus.Checked = (idLang = "ru")
        ' A DateCheck or MoneyCheck other than 0 or 1 leaves both items of that pair unticked.
        CDein.Checked = (DateCheck = 0) : CDaus.Checked = (DateCheck = 1)
        KGein.Checked = (MoneyCheck = 0) : KGaus.Checked = (MoneyCheck = 1)
    End Sub

    ''' <summary>
    ''' Sizes and centres the book list, centres the visible group boxes, and gives the grid's columns their saved
    ''' shares (SpaM1 to SpaM9, in percent) of its usable width, as VorSchliessen measures them.
    ''' </summary>
    Public Sub ResizeMich()
        ' Everything is laid out from the client area, not from the outer window size.
        InnenBreite = ClientSize.Width
        InnenHoehe = ClientSize.Height
        If g2.Visible Then
            ' The book list takes three fifths of the width and the height of its rows.
            g2.Width = CInt(InnenBreite * 0.6)
            ' The height is the header plus one template height per row plus 4, capped at 40
            ' pixels less than the client height. For 5 rows of 22 under a 25 header this gives
            ' 139.
            g2.Height = Math.Min(InnenHoehe - 40, g2.ColumnHeadersHeight + g2.RowCount * g2.RowTemplate.Height + 4)
            ' For a client width of 1000 the list is 600 wide: 210 and 240 for columns 1 and 2,
            ' and 146 for column 3 after a 4-pixel margin.
            g2.Columns(1).Width = CInt(g2.Width * 0.35)
            g2.Columns(2).Width = CInt(g2.Width * 0.4)
            g2.Columns(3).Width = g2.Width - g2.Columns(1).Width - g2.Columns(2).Width - 4
        End If
        For Each gb As Control In New Control() {GPLanguage, GroupBox1, GroupBox2, GroupBox4, g2}
            ' Only the visible boxes are centred; hidden ones keep their place.
            If gb.Visible Then gb.Location = New Point(CInt((InnenBreite - gb.Width) / 2), CInt((InnenHoehe - gb.Height) / 2))
        Next
        ' With no book open there are no grid columns to size.
        If G1.Visible = False Then Exit Sub
        With G1
            ' The ID column only serves the code; it takes no share.
            .Columns(0).Visible = False
            If .Controls.Item(1).Visible = True Then
                Me.GridBreite = .Width - 21
            Else
                Me.GridBreite = .Width
            End If
            ' Each column gets its share of GridBreite, and 5 pixels at least, so a share of 0
            ' never hides a column; for example 30 percent of 979 gives 294.
            .Columns(1).Width = Math.Max(5, CInt(Me.GridBreite * SpaM1 / 100))
            .Columns(2).Width = Math.Max(5, CInt(Me.GridBreite * SpaM2 / 100))
            .Columns(3).Width = Math.Max(5, CInt(Me.GridBreite * SpaM3 / 100))
            .Columns(4).Width = Math.Max(5, CInt(Me.GridBreite * SpaM4 / 100))
            .Columns(5).Width = Math.Max(5, CInt(Me.GridBreite * SpaM5 / 100))
            .Columns(6).Width = Math.Max(5, CInt(Me.GridBreite * SpaM6 / 100))
            .Columns(7).Width = Math.Max(5, CInt(Me.GridBreite * SpaM7 / 100))
            .Columns(8).Width = Math.Max(5, CInt(Me.GridBreite * SpaM8 / 100))
            .Columns(9).Width = Math.Max(5, CInt(Me.GridBreite * SpaM9 / 100))
        End With
    End Sub

    ' SizeChanged follows Resize, on which ReSize2 scales the grid.
    Private Sub Frm01Main_Resize(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Minimized windows are skipped, since their client area would give zero or negative
        ' sizes.
        If WindowState <> FormWindowState.Minimized Then ResizeMich()
    End Sub

    ''' <summary>
    ''' Selects the last booking, shows it, and keeps its number in LastNr.
    ''' </summary>
    Public Sub G1GoLast()
        With G1
            ' An empty grid has no last booking, and LastNr keeps its value.
            If .RowCount = 0 Then Exit Sub
            .CurrentCell = .Rows(.RowCount - 1).Cells(1)
            .FirstDisplayedScrollingRowIndex = .RowCount - 1
            ' Column 2 holds the receipt number; CmdNew proposes Val(LastNr) + 1 for the next
            ' booking.
            LastNr = CStr(.Rows(.RowCount - 1).Cells(2).Value)
        End With
    End Sub

    ''' <summary>
    ''' Called after an import with Puk 5: the list of books takes the imported book in.
    ''' </summary>
    Public Sub BuecherlisteNeu()
        FillG2()
        CheckIst()
    End Sub

    ''' <summary>
    ''' Keeps the folder chosen under KeyNetzwerk (ph) as the books folder for the next start.
    ''' </summary>
    Public Sub UpdateNW()
        ' Form_Load reads this file on the next start and uses its text, trimmed, as OrtEigBooks.
        File.WriteAllText(OrtEigDat & "Netzwerk.txt", ph)
    End Sub

    ''' <summary>
    ''' The exit menu item and the close button share this handler; both go through FormClosing.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles CmdClose.Click, KeyExit.Click
        Close()
    End Sub

    Private Sub Frm01Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including the restart from KeyNetzwerk, saves the open book first.
        VorSchliessen()
    End Sub

    ''' <summary>
    ''' Shows or hides the entry fields of a booking; the buttons of the grid take their place again.
    ''' </summary>
    Private Sub EingabeZeigen(ByVal sichtbar As Boolean)
        For Each c As Control In New Control() {TxtLfNr, DT1, TxtBeschreibung, TxtKateg, TxtVat, TxtEingang, TxtAusgang,
            Label14, Label15, Label18, Label19, Label20, Label21, Label22, List1, List2, CmdSave, CmdCancel}
            c.Visible = sichtbar
        Next
        ' New is offered only while no entry is open, so two entries never stand at once.
        CmdNew.Visible = Not sichtbar
        ' Edit, delete and print need bookings; FillG1 enables KeyLockData only when there are some.
        CmdEdit.Visible = Not sichtbar And KeyLockData.Enabled
        CmdDel.Visible = CmdEdit.Visible
        CmdPrint.Visible = CmdEdit.Visible
    End Sub

    Private Sub Meldung(ByVal text As String, ByVal farbe As Color)
        ' Only msg2 carries the text; the title and detail lines stay empty.
        msg1 = "" : msg2 = text : msg3 = ""
        msgButRight = GetCaption(idLang, "j002")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = farbe
        FrmXmessage.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks through FrmXmessage: True when its left button (ja) is chosen, False on cancel.
    ''' </summary>
    Private Function Frage(ByVal titel As String, ByVal text As String, ByVal ja As String, ByVal farbe As Color) As Boolean
        msg1 = titel : msg2 = text : msg3 = ""
        msgButLeft = ja
        msgButRight = GetCaption(idLang, "b004")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = True
        ' Set before the dialog so that closing it without the left button counts as a no.
        MsgOK = False
        FrmXmessage.BackColor = farbe
        FrmXmessage.ShowDialog()
        ' The left button is hidden again, so later single-button messages do not show it.
        FrmXmessage.ButLeft.Visible = False
        Return MsgOK
    End Function

    ''' <summary>
    ''' Refills the grid and the balance after a change.
    ''' </summary>
    Private Sub GridNeu()
        SetG()
        ' The balance label is written after SetG, which refills the grid and so SumRest with it.
        LblBestand.Text = GetCaption(idLang, 45) & ":  " & SumRest
        ResizeMich()
    End Sub

    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click
        ' An empty Lid makes CmdSave take ID 0 and insert a new row instead of updating one.
        Lid.Text = ""
        ' Val reads the leading number of LastNr, so "17" gives 18, and text without a leading
        ' number gives 1.
        TxtLfNr.Text = CStr(Val(LastNr) + 1)
        DT1.Value = CDate(LastDay)
        TxtBeschreibung.Text = "" : TxtKateg.Text = "" : TxtVat.Text = "" : TxtEingang.Text = "" : TxtAusgang.Text = ""
        EingabeZeigen(True)
        TxtBeschreibung.Focus()
    End Sub

    ''' <summary>
    ''' The ID of the selected booking, or 0 when the grid has none. A booking on or before Lockdate
    ''' is refused with a message, and 0 is returned too.
    ''' </summary>
    Private Function OffeneBuchung() As Integer
        ' No current row, or a row without an ID such as an empty new row, gives 0 quietly.
        If G1.CurrentRow Is Nothing OrElse G1.CurrentRow.Cells(0).Value Is Nothing Then Return 0
        ' A booking dated on Lockdate itself counts as locked as well.
        If CDate(G1.CurrentRow.Cells(1).Value) <= Lockdate Then
            Meldung(GetCaption(idLang, "bu05"), Color.Red)
            Return 0
        End If
        Return CInt(G1.CurrentRow.Cells(0).Value)
    End Function

    Private Sub CmdEdit_Click(sender As Object, e As EventArgs) Handles CmdEdit.Click
        Dim id As Integer = OffeneBuchung()
        If id = 0 Then Exit Sub
        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_Cmd.CommandText = "SELECT * FROM cb2 WHERE ID = @id"
        sqlite_Cmd.Parameters.AddWithValue("@id", id)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ' The row is read by its ID, with the ID passed as a parameter. Exactly one row is
        ' expected, and only the first is used.
        sqlR = sqlite_Cmd.ExecuteReader()
        sqlR.Read()
        Lid.Text = CStr(id)
        TxtLfNr.Text = sqlR("lfdNr").ToString
        DT1.Value = StringToDate(sqlR("DatumB"))
        TxtBeschreibung.Text = sqlR("Beschreibung").ToString
        TxtKateg.Text = sqlR("Categorie").ToString
        ' A null or zero tax or amount is shown as an empty field, so CmdSave's one-amount check
        ' sees only the amount really given.
        TxtVat.Text = IIf(IsDBNull(sqlR("Tax")) OrElse sqlR("Tax") = 0, "", sqlR("Tax").ToString)
        TxtEingang.Text = IIf(IsDBNull(sqlR("GeldIN")) OrElse sqlR("GeldIN") = 0, "", Format(sqlR("GeldIN"), "0.00"))
        TxtAusgang.Text = IIf(IsDBNull(sqlR("GeldOut")) OrElse sqlR("GeldOut") = 0, "", Format(sqlR("GeldOut"), "0.00"))
        sqlR.Close()
        SQLconn1.Close()
        EingabeZeigen(True)
        TxtBeschreibung.Focus()
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        ' Val reads a number with a dot as the decimal sign, and the amounts pass through
        ' ChangeKomma first. Text without a leading number counts as 0.
        Dim einnahme As Double = Val(ChangeKomma(TxtEingang.Text))
        Dim ausgabe As Double = Val(ChangeKomma(TxtAusgang.Text))
        If Trim(TxtBeschreibung.Text) = "" Then
            Meldung(GetCaption(idLang, "bu01"), Color.Red) : TxtBeschreibung.Focus() : Exit Sub
        End If
        ' Exactly one of the two amounts is given.
        If (einnahme > 0) = (ausgabe > 0) Then
            Meldung(GetCaption(idLang, "bu02"), Color.Red) : TxtEingang.Focus() : Exit Sub
        End If
        Dim id As Integer = CInt(Val(Lid.Text))
        sqlite_Cmd = SQLconn1.CreateCommand()
        ' Balance of every other booking, so an edited booking does not count against itself; for
        ' a new one every row with an ID other than 0 counts.
        sqlite_Cmd.CommandText = "SELECT IFNULL(SUM(GeldIN), 0) - IFNULL(SUM(GeldOut), 0) FROM cb2 WHERE ID <> @id"
        sqlite_Cmd.Parameters.AddWithValue("@id", id)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        Dim kasse As Double = CDbl(sqlite_Cmd.ExecuteScalar())
        SQLconn1.Close()
        ' With the money warning on, an expense above the remaining cash shows FrmMsgDateMoney,
        ' and the save then goes on as the code stands.
        If MoneyCheck = 0 And ausgabe > kasse Then
            KeinGeld = True
            FrmMsgDateMoney.ShowDialog()
        End If
        ' Only a book with bookings has a last booking to come before; FillG1 enables KeyLockData then.
        If DateCheck = 0 And id = 0 And KeyLockData.Enabled And DT1.Value.Date < CDate(LastDay) Then
            ZuSpaet = True
            FrmMsgDateMoney.ShowDialog()
        End If

        sqlite_Cmd = SQLconn1.CreateCommand()
        If id = 0 Then
            ' ID 0 inserts a new row; any other ID updates that row in place.
            sqlite_Cmd.CommandText = "INSERT INTO cb2 (DatumB, lfdNr, sNUM, sTXT, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES (@datum, @lfdNr, @sNUM, @sTXT, @text, @kat, @tax, @in, @out)"
        Else
            sqlite_Cmd.CommandText = "UPDATE cb2 SET DatumB = @datum, lfdNr = @lfdNr, sNUM = @sNUM, sTXT = @sTXT, Beschreibung = @text, Categorie = @kat, Tax = @tax, GeldIN = @in, GeldOut = @out WHERE ID = @id"
            sqlite_Cmd.Parameters.AddWithValue("@id", id)
        End If
        sqlite_Cmd.Parameters.AddWithValue("@datum", GetGlobalDate(DT1.Value))
        sqlite_Cmd.Parameters.AddWithValue("@lfdNr", TxtLfNr.Text)
        ' The number is stored three ways: as typed in lfdNr and sTXT, and as Val's integer in
        ' sNUM; for example "12a" gives 12.
        sqlite_Cmd.Parameters.AddWithValue("@sNUM", CInt(Val(TxtLfNr.Text)))
        sqlite_Cmd.Parameters.AddWithValue("@sTXT", TxtLfNr.Text)
        sqlite_Cmd.Parameters.AddWithValue("@text", Trim(TxtBeschreibung.Text))
        sqlite_Cmd.Parameters.AddWithValue("@kat", Trim(TxtKateg.Text))
        ' Tax and amounts are stored as the text ChangeKomma returns, not as the Doubles checked
        ' above.
        sqlite_Cmd.Parameters.AddWithValue("@tax", ChangeKomma(TxtVat.Text))
        sqlite_Cmd.Parameters.AddWithValue("@in", ChangeKomma(TxtEingang.Text))
        sqlite_Cmd.Parameters.AddWithValue("@out", ChangeKomma(TxtAusgang.Text))
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd.ExecuteNonQuery()
        SQLconn1.Close()
        ' GridNeu runs before the entry is hidden, so FillG1 has updated KeyLockData and the edit
        ' buttons appear after a first booking.
        GridNeu()
        EingabeZeigen(False)
    End Sub

    Private Sub CmdCancel_Click(sender As Object, e As EventArgs) Handles CmdCancel.Click
        EingabeZeigen(False)
    End Sub

    Private Sub CmdDel_Click(sender As Object, e As EventArgs) Handles CmdDel.Click
        Dim id As Integer = OffeneBuchung()
        If id = 0 Then Exit Sub
        ' The question shows the booking's date and description, and only the left button deletes.
        If Not Frage(G1.CurrentRow.Cells(1).Value & "  " & G1.CurrentRow.Cells(3).Value, GetCaption(idLang, "bu06"), GetCaption(idLang, "b005"), Color.Red) Then Exit Sub
        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_Cmd.CommandText = "DELETE FROM cb2 WHERE ID = @id"
        sqlite_Cmd.Parameters.AddWithValue("@id", id)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd.ExecuteNonQuery()
        SQLconn1.Close()
        GridNeu()
        EingabeZeigen(False)
    End Sub

    Private Sub List1_Click(sender As Object, e As EventArgs) Handles List1.Click
        ' A click on a suggestion copies it into the description field; List2 does the same for
        ' the category.
        If List1.SelectedItem IsNot Nothing Then TxtBeschreibung.Text = List1.SelectedItem.ToString
    End Sub

    Private Sub List2_Click(sender As Object, e As EventArgs) Handles List2.Click
        If List2.SelectedItem IsNot Nothing Then TxtKateg.Text = List2.SelectedItem.ToString
    End Sub

    ''' <summary>
    ''' Selects the next booking after the selected one (from the top again at the end) whose
    ''' description or category holds the text asked for.
    ''' </summary>
    Private Sub CmdSuch_Click(sender As Object, e As EventArgs) Handles CmdSuch.Click
        Dim such As String = InputBox(GetCaption(idLang, "F12"), GetCaption(idLang, "b006"))
        If such = "" Then Exit Sub
        ' The search starts one row after the current one. At the last row Mod below wraps the
        ' start to row 0.
        Dim start As Integer = IIf(G1.CurrentRow Is Nothing, 0, G1.CurrentRow.Index + 1)
        For n As Integer = 0 To G1.RowCount - 1
            ' For 10 rows starting at row 8, the rows checked are 8, 9, 0, 1 and on to 7, so each
            ' row is checked once.
            Dim r As Integer = (start + n) Mod G1.RowCount
            ' Joining with "" turns an empty cell into "", and CompareMethod.Text ignores case.
            ' Columns 3 and 4 are the description and the category.
            If InStr(G1.Rows(r).Cells(3).Value & "", such, CompareMethod.Text) > 0 Or InStr(G1.Rows(r).Cells(4).Value & "", such, CompareMethod.Text) > 0 Then
                G1.CurrentCell = G1.Rows(r).Cells(1)
                Exit Sub
            End If
        Next
        ' An empty grid skips the loop and also ends here with the not-found message.
        Meldung(GetCaption(idLang, "bu03") & ": " & such, Color.Blue)
    End Sub

    Private Sub CmdAnna_Click(sender As Object, e As EventArgs) Handles CmdAnna.Click
        Frm06Auswertung.ShowDialog()
    End Sub

    Private Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles CmdPrint.Click
        Frm00aPrintauswahl.ShowDialog()
    End Sub

    Private Sub KeyExport_Click(sender As Object, e As EventArgs) Handles KeyExport.Click
        Frm05Export.ShowDialog()
    End Sub

    Private Sub KeyLockData_Click(sender As Object, e As EventArgs) Handles KeyLockData.Click
        FrmFestschr.ShowDialog()
    End Sub

    ''' <summary>
    ''' On closing the book the bookings are locked as Fest says: 1 always, 0 after asking, 2 never.
    ''' Locking writes today into cdb1 as an ISO date; FillG1 reads it back as Lockdate.
    ''' </summary>
    Private Sub Festschreiben()
        ' A disabled KeyLockData means the book has no bookings, so nothing is locked.
        If Fest = 2 Or KeyLockData.Enabled = False Then Exit Sub
        If Fest = 0 Then
            If Not Frage(GetCaption(idLang, "Dblock"), GetCaption(idLang, "bu04"), GetCaption(idLang, "b017"), Color.Blue) Then Exit Sub
        End If
        sqlite_Cmd = SQLconn1.CreateCommand()
        ' With no WHERE clause, every row of cb2 gets today's date.
        sqlite_Cmd.CommandText = "UPDATE cb2 SET cdb1 = @datum"
        ' The invariant culture keeps the stored date text the same whatever the system culture.
        sqlite_Cmd.Parameters.AddWithValue("@datum", Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture))
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd.ExecuteNonQuery()
        SQLconn1.Close()
    End Sub

    ' The warning switches of the settings menu; 0 warns, 1 does not, as FrmMsgDateMoney saves it.
    Private Sub CDein_Click(sender As Object, e As EventArgs) Handles CDein.Click, CDaus.Click
        ' Both items share the handler; the one clicked sets the value, and MenuFlags redraws the
        ' ticks.
        DateCheck = IIf(sender Is CDaus, 1, 0)
        BesitzerSpeichern("checkDate", DateCheck)
        MenuFlags()
    End Sub

    Private Sub KGein_Click(sender As Object, e As EventArgs) Handles KGein.Click, KGaus.Click
        MoneyCheck = IIf(sender Is KGaus, 1, 0)
        BesitzerSpeichern("keinGeld", MoneyCheck)
        MenuFlags()
    End Sub

    ''' <summary>
    ''' The language items: Main1 keeps twelve languages and makes the others English. The choice is
    ''' saved in the open book and the captions are reloaded.
    ''' </summary>
    Private Sub KeyDeu_Click(sender As Object, e As EventArgs) Handles KeyDeu.Click, KeyEng.Click, KeyItal.Click, KeySerb.Click,
        KeyThai.Click, KeyFrench.Click, KeySpain.Click, KeyPort.Click, KeyTurk.Click, KeyNorge.Click, KeySweden.Click,
        KeyRus.Click, KeyNether.Click, KeyArabic.Click, KeyLanguChina.Click, KeyKorea.Click, KeyLanguJapan.Click
        ' The codes follow the order of the items in keyLanguage's drop-down, because the sender's
        ' index there picks the code.
        Dim codes() As String = {"de", "en", "it", "sr", "th", "fr", "es", "pt", "tr", "no", "sv", "ru", "nl", "ar", "zh", "ko", "ja"}
        Dim waehrung As String = Curr
        strLang = codes(keyLanguage.DropDownItems.IndexOf(sender))
        Main1()
        ' Main1 takes the system's currency; the book keeps its own.
        Curr = waehrung
        ' BesitzerSpeichern writes nothing while no book is open, so on the first-start screen the
        ' choice is not saved.
        BesitzerSpeichern("idlang", idLang)
        CaptionX(Me)
        CaptionMenu()
        MenuFlags()
        Hilfedatei()
        hlpCHMlocal.HelpNamespace = MyHelpFile
        ' In a single-line If both statements depend on the condition, so the grid and the title
        ' are redrawn only when a book is open.
        If G1.Visible Then GridNeu() : Titel()
    End Sub

    ''' <summary>
    ''' Writes one owner setting of the open book.
    ''' </summary>
    Private Sub BesitzerSpeichern(ByVal spalte As String, ByVal wert As Object)
        ' Only an open book is written to; with no book open the setting stays in memory.
        If G1.Visible = False Then Exit Sub
        sqlite_Cmd = SQLconn1.CreateCommand()
        ' The column name is joined into the SQL text, and callers here pass only fixed names. The
        ' value goes in as a parameter, and with no WHERE clause every Besitzer row gets it.
        sqlite_Cmd.CommandText = "Update Besitzer set " & spalte & " = @wert"
        sqlite_Cmd.Parameters.AddWithValue("@wert", wert)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd.ExecuteNonQuery()
        SQLconn1.Close()
    End Sub

    ''' <summary>
    ''' The currency items: each caption starts with its symbol; KeyStand takes the system's and
    ''' KeyOhne asks for an own one in Frm05NewCurr.
    ''' </summary>
    Private Sub KeyEuro_Click(sender As Object, e As EventArgs) Handles KeyEuro.Click, KeyDollar.Click, KeyBth.Click, KeyEngland.Click,
        KeySwiss.Click, KeyAussi.Click, KeyDanmark.Click, KeyRuss.Click, KeyTurkey.Click, KeyJapan.Click, KeyChina.Click, KeyStand.Click, KeyOhne.Click
        If sender Is KeyStand Then
            Curr = Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
        ElseIf sender Is KeyOhne Then
            ' Curr as it stands after Frm05NewCurr closes is what gets saved below.
            Frm05NewCurr.ShowDialog()
        Else
            ' The text before the first space is the symbol; for example "€  Euro" gives "€".
            Curr = CType(sender, ToolStripMenuItem).Text.Split(" "c)(0)
        End If
        BesitzerSpeichern("Waehrung", Curr)
        ' The grid is redrawn so the amounts show the new currency.
        GridNeu()
    End Sub

    Private Sub KeyFarbbox_Click(sender As Object, e As EventArgs) Handles KeyFarbbox.Click, KeyOrigFarbe.Click
        If sender Is KeyOrigFarbe Then
            ' The original colour item restores a fixed ARGB value, saved like any chosen colour.
            Fensterfarbe = "-3486792"
        ElseIf ColorDialog1.ShowDialog() = DialogResult.OK Then
            Fensterfarbe = CStr(ColorDialog1.Color.ToArgb())
        Else
            ' A cancelled colour dialog leaves the colour and the saved setting unchanged.
            Exit Sub
        End If
        BesitzerSpeichern("Bes1", Fensterfarbe)
        BackColor = Color.FromArgb(CInt(Fensterfarbe))
    End Sub

    Private Sub KeyBezMWSt_Click(sender As Object, e As EventArgs) Handles KeyBezMWSt.Click
        Frm02VATaendern.ShowDialog()
        GridNeu()
    End Sub

    Private Sub Voll_Click(sender As Object, e As EventArgs) Handles Voll.Click, Org.Click
        If sender Is Voll Then
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
            ' The normal size item puts the window back to 1024 by 575.
            Size = New Size(1024, 575)
        End If
    End Sub

    ''' <summary>
    ''' Shows the open book's owner data in GroupBox2; CmdWeiter2 then saves them (AdresseSpeichern).
    ''' </summary>
    Private Sub KeyAdresse_Click(sender As Object, e As EventArgs) Handles KeyAdresse.Click
        ' neuesBuch = 0 marks that the address of an existing book is being edited, unlike
        ' CmdMakeDB's 1.
        neuesBuch = 0
        TbName1.Text = Name1 : TbName2.Text = Name2 : TbMail.Text = Email
        TbStreet.Text = Street : TbPLZ.Text = PLZ : TbORT.Text = Ort
        ' CaptionMenu runs so the fields of GroupBox2 carry current captions before it shows.
        CaptionMenu()
        GroupBox2.Visible = True
        GroupBox2.BringToFront()
        ResizeMich()
        TbName1.Focus()
    End Sub

    Private Sub AdresseSpeichern()
        sqlite_Cmd = SQLconn1.CreateCommand()
        ' It saves Name1 to Ort as they stand, not the text boxes' contents, so those values must
        ' be set beforehand. With no WHERE clause, every Besitzer row gets them.
        sqlite_Cmd.CommandText = "Update Besitzer set Name1 = @n1, Name2 = @n2, email = @mail, street = @str, plz = @plz, ort = @ort"
        sqlite_Cmd.Parameters.AddWithValue("@n1", Name1)
        sqlite_Cmd.Parameters.AddWithValue("@n2", Name2)
        sqlite_Cmd.Parameters.AddWithValue("@mail", Email)
        sqlite_Cmd.Parameters.AddWithValue("@str", Street)
        sqlite_Cmd.Parameters.AddWithValue("@plz", PLZ)
        sqlite_Cmd.Parameters.AddWithValue("@ort", Ort)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd.ExecuteNonQuery()
        SQLconn1.Close()
        GroupBox2.Visible = False
        ' The header labels are refreshed with the same layout that OeffneEinBuch uses.
        LblName1und2.Text = Name1 & " " & Name2
        LblAdresse.Text = Street & ", " & PLZ & " " & Ort
    End Sub

End Class
