' Import of a .Cdb book and of an older Access book (.fcp).
Public Class ImportTests
    Inherits Hilfe

    ''' <summary>Answers the file dialog of Cpath with the given file.</summary>
    Private Function DateiWaehlen(pfad As String) As Timer
        ' Finds the file dialog by a control whose text is File name:. It writes the path into the
        ' plain, still empty ComboBox, where the exact type check skips ComboBox subclasses, and
        ' presses the dialog's AcceptButton.
        Return Antworten(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Alle(f).Any(Function(c) c.Text = "File name:")),
                         Sub(f)
                             Alle(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = pfad
                             f.AcceptButton.PerformClick()
                         End Sub)
    End Function

    ''' <summary>
    ''' An older book: a file of the Jet stand-in with cb2 and Besitzer in the old layout; the oldest
    ''' owner tables end before the Backup column.
    ''' </summary>
    Private Function AltesBuch(pws As String, Optional mitBackup As Boolean = True) As String
        ' The old book lies in the test folder, outside the books folder, and is written without
        ' SetPassword. Its rows carry what the import must convert: dates as text with a time, a
        ' NULL tax, the category in Text2 with - for none, and the language as a word.
        Dim datei As String = Ordner & "Alt.fcp"
        Using c As New System.Data.SQLite.SQLiteConnection("Data Source=" & datei)
            c.Open()
            Dim cmd = c.CreateCommand()
            cmd.CommandText = "CREATE TABLE cb2 (id INTEGER, date TEXT, lfdNr TEXT, text TEXT, tax INTEGER, [in] DOUBLE, out DOUBLE, rest DOUBLE, sNUM INTEGER, sTXT TEXT, Text2 TEXT);" &
                "INSERT INTO cb2 VALUES (1, '2020-01-05 00:00:00', '1', 'Einlage', NULL, 200, 0, 200, 1, '1', '-');" &
                "INSERT INTO cb2 VALUES (2, '2020-02-10 00:00:00', '2', 'Toner', 19, 0, 59.5, 140.5, 2, '2', 'Büro');" &
                "CREATE TABLE Besitzer (ID INTEGER, name1 TEXT, name2 TEXT, street TEXT, plz TEXT, ort TEXT, email TEXT, Regnumber TEXT, Pws TEXT, Kind TEXT, register TEXT, idLang TEXT, checkDate INTEGER, keinGeld INTEGER" & If(mitBackup, ", Backup TEXT", "") & ");" &
                "INSERT INTO Besitzer VALUES (1, 'Otto', 'Alt', 'Gasse 2', '54321', 'Dorf', 'o@a.de', '€', @pws, 'Altkasse', '0', 'German', 0, 1" & If(mitBackup, ", '/tmp'", "") & ");"
            ' One parameter serves the whole batch, since ExecuteNonQuery runs every statement in
            ' the command text.
            cmd.Parameters.AddWithValue("@pws", pws)
            cmd.ExecuteNonQuery()
        End Using
        Return datei
    End Function

    ''' <summary>
    ''' Each import test calls this before CmdImport is used. It starts the program and clicks
    ''' ButLangSave.
    ''' </summary>
    Private Sub ZumImport()
        Starten()
        Haupt.ButLangSave.PerformClick()
    End Sub

    <Fact>
    Public Sub CdbBuchWirdKopiertUndGleicherNameAbgewiesen()
        ' BuchAnlegen writes into OrtEigBooks, so the source book is made in a separate folder.
        ' The path is set back before the program starts, and the import must copy the book into
        ' CashBooks.
        OrtEigBooks = Ordner & "Quelle"
        Dim quelle As String = BuchAnlegen("Alt", "Altes Buch")
        Ausfuehren(quelle, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260301', '1', 1, 'Einlage', '', 0, 100, 0)")
        OrtEigBooks = Ordner & "CashBooks"
        ZumImport()
        Using t = DateiWaehlen(quelle)
            Haupt.CmdImport.PerformClick()
        End Using
        Assert.True(File.Exists(OrtEigBooks & "/Alt.Cdb"))
        Assert.True(Haupt.G1.Visible)
        Assert.Equal("Einlage", CStr(Haupt.G1.Rows(0).Cells(3).Value))
        Assert.Equal("Altes Buch", Haupt.LblBooktitel.Text)

        ' The source title changes so that a second copy would show in the target. Kind still
        ' reading Altes Buch proves that the refusal copied nothing.
        Ausfuehren(quelle, "UPDATE Besitzer SET Kind = 'Geaendert'")
        Using t = DateiWaehlen(quelle), m = MeldungBestaetigen()
            Menue(Haupt.KeyImport)
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("A book of this name exists already. Nothing was copied."))
        Assert.Equal("Altes Buch", Lesen(OrtEigBooks & "/Alt.Cdb", "SELECT Kind FROM Besitzer"))
    End Sub

    <Fact>
    Public Sub AltesBuchWirdMitBuchungenUndBesitzerUmgewandelt()
        ' This old book has no Backup column, so the Backuppfad expected below is the value the
        ' conversion fills in itself.
        Dim alt As String = AltesBuch("", mitBackup:=False)
        ' Converting needs a registered program; the test sets the level behind the check.
        Puk = 5
        ZumImport()
        Using t = DateiWaehlen(alt)
            Haupt.CmdImport.PerformClick()
        End Using
        Dim neu As String = OrtEigBooks & "/Alt.Cdb"
        ' A plain SQLite file starts with the text SQLite format 3. The converted book must not,
        ' and it is read below through Lesen with DbPw.
        Assert.NotEqual("SQLite format 3", Text.Encoding.ASCII.GetString(File.ReadAllBytes(neu), 0, 15))
        ' The date text must become an eight-digit DatumB, the NULL tax 0.0 and the category - an
        ' empty string. The second row keeps Büro and 19.
        Assert.Equal("20200105|200.0||0.0", Lesen(neu, "SELECT DatumB || '|' || GeldIN || '|' || Categorie || '|' || Tax FROM cb2 WHERE lfdNr = '1'"))
        Assert.Equal("20200210|59.5|Büro|19.0", Lesen(neu, "SELECT DatumB || '|' || GeldOut || '|' || Categorie || '|' || Tax FROM cb2 WHERE lfdNr = '2'"))
        ' In the owner row the language word becomes de and keinGeld keeps 1. With no Backup
        ' column, Backuppfad becomes C:\.
        Assert.Equal("Otto|Gasse 2|Altkasse|de|1|C:\", Lesen(neu, "SELECT Name1 || '|' || street || '|' || Kind || '|' || idlang || '|' || keinGeld || '|' || Backuppfad FROM Besitzer"))
        Assert.True(Haupt.G1.Visible)
        Assert.Equal("Altkasse", Haupt.LblBooktitel.Text)
    End Sub

    <Fact>
    Public Sub OhneRegistrierungWirdDasUmgewandelteBuchEntfernt()
        ' No Puk is set here, so it stays 0 from Hilfe. The converted file must be deleted and the
        ' grid must stay hidden.
        Dim alt As String = AltesBuch("")
        ZumImport()
        Using t = DateiWaehlen(alt), m = MeldungBestaetigen()
            Haupt.CmdImport.PerformClick()
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("The program is not registered."))
        Assert.False(File.Exists(OrtEigBooks & "/Alt.Cdb"))
        Assert.False(Haupt.G1.Visible)
    End Sub

    <Fact>
    Public Sub PasswortDesAltenBuchesWirdVerlangt()
        Dim alt As String = AltesBuch("alt")
        Puk = 5
        ZumImport()
        Dim versuche As Integer = 0
        ' The password answerer counts its runs. The first run enters a wrong password and
        ' confirms its message inside. Since the timer restarts after each answer, the still open
        ' dialog is answered again with the right password, so two runs show the first was refused
        ' and the second accepted.
        Using t = DateiWaehlen(alt),
              p = Antworten(Function() Forms.Frm04PWimport,
                            Sub(f)
                                versuche += 1
                                Forms.Frm04PWimport.TBPW.Text = If(versuche = 1, "falsch", "alt")
                                Using m = MeldungBestaetigen()
                                    Forms.Frm04PWimport.ButSave.PerformClick()
                                End Using
                            End Sub)
            Haupt.CmdImport.PerformClick()
        End Using
        Assert.Equal(2, versuche)
        Assert.Contains(Gesehen, Function(g) g.Contains("The password is wrong."))
        Assert.True(Haupt.G1.Visible)
        Assert.Equal("Altkasse", Haupt.LblBooktitel.Text)
        ' When the old owner table has a Backup column, its value is carried into Backuppfad.
        Assert.Equal("/tmp", Lesen(OrtEigBooks & "/Alt.Cdb", "SELECT Backuppfad FROM Besitzer"))
    End Sub
End Class
