' Export to Excel (two and one column), Access and text.
Public Class ExportTests
    Inherits Hilfe

    Private Buch As String

    ''' <summary>
    ''' Builds the Kasse book with three bookings: a deposit of 200, a sale of 119 at 19 and a
    ''' purchase of 10.7 at 7. The balance therefore runs 200, 319, 308.3, and every assertion in
    ''' this class rests on these rows. Puk must be set before Starten, which shows the main window
    ''' and runs its Load.
    ''' </summary>
    Private Sub Oeffnen(puk As Double)
        Buch = BuchAnlegen("Kasse", "Kasse")
        Ausfuehren(Buch, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260301', '1', 1, 'Einlage', '', 0, 200, 0)")
        Ausfuehren(Buch, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260302', '2', 2, 'Verkauf', 'Waren', 19, 119, 0)")
        Ausfuehren(Buch, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260305', '3', 3, 'Papier', 'Büro', 7, 0, 10.7)")
        ' The export is behind the licence level; the test sets it behind the check.
        Me.Puk = puk
        Starten()
    End Sub

    ''' <summary>
    ''' VB names are case-insensitive, so inside this class Puk means this property and the
    ''' parameter puk of Oeffnen hides it, hence Me.Puk there. The setter names ModFunctions.Puk
    ''' outright because a bare Puk here would refer back to this property.
    ''' </summary>
    Private WriteOnly Property Puk As Double
        Set(value As Double)
            ModFunctions.Puk = value
        End Set
    End Property

    ''' <summary>Runs the export dialog with one format; the folder dialog keeps the books folder.</summary>
    Private Sub Exportieren(format As Func(Of RadioButton))
        ' Exceptions raised while the modal export dialog runs arrive through
        ' Application.ThreadException or from the save click, not in this call. Both kinds are
        ' gathered here and checked only after the dialog has closed and the handler is removed.
        Dim fehler As New List(Of Exception)
        Dim h As Threading.ThreadExceptionEventHandler = Sub(o, e) fehler.Add(e.Exception)
        AddHandler Application.ThreadException, h
        ' Once the export dialog shows, this picks the format and then clicks save. During the
        ' save a second timer clicks OK on the folder dialog the save opens, which is any other
        ' visible modal form with an OK button. The export dialog is then cancelled so that Menue
        ' can return.
        Using t = Antworten(Function() Forms.Frm05Export, Sub(f)
                                                            format().Checked = True
                                                            Using ordner = Antworten(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(d) d.Visible AndAlso d.Modal AndAlso d IsNot Forms.Frm05Export AndAlso Alle(d).OfType(Of Button).Any(Function(b) b.Text = "OK")),
                                                                                     Sub(d) Alle(d).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
                                                                Try
                                                                    Forms.Frm05Export.ButSave.PerformClick()
                                                                Catch ex As Exception
                                                                    fehler.Add(ex)
                                                                End Try
                                                            End Using
                                                            Forms.Frm05Export.ButCancel.PerformClick()
                                                        End Sub)
            ' Menue raises the item's click directly, and the export dialog opens modally. This
            ' call returns only after the timer's ButCancel click has closed it.
            Menue(Haupt.KeyExport)
        End Using
        RemoveHandler Application.ThreadException, h
        ' Only the hand-off of the text file to Notepad, which this machine lacks, may fail.
        Assert.All(fehler, Sub(x) Assert.Contains("ExpExText", x.StackTrace))
    End Sub

    ''' <summary>
    ''' Path the assertions read: the books folder plus a name holding the title and the first and
    ''' last DatumB inserted by Oeffnen. Editing those rows means editing this name too.
    ''' </summary>
    Private Function Datei(endung As String) As String
        Return OrtEigBooks & "/Kasse - 20260301 - 20260305" & endung
    End Function

    <Fact>
    Public Sub TextdateiHatBestandUndMwStAnteil()
        Oeffnen(2)
        ' A description that holds the delimiter stays one field.
        Ausfuehren(Buch, "UPDATE cb2 SET Beschreibung = 'Verkauf; bar' WHERE lfdNr = '2'")
        Exportieren(Function() Forms.Frm05Export.RBtext)
        Dim z = File.ReadAllLines(Datei(".Txt"))
        ' The column header is line index 1, the sale is index 3 and the purchase index 4.
        Assert.Equal(5, z.Length)
        Assert.StartsWith("#;Date;Receipt no.;Description;Category;%;", z(1))
        ' The expected row is built with CStr and Format, so it follows the machine's culture. The
        ' tax share of 119 at 19 percent is 119 × 19 / 119 = 19, and the balance is 200 + 119 =
        ' 319. The description holding the semicolon is written in double quotes.
        Assert.Equal("2;" & CStr(New Date(2026, 3, 2)) & ";2;""Verkauf; bar"";Waren;19;" & Format(19, "#0.00") & ";" & Format(119, "#0.00") & ";" & Format(0, "#0.00") & ";" & Format(319, "#0.00") & ";0", z(3))
        ' The purchase of 10.7 at 7 percent carries 10.7 × 7 / 107 = 0.7 tax, and the balance
        ' falls to 319 − 10.7 = 308.3.
        Assert.EndsWith(";" & Format(0.7, "#0.00") & ";" & Format(0, "#0.00") & ";" & Format(10.7, "#0.00") & ";" & Format(308.3, "#0.00") & ";0", z(4))
    End Sub

    <Fact>
    Public Sub ExcelInZweiUndEinerSpalte()
        Oeffnen(5)
        ' Both exports run under one message answerer, because any FrmXmessage shown during either
        ' must be confirmed before its export can go on.
        Using m = MeldungBestaetigen()
            Exportieren(Function() Forms.Frm05Export.RBex2Spalten)
            Exportieren(Function() Forms.Frm05Export.RBex1Spalte)
        End Using
        ' Two-column layout: header row 1 is bold, and the purchase is in row 4. Its outgoing 10.7
        ' is in column I, its tax share signed negative in G and the balance in J. Nothing follows
        ' the three bookings.
        Using zwei As New ClosedXML.Excel.XLWorkbook(Datei("(2Sp).xlsx"))
            Dim b = zwei.Worksheet(1)
            Assert.Equal("No.", b.Cell("A1").GetString())
            Assert.Equal("Date", b.Cell("B1").GetString())
            Assert.Equal("Balance", b.Cell("J1").GetString())
            Assert.True(b.Cell("A1").Style.Font.Bold)
            Assert.Equal("Papier", b.Cell("D4").GetString())
            Assert.Equal(10.7, b.Cell("I4").GetDouble())
            Assert.Equal(-0.7, b.Cell("G4").GetDouble(), 6)
            Assert.Equal(308.3, b.Cell("J4").GetDouble(), 6)
            Assert.True(b.Cell("A5").IsEmpty())
        End Using
        ' One-column layout: the amount in H carries the sign, so the purchase reads −10.7. The
        ' comma is swapped so the check also holds on a machine with a decimal comma.
        Using eins As New ClosedXML.Excel.XLWorkbook(Datei("(1Sp).xlsx"))
            Dim b = eins.Worksheet(1)
            Assert.Equal("Verkauf", b.Cell("D3").GetString())
            Assert.Equal("-10.7", b.Cell("H4").GetString().Replace(",", "."))
            Assert.Equal(308.3, b.Cell("I4").GetDouble(), 6)
        End Using
    End Sub

    <Fact>
    Public Sub AccessDateiHaeltDieBuchungen()
        Oeffnen(5)
        Using m = MeldungBestaetigen()
            Exportieren(Function() Forms.Frm05Export.RBaccess)
        End Using
        ' The .mdb file is opened with SQLite and no password. Income sums to 200 + 119 = 319, the
        ' highest balance is 319 after the sale, and the lowest VAT is −0.7 from the purchase.
        Using c As New System.Data.SQLite.SQLiteConnection("Data Source=" & Datei(".mdb"))
            c.Open()
            Dim cmd = c.CreateCommand()
            cmd.CommandText = "SELECT COUNT(*), SUM([Income]), MAX([Balance]), MIN([VAT]) FROM MyData"
            Using r = cmd.ExecuteReader()
                r.Read()
                Assert.Equal(3L, r.GetInt64(0))
                Assert.Equal(319.0, r.GetDouble(1))
                Assert.Equal(319.0, r.GetDouble(2))
                Assert.Equal(-0.7, r.GetDouble(3), 6)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub OhneLizenzWirdNichtsGeschrieben()
        ' Puk 0 is also what Hilfe's constructor sets. The export must stop at the message and
        ' leave no text file behind.
        Oeffnen(0)
        Using m = MeldungBestaetigen()
            Exportieren(Function() Forms.Frm05Export.RBtext)
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("This feature is not unlocked."))
        Assert.False(File.Exists(Datei(".Txt")))
    End Sub
End Class
