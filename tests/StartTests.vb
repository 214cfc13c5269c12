' The start with no book, with several books, and the open book.
Public Class StartTests
    Inherits Hilfe

    <Fact>
    Public Sub ErsterStartLegtVerschluesseltesBuchAnUndOeffnetEs()
        ' Walks the whole first-start wizard in order: language, welcome page, owner data, then
        ' book name and title, so each group box must show before its fields are filled.
        Starten()
        Assert.True(Haupt.GPLanguage.Visible)
        ' The first language entry is stored as "de" in the owner table, which is checked after
        ' the book is made.
        Haupt.CBLanguage.SelectedIndex = 0
        Assert.Equal("Sprache wählen", Haupt.GPLanguage.Text)
        Haupt.ButLangSave.PerformClick()
        Assert.True(Haupt.GroupBox1.Visible)
        Haupt.CmdWeiter1.PerformClick()
        Assert.True(Haupt.GroupBox2.Visible)
        Haupt.TbName1.Text = "Anna" : Haupt.TbName2.Text = "Muster" : Haupt.TbMail.Text = "a@b.c"
        Haupt.TbStreet.Text = "Weg 1" : Haupt.TbORT.Text = "Stadt"
        ' The postcode is still empty: the step stops there.
        Haupt.CmdWeiter2.PerformClick()
        ' CmdWeiter2 refuses to move on, so the owner page stays up and the book page stays
        ' hidden.
        Assert.True(Haupt.GroupBox2.Visible)
        Assert.False(Haupt.GroupBox4.Visible)
        Haupt.TbPLZ.Text = "12345"
        Haupt.CmdWeiter2.PerformClick()
        Assert.True(Haupt.GroupBox4.Visible)
        Haupt.TbDBname.Text = "Kasse" : Haupt.TbTitel.Text = "Hauskasse"
        Haupt.CmdMakeDB.PerformClick()

        Dim datei As String = OrtEigBooks & "/Kasse.Cdb"
        Assert.True(File.Exists(datei))
        ' A plain SQLite file begins with the 15 ASCII bytes "SQLite format 3"; a different header
        ' shows the book is not written as a plain database.
        Assert.NotEqual("SQLite format 3", Text.Encoding.ASCII.GetString(File.ReadAllBytes(datei), 0, 15))
        Assert.Equal("Anna", Lesen(datei, "SELECT Name1 FROM Besitzer"))
        Assert.Equal("de", Lesen(datei, "SELECT idlang FROM Besitzer"))
        Assert.True(Haupt.G1.Visible)
        Assert.Equal("Hauskasse", Haupt.LblBooktitel.Text)
        Assert.Equal("Anna Muster", Haupt.LblName1und2.Text)
    End Sub

    <Fact>
    Public Sub VerboteneZeichenImBuchnamenWerdenAbgewiesen()
        Starten()
        ' The forbidden character is the last one typed: its key is released.
        Haupt.TbDBname.Text = "Kasse/"
        ' The confirming helper is only active while the key is sent, and Gesehen.Single then
        ' demands that exactly one message was shown.
        Using t = MeldungBestaetigen()
            Taste(Haupt.TbDBname, Keys.Divide)
        End Using
        ' The whole name is cleared, not just the slash.
        Assert.Equal("", Haupt.TbDBname.Text)
        Assert.Contains("These characters are not allowed:", Gesehen.Single())
    End Sub

    <Fact>
    Public Sub ZweiBuecherWerdenGelistetUndDieGewaehlteZeileOeffnet()
        ' Alpha gets one income of 100.5 and Beta none, so the listed balances start with "100"
        ' and "0" whatever the decimal separator.
        Dim a As String = BuchAnlegen("Alpha", "Erstes Buch")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260105', '1', 'Einlage', '', 0, 100.5, 0)")
        BuchAnlegen("Beta", "Zweites Buch")
        ' A file that is no book is moved to Probs by the start.
        File.WriteAllText(OrtEigBooks & "/Kaputt.Cdb", "kein Buch")
        ' The list of books in the menu is a feature of the licensed versions.
        Puk = 5
        Starten()
        Assert.True(Haupt.g2.Visible)
        Assert.Equal(2, Haupt.g2.RowCount)
        ' The rows are joined and sorted by text, so the checks do not depend on the order in
        ' which the grid lists the books.
        Dim zeilen = Enumerable.Range(0, 2).Select(Function(i) Haupt.g2.Rows(i).Cells(1).Value & "|" & Haupt.g2.Rows(i).Cells(2).Value & "|" & Haupt.g2.Rows(i).Cells(3).Value).OrderBy(Function(z) z).ToList()
        Assert.StartsWith("Alpha.Cdb|Erstes Buch|100", zeilen(0))
        Assert.StartsWith("Beta.Cdb|Zweites Buch|0", zeilen(1))
        Assert.True(File.Exists(OrtEigBooks & "/Probs/Kaputt.Cdb"))
        Assert.False(File.Exists(OrtEigBooks & "/Kaputt.Cdb"))

        ' With exactly two rows, Beta is in row 0 or else in row 1.
        Dim zeile As Integer = If(CStr(Haupt.g2.Rows(0).Cells(1).Value) = "Beta.Cdb", 0, 1)
        Haupt.g2.CurrentCell = Haupt.g2.Rows(zeile).Cells(1)
        ' Setting CurrentCell does not raise CellClick, so the private handler is called by
        ' reflection with the same column and row.
        GetType(Frm01Main).GetMethod("g2_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Haupt, {Haupt.g2, New DataGridViewCellEventArgs(1, zeile)})
        Assert.True(Haupt.G1.Visible)
        Assert.False(Haupt.g2.Visible)
        Assert.Equal("Zweites Buch", Haupt.LblBooktitel.Text)

        ' Each menu item is placed, so the "?" menu and the list of books can be clicked.
        Assert.Equal(ToolStripItemPlacement.Main, Haupt.Extras.Placement)
        Assert.Equal(ToolStripItemPlacement.Main, Haupt.KeyBuchw.Placement)
        ' Choosing the book-change item closes the open book view and brings the list back.
        Menue(Haupt.KeyBuchw)
        Assert.True(Haupt.g2.Visible)
    End Sub

    <Fact>
    Public Sub FenstergroesseAendernBehaeltDieSpaltenanteile()
        Dim a As String = BuchAnlegen("Laden", "Ladenkasse")
        Starten()
        Haupt.Size = New Size(1200, 700)
        ' The lower bound allows 21 pixels less than the grid width and the upper bound the full
        ' width, each widened by 1 for rounding; at width 1100 and SpaM3 26 that is 280 to 287.
        Assert.InRange(Haupt.G1.Columns(3).Width, CInt((Haupt.G1.Width - 21) * SpaM3 / 100) - 1, CInt(Haupt.G1.Width * SpaM3 / 100) + 1)
        Schliessen()
        ' After a resize, the stored shares still equal the default string, so resizing scales the
        ' columns without changing their percentages.
        Assert.Equal("sp008006026014004009011011011", CStr(Lesen(a, "SELECT SpaltenMain FROM Besitzer")))
    End Sub

    <Fact>
    Public Sub BuchMitStartpasswortWeistFalschesPasswortAb()
        Dim a As String = BuchAnlegen("Geheim", "Geheimkasse")
        Ausfuehren(a, "UPDATE Besitzer SET PWS = 'richtig'")
        Dim versuche As Integer = 0
        ' The answer handler runs each time the start-password form appears: the first time it
        ' enters a wrong password and confirms the error, the second time the right one.
        Using t = Antworten(Function() Forms.Frm04PWstart,
                            Sub(f)
                                versuche += 1
                                If versuche = 1 Then
                                    Forms.Frm04PWstart.TBPW.Text = "falsch"
                                    Using m = MeldungBestaetigen()
                                        Forms.Frm04PWstart.ButSave.PerformClick()
                                    End Using
                                Else
                                    Forms.Frm04PWstart.TBPW.Text = "richtig"
                                    Forms.Frm04PWstart.ButSave.PerformClick()
                                End If
                            End Sub)
            Starten()
        End Using
        ' Two calls prove the password form came back after the wrong entry.
        Assert.Equal(2, versuche)
        Assert.Contains(Gesehen, Function(g) g.Contains("The password is wrong."))
        Assert.True(Haupt.G1.Visible)
        Assert.Equal("Geheimkasse", Haupt.LblBooktitel.Text)
    End Sub

    <Fact>
    Public Sub OffenesBuchZeigtBestandUndMwStUndMerktSpaltenUndFenster()
        Dim a As String = BuchAnlegen("Laden", "Ladenkasse")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260110', '1', 'Verkauf', 'Waren', 19, 119, 0)")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260111', '2', 'Papier', '', 7, 0, 10.7)")
        ' A booking without an expense amount leaves the balance as it is.
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260112', '3', 'Notiz', '', 0, 0, NULL)")
        Starten()
        Assert.Equal("Anna Muster", Haupt.LblName1und2.Text)
        Assert.Equal("Weg 1, 12345 Stadt", Haupt.LblAdresse.Text)
        Assert.Equal(3, Haupt.G1.RowCount)
        Assert.Equal("19", CStr(Haupt.G1.Rows(0).Cells(5).Value))
        ' The tax share of a gross 119 at 19 percent is 119 - 119 / 1.19 = 19.
        Assert.StartsWith(Format(19, "#,##0.00"), CStr(Haupt.G1.Rows(0).Cells(6).Value))
        ' For 10.7 at 7 percent, 10.7 - 10.7 / 1.07 = 0.7.
        Assert.StartsWith(Format(0.7, "#,##0.00"), CStr(Haupt.G1.Rows(1).Cells(6).Value))
        Assert.StartsWith(Format(108.3, "##,##0.00"), CStr(Haupt.G1.Rows(1).Cells(9).Value))
        Assert.Contains(Format(108.3, "##,##0.00"), Haupt.LblBestand.Text)

        Haupt.Size = New Size(900, 500)
        Haupt.G1.Columns(3).Width = 300
        Schliessen()
        Dim gespeichert As String = CStr(Lesen(a, "SELECT SpaltenMain FROM Besitzer"))
        ' The size is saved as "h" and "w" with six digits each: a height of 500 gives 000500 and
        ' a width of 900 gives 000900.
        Assert.Equal("h000500w000900", CStr(Lesen(a, "SELECT Fenstergr FROM Besitzer")))
        ' Widening column 3 by hand must change the stored shares away from the default.
        Assert.NotEqual("sp008006026014004009011011011", gespeichert)

        ' Drops the form so the second start has to read the size and shares back from the book.
        Forms.Frm01Main = Nothing
        Starten()
        Assert.Equal(New Size(900, 500), Haupt.Size)
        ' SpaM3 is the three digits at positions 9 to 11 of the saved string, after "sp" and two
        ' other shares; in the default string these are 026.
        Assert.Equal(CInt(Mid(gespeichert, 9, 3)), SpaM3)
        Assert.InRange(Haupt.G1.Columns(3).Width, CInt((Haupt.G1.Width - 21) * SpaM3 / 100) - 1, CInt(Haupt.G1.Width * SpaM3 / 100) + 1)
    End Sub
End Class
