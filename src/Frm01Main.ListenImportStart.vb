' Loads an open cash book's bookings from its SQLite file into the G1 grid with a running balance,
' lists the books in g2, imports a book file and leads the user through entering owner data for a
' new book. FillG1 opens SQLconn1 with DbPw and reads the date range and lock date into shared
' fields. It then fills the description and category lists and closes the connection before it
' walks the loaded rows. ImportBook leaves the chosen path in ph and the new file's path in
' Mydatabase4, and CmdImport_Click reads both, so an empty ph after ImportBook means nothing was
' imported. The owner-data boxes pass focus on Enter in the same order in which CmdWeiter2_Click
' checks them.
Imports System.Data.SQLite
Imports System.IO
Partial Public Class Frm01Main
    Inherits Form
    Public Sub FillG1()
        Dim MwStBetrag As Double
        Dim sRec As Integer
        Dim x1 As Integer
        Dim DTx As String
        Dim Drow As DataRow
        Dim Saldo As Double
        Dim Steuersatz As Double
        ' The connection stays open until all three adapter fills are done and is closed just
        ' before the grid loop.
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlite_Cmd = SQLconn1.CreateCommand
        ' Empty sNUM values are set to 0 before the rows are read in sNUM order below; an error
        ' here is ignored, so loading goes on.
        sqlite_Cmd.CommandText = "UPDATE cb2 SET sNUM = 0 where sNUM = ''"
        Try
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Cursor = Cursors.WaitCursor
        sqlite_Cmd = SQLconn1.CreateCommand
        ' One aggregate row holds the first and last booking day and the smallest cdb1. On an
        ' empty table all three are NULL, so both dates fall back to today and the lock date to
        ' 1900-01-01.
        sqlite_Cmd.CommandText = "SELECT min(DatumB) as ADAY, max(DatumB) as EDAY, min(cdb1) as MaxLock FROM cb2"
        sqlR = sqlite_Cmd.ExecuteReader
        sqlR.Read()
        If IsDBNull(sqlR("ADAY")) = True Then
            DateStart = Today
        Else
            DateStart = StringToDate(sqlR("ADAY"))
        End If
        If IsDBNull(sqlR("EDAY")) = True Then
            DateEnd = Today
        Else
            DateEnd = StringToDate(sqlR("EDAY"))
        End If
        If IsDBNull(sqlR("MaxLock")) = True Then
            Lockdate = StringToDate("19000101")
        Else
            ' cdb1 holds the lock day as an ISO date with a Gregorian year (Festschreiben). The lock
            ' date is never later than the last booking date.
            Lockdate = Date.ParseExact(sqlR("MaxLock"), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            If DateEnd < Lockdate Then
                Lockdate = DateEnd
            End If
        End If
        sqlR.Close()

        sqDS = New DataSet
        ' List1 gets one entry per distinct Beschreibung, sorted; the other selected columns are
        ' not read here.
        sqDA = New SQLiteDataAdapter("SELECT cb2.Beschreibung, (Case(Categorie) WHEN '' THEN '' ELSE (Categorie) END) AS T1text2, cb2.Tax AS T1tax, cb2.GeldIN AS T1in, cb2.GeldOut AS T1out FROM cb2 GROUP BY cb2.Beschreibung ORDER BY cb2.Beschreibung", SQLconn1)
        sqDA.Fill(sqDS, "L1")
        sqDT = sqDS.Tables("L1")
        List1.Items.Clear()
        For r2 = 0 To sqDT.Rows.Count - 1
            Drow = sqDT.Rows(r2)
            List1.Items.Add(Drow("Beschreibung"))
        Next
        ' List2 gets the distinct categories, leaving out empty ones.
        sqDA = New SQLiteDataAdapter("select Categorie from cb2 where Categorie <> '' group by Categorie order by Categorie", SQLconn1)
        sqDA.Fill(sqDS, "L2")
        sqDT = sqDS.Tables("L2")
        List2.Items.Clear()
        For r2 = 0 To sqDT.Rows.Count - 1
            Drow = sqDT.Rows(r2)
            List2.Items.Add(Drow("Categorie"))
        Next
        ' Saldo accumulates in the query's order, so each row's balance cell is the sum of all
        ' earlier rows plus its own: rows with 100 in and then 30 out show 100,00 and 70,00.
        Saldo = 0
        x1 = -1
        sRec = 0
        With G1
            sqDA = New SQLiteDataAdapter("select * from cb2 order by DatumB,sNUM,sTXT", SQLconn1)
            sqDA.Fill(sqDS, "a")
            ' The rows are already in sqDS at this point, so the loop below works only on the
            ' DataTable.
            SQLconn1.Close()
            sqDT = sqDS.Tables("a")
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = sqDT.Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True
            For r1 = 0 To sqDT.Rows.Count - 1
                ' G1 gets one grid row per table row; with an empty table the loop body never
                ' runs, so RowCount is not set here.
                .RowCount = sqDT.Rows.Count
                sRec = sqDT.Rows.Count
                Drow = sqDT.Rows(r1)
                Steuersatz = 0
                MwStBetrag = 0
                Steuersatz = IIf(IsDBNull(Drow("tax")) = False, Drow("tax"), 0)
                If Drow("GeldIN") > 0 Then
                    ' The tax is taken out of a gross amount as gross / (100 + rate) * rate, so
                    ' 119 at 19 gives 119 / 119 * 19 = 19. A row with money in counts as income
                    ' even if it also has money out.
                    If Steuersatz > 0 Then MwStBetrag = Drow("GeldIN") / (100 + Drow("tax")) * Drow("tax")
                    Saldo = Saldo + Drow("GeldIN")
                ElseIf Not IsDBNull(Drow("GeldOut")) AndAlso Drow("GeldOut") > 0 Then
                    If Steuersatz > 0 Then MwStBetrag = Drow("GeldOut") / (100 + Drow("tax")) * Drow("tax")
                    Saldo = (Saldo - Drow("GeldOut"))
                End If
                ' x1 walks the cells from 0 in this order: ID, date, number, description,
                ' category, rate, tax amount, in, out, balance. It is set back to -1 at the end of
                ' each row.
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("ID") ' SQL ID
                x1 = x1 + 1 : DTx = StringToDate(Drow("DatumB")) : .Rows(r1).Cells(x1).Value = DTx ' BuchDatum
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("lfdNr") ' BuchungsNr
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("Beschreibung")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("Categorie")
                x1 = x1 + 1
                If IsDBNull(Drow("tax")) Then
                    .Rows(r1).Cells(x1).Value = ""
                Else
                    .Rows(r1).Cells(x1).Value = IIf(Drow("tax") = 0, "", Drow("tax"))
                    ' The rate is shown in red for outgoing bookings and in black otherwise.
                    .Rows(r1).Cells(x1).Style.ForeColor = If(Not IsDBNull(Drow("GeldOut")) AndAlso Drow("GeldOut") > 0, Color.Red, Color.Black)
                End If
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = IIf(MwStBetrag > 0, Format(MwStBetrag, "#,##0.00") & " " & Curr, "")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = IIf(Drow("GeldIN") = 0, "", Format(Drow("GeldIN"), "##,##0.00") & " " & Curr)
                x1 = x1 + 1
                If IsDBNull(Drow("GeldOut")) Then
                    .Rows(r1).Cells(x1).Value = ""
                Else
                    .Rows(r1).Cells(x1).Value = IIf(Drow("GeldOut") = 0, "", Format(Drow("GeldOut"), "##,##0.00") & " " & Curr)
                End If
                ' A zero balance is written as the fixed text 0,00, and any balance at or below
                ' zero is coloured red. SumRest keeps the last row's text after the loop.
                x1 = x1 + 1 : SumRest = IIf(Saldo = 0, "0,00 " & Curr, Format(Saldo, "##,##0.00") & " " & Curr) : .Rows(r1).Cells(x1).Value = SumRest : .Rows(r1).Cells(x1).Style.ForeColor = IIf(Saldo <= 0, Color.Red, Color.Black)
                ' LastDay and DateEnd end up holding the last row's date in the grid's sort order,
                ' replacing the maximum read before.
                LastDay = IIf(IsDBNull(DTx) = False, DTx, Today)
                DateEnd = IIf(IsDBNull(Drow("DatumB")) = False, StringToDate(Drow("DatumB")), Today)
                x1 = -1
                ProgressBar1.Value = ProgressBar1.Value + 1
            Next
        End With
        ' sRec is the row count, so this splits a book with bookings from an empty one. The empty
        ' case resets the shared totals that the loop would otherwise have left.
        If sRec > 0 Then
            CmdDel.Visible = True
            CmdEdit.Visible = True
            CmdPrint.Visible = True
            KeyLockData.Enabled = True
            KeyExport.Enabled = True
            G1GoLast()
        Else
            KeyLockData.Enabled = False
            KeyExport.Enabled = False
            SumRest = "0,00 " & Curr
            LastDay = Today
            LastNr = 0
        End If
        ProgressBar1.Visible = False
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes one g2 row per row of the shared table DT, with the five cells bID, bPfad, bTitel,
    ''' bRest and frei. RowCount is set to 1 first, so with an empty DT one row stays in the grid.
    ''' </summary>
    Public Sub FillG2()
        Dim x1 As Integer
        x1 = -1
        With g2
            .ClearSelection()
            .RowCount = 1
            .Columns(1).HeaderText = GetCaption(idLang, "L1")
            .Columns(2).HeaderText = GetCaption(idLang, 13)
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(3).HeaderText = GetCaption(idLang, 45)
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            For r1 = 0 To DT.Rows.Count - 1
                .RowCount = DT.Rows.Count
                Drow = DT.Rows(r1)
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("bID")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("bPfad")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("bTitel")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("bRest")
                x1 = x1 + 1 : .Rows(r1).Cells(x1).Value = Drow("frei")
                x1 = -1
            Next
        End With
    End Sub
    Public Sub CheckIst()
        ' This method only ever enables KeyBuchw, never disables it; it needs Puk above 0 and more
        ' than one book counted in AnzBook.
        If Puk > 0 And AnzBook > 1 Then KeyBuchw.Enabled = True
    End Sub
    ''' <summary>
    ''' Lets the user pick a book file and copies or converts it into OrtEigBooks. ph holds the
    ''' chosen path and is empty on every abort, which the caller tests.
    ''' </summary>
    Public Sub ImportBook()
        SearchTitel = GetCaption(idLang, "L34")
        Cpath()                     ' open Explorer
        If ph = "" Then Exit Sub
        Dim laengeOhneEndung As Integer
        ' The last three characters of SQLdbName are replaced by Cdb: a 9-character name such as
        ' Kasse.xyz keeps its first 6, Kasse., and becomes Kasse.Cdb.
        laengeOhneEndung = Len(SQLdbName) - 3
        ' An existing book with that name is never overwritten; a red notice is shown and the
        ' import stops.
        If File.Exists(OrtEigBooks & "\" & Mid(SQLdbName, 1, laengeOhneEndung) & "Cdb") = True Then
            msg1 = ""
            msg2 = GetCaption(idLang, "L58")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            ph = "" : Exit Sub
        End If
        ' The test looks only at the last three characters, in any case. The copy ends in "Cdb", as
        ' the list of books wants it.
        If UCase(ph.Substring(ph.Length - 3, 3)) = "CDB" Then  ' this is a Cdb database
            Mydatabase4 = OrtEigBooks & "\" & Mid(SQLdbName, 1, laengeOhneEndung) & "Cdb"
            ' File.Copy is called without overwrite; the existence test above keeps it from
            ' meeting a file that is already there.
            File.Copy(ph, Mydatabase4)
        Else                         ' this is an Access MS-Database
            Call NeueSQLerstellen()
            ' A cancel in Frm02NeuerImportName stops the import; Mydatabase4 then names the book
            ' that is already there.
            If NeuerDateiname = "GoToEndexxxxxxxxxxxxxxxxxxxxxxxxxxxx" Then ph = "" : Exit Sub
            ' The older book's own password is asked before it opens; a cancel drops the new file.
            If pwsImport <> "" Then
                PWok = False
                Frm04PWimport.ShowDialog()
                If PWok = False Then Kill(Mydatabase4) : ph = "" : Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the form to the book list. If a book is shown in G1, it is closed first through
    ''' VorSchliessen and ClearScreen. Main1 and FillG2 then rebuild the list, the window title
    ''' follows Puk 5 or 4, all book controls are hidden, and the captions, menu, size and help file
    ''' are set again.
    ''' </summary>
    Public Sub FensterNeuAufbauen()
        If G1.Visible = True Then
            G1.Rows.Clear()
            VorSchliessen()
            Booktitel = ""
            ClearScreen()
        End If
        Main1()
        FillG2()
        g2.Visible = True
        If Puk = 5 Then KBTitel = GetCaption(idLang, "38") & "  " & aktVersion & "  " & GetCaption(idLang, "MS50")
        If Puk = 4 Then KBTitel = GetCaption(idLang, "38") & "  " & aktVersion & "  " & GetCaption(idLang, "MS51")
        Text = KBTitel
        CheckIst()
        G1.Visible = False : LblBestand.Visible = False : LblDB.Visible = False
        MenuStrip1.Visible = False : LblDatum.Visible = False : LblName1und2.Visible = False
        LblAdresse.Visible = False : CmdAnna.Visible = False : CmdSuch.Visible = False : CmdNew.Visible = False
        CmdCancel.Visible = False : CmdEdit.Visible = False : CmdDel.Visible = False
        CmdPrint.Visible = False
        KeyLockData.Enabled = False
        KeyExport.Enabled = False
        PictureBox1.Visible = True
        Booktitel = ""
        CaptionX(Me)
        CaptionMenu()
        MenuFlags()
        ResizeMich()
        Hilfedatei()
        hlpCHMlocal.HelpNamespace = MyHelpFile
    End Sub
    ''' <summary>
    ''' Suchfilter offers .fcp and .Cdb files and is set before ImportBook runs. After a copy or
    ''' conversion, a .Cdb file or any Puk above 0 opens the new book at once; otherwise a red
    ''' notice is shown and the new file at Mydatabase4 is deleted.
    ''' </summary>
    Private Sub CmdImport_Click(sender As Object, e As EventArgs) Handles CmdImport.Click, KeyImport.Click, KeyImport2.Click

        Suchfilter = GetCaption(idLang, "L59") & "(*.fcp)|*.fcp|" & GetCaption(idLang, "L60") & "(*.Cdb)|*.Cdb"
        Call ImportBook()
        If ph = "" Then Exit Sub
        Call CheckFCP()
        Call FillLangu()
        CaptionX(Me)
        CaptionMenu()
        ' The extension test repeats ImportBook's test on the same ph.
        If Puk > 0 Or UCase(ph.Substring(ph.Length - 3, 3)) = "CDB" Then  ' Has Keys CDB-Password OK 
            PictureBox1.Visible = False
            GroupBox1.Visible = False
            ' OeffneEinBuch is given the new file through Mydatabase1.
            Mydatabase1 = Mydatabase4
            Call OeffneEinBuch()
        Else
            msg1 = GetCaption(idLang, "L45") : msg2 = GetCaption(idLang, "L46") : msg3 = GetCaption(idLang, "L47")
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            Kill(Mydatabase4)
            Exit Sub
        End If
        ' Only with Puk 5 is the book list rebuilt and the path label set to AktualDB.
        If Puk = 5 Then
            Call BuecherlisteNeu()
            KeyBuchw.Enabled = True
            LblDB.Text = GetCaption(idLang, "db") & " = " & OrtEigBooks & "\" & AktualDB
        End If
    End Sub
    Private Sub ButLangSave_Click(sender As Object, e As EventArgs) Handles ButLangSave.Click
        GPLanguage.Visible = False
        CaptionMenu()
        ' GroupBox1 is centred in the inner area: with InnenBreite 800 and a box width of 300, its
        ' left edge is at 250.
        GroupBox1.Visible = True : GroupBox1.Location = New Point(CInt((InnenBreite - GroupBox1.Width) / 2), CInt((InnenHoehe - GroupBox1.Height) / 2))
        CaptionMenu()
        MenuFlags()
    End Sub
    Private Sub CmdWeiter1_Click(sender As Object, e As EventArgs) Handles CmdWeiter1.Click
        ' neuesBuch = 1 tells CmdWeiter2_Click that a new book is being made, so it moves on to
        ' the book name instead of saving the address.
        neuesBuch = 1
        GroupBox1.Visible = False
        ' With Puk above 2, the stored wr values fill the owner boxes and both the plain and KB
        ' copies, and the name step is skipped straight to GroupBox4.
        If Puk > 2 Then
            TbName1.Text = wrName1 : TbName2.Text = wrName2 : TbMail.Text = wrEmail : TbStreet.Text = wrStreet
            TbPLZ.Text = wrPLZ : TbORT.Text = wrOrt : Name1 = TbName1.Text : KBname1 = TbName1.Text
            Name2 = TbName2.Text : KBname2 = TbName2.Text : Email = TbMail.Text : Street = TbStreet.Text
            KbStr = TbStreet.Text : PLZ = TbPLZ.Text : KBplz = TbPLZ.Text : Ort = TbORT.Text : KbOrt = TbORT.Text
            GroupBox4.Visible = True
        Else
            GroupBox2.Visible = True         'Eingabe Name
        End If
        CaptionMenu()
        ResizeMich()
        TbName1.Focus()
    End Sub
    Private Sub CmdWeiter2_Click(sender As Object, e As EventArgs) Handles CmdWeiter2.Click
        ' The fields are checked in the same order as the Enter chain. Focus goes to the first
        ' empty one, and nothing is stored until all six are filled.
        If TbName1.Text = "" Then TbName1.Focus() : Exit Sub
        If TbName2.Text = "" Then TbName2.Focus() : Exit Sub
        If TbMail.Text = "" Then TbMail.Focus() : Exit Sub
        If TbStreet.Text = "" Then TbStreet.Focus() : Exit Sub
        If TbORT.Text = "" Then TbORT.Focus() : Exit Sub
        If TbPLZ.Text = "" Then TbPLZ.Focus() : Exit Sub
        ' Each value is kept twice, in the plain field and in its KB-prefixed copy.
        Name1 = TbName1.Text : KBname1 = TbName1.Text
        Name2 = TbName2.Text : KBname2 = TbName2.Text
        Email = TbMail.Text
        Street = TbStreet.Text : KbStr = TbStreet.Text
        PLZ = TbPLZ.Text : KBplz = TbPLZ.Text
        Ort = TbORT.Text : KbOrt = TbORT.Text
        ' Outside the making of a new book (KeyAdresse) the open book's owner data are saved.
        If neuesBuch <> 1 Then AdresseSpeichern() : Exit Sub
        GroupBox2.Visible = False    'Eingabe Name
        GroupBox4.Visible = True     'Eingabe Buchname
        TbDBname.Focus()
        CaptionMenu()
        ResizeMich()
    End Sub
    Private Sub TbName1_KeyDown(sender As Object, e As KeyEventArgs) Handles TbName1.KeyDown
        ' The Enter chain runs TbName1, TbName2, TbMail, TbStreet, TbORT, TbPLZ and ends on
        ' CmdWeiter2; SuppressKeyPress keeps the Enter key from reaching the text box.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbName2.Focus()
    End Sub
    Private Sub TbName2_KeyDown(sender As Object, e As KeyEventArgs) Handles TbName2.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbMail.Focus()
    End Sub
    Private Sub TbMail_KeyDown(sender As Object, e As KeyEventArgs) Handles TbMail.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbStreet.Focus()
    End Sub
    Private Sub TbStreet_KeyDown(sender As Object, e As KeyEventArgs) Handles TbStreet.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbORT.Focus()
    End Sub
    Private Sub TbORT_KeyDown(sender As Object, e As KeyEventArgs) Handles TbORT.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbPLZ.Focus()
    End Sub
    Private Sub TbPLZ_KeyDown(sender As Object, e As KeyEventArgs) Handles TbPLZ.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : CmdWeiter2.Focus()
    End Sub
    Private Sub TbDBname_KeyDown(sender As Object, e As KeyEventArgs) Handles TbDBname.KeyDown
        ' The name is refused if it holds any of . < > ? " : | \ / *, where Chr(34) is the double
        ' quote and Chr(92) the backslash. The whole box is cleared, not only the bad character.
        If InStr(1, TbDBname.Text, ".", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, "<", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, ">", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, "?", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, Chr(34), CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, ":", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, "|", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, Chr(92), CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, "/", CompareMethod.Text) <> 0 Or InStr(1, TbDBname.Text, "*", CompareMethod.Text) <> 0 Then
            msg1 = GetCaption(idLang, "x09") : msg2 = GetCaption(idLang, "M2") & ":" : msg3 = "< > ? """" : | \ / * ." : msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True : FrmXmessage.ButLeft.Visible = False : FrmXmessage.BackColor = Color.Red : FrmXmessage.ShowDialog() : TbDBname.Clear() : Exit Sub
        End If
        ' Because the character check comes before the Enter test, it also runs for keys passed in
        ' from KeyUp.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : TbTitel.Focus()
    End Sub
    ' KeyDown comes before the key reaches the text: KeyUp checks the character just typed.
    Private Sub TbDBname_KeyUp(sender As Object, e As KeyEventArgs) Handles TbDBname.KeyUp
        If e.KeyCode <> Keys.Enter Then TbDBname_KeyDown(sender, e)
    End Sub
    Private Sub TbTitel_KeyDown(sender As Object, e As KeyEventArgs) Handles TbTitel.KeyDown
        ' Enter on the title moves focus to CmdMakeDB.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True : CmdMakeDB.Focus()
    End Sub
End Class
