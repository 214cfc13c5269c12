' Bookings, the warnings, the day lock and the search.
Public Class BuchungTests
    Inherits Hilfe

    ''' <summary>
    ''' Two bookings with dates stored as yyyyMMdd text: 100 in and 11.90 out at 19 %, so the cash
    ''' balance is 88.10 and the last booking date is 2026-03-05.
    ''' </summary>
    Private Function Buch() As String
        Dim a As String = BuchAnlegen("Kasse", "Kasse")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260301', '1', 1, 'Einlage', 'Bank', 0, 100, 0)")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260305', '2', 2, 'Papier', 'Büro', 19, 0, 11.9)")
        Return a
    End Function

    ''' <summary>
    ''' Finds the row by the description in column 3 and selects it through column 1; an unknown
    ''' description throws with that text, so a missing row fails the test at once.
    ''' </summary>
    Private Sub Zeile(beschreibung As String)
        For Each r As DataGridViewRow In Haupt.G1.Rows
            If CStr(r.Cells(3).Value) = beschreibung Then Haupt.G1.CurrentCell = r.Cells(1) : Exit Sub
        Next
        Throw New Exception(beschreibung)
    End Sub

    <Fact>
    Public Sub NeueBuchungErhoehtDenBestandUndLeereBeschreibungWirdAbgewiesen()
        Dim a As String = Buch()
        Starten()
        Haupt.CmdNew.PerformClick()
        ' The next running number follows the two stored ones, and the date starts at the last
        ' booking's date.
        Assert.Equal("3", Haupt.TxtLfNr.Text)
        Assert.Equal(New Date(2026, 3, 5), Haupt.DT1.Value.Date)
        ' A comma decimal is typed, and the saved value is checked as 50.25 below.
        Haupt.TxtEingang.Text = "50,25"
        Using t = MeldungBestaetigen()
            Haupt.CmdSave.PerformClick()
        End Using
        Assert.Contains("Please enter a description.", Gesehen.Single())
        Assert.Equal(2L, Lesen(a, "SELECT COUNT(*) FROM cb2"))

        Haupt.List1.SelectedIndex = Haupt.List1.Items.IndexOf("Einlage")
        ' The list's click handler is private, so it is invoked by reflection to take "Einlage" as
        ' the description before the second save.
        GetType(Frm01Main).GetMethod("List1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Haupt, {Haupt.List1, EventArgs.Empty})
        Haupt.CmdSave.PerformClick()
        Assert.Equal(50.25, Lesen(a, "SELECT GeldIN FROM cb2 WHERE lfdNr = '3' AND Beschreibung = 'Einlage' AND DatumB = '20260305'"))
        ' 100 − 11.90 + 50.25 = 138.35, formatted with the same pattern and culture the label
        ' uses.
        Assert.Contains(Format(138.35, "##,##0.00"), Haupt.LblBestand.Text)
        Assert.False(Haupt.CmdSave.Visible)
    End Sub

    <Fact>
    Public Sub BearbeitenAendertUndLoeschenFragtVorher()
        Dim a As String = Buch()
        Starten()
        Zeile("Papier")
        Haupt.CmdEdit.PerformClick()
        ' Commas become points so the check holds under any decimal separator.
        Assert.Equal("11.90", Haupt.TxtAusgang.Text.Replace(",", "."))
        Haupt.TxtAusgang.Text = "20"
        Haupt.CmdSave.PerformClick()
        Assert.Equal(20.0, Lesen(a, "SELECT GeldOut FROM cb2 WHERE Beschreibung = 'Papier'"))
        ' The count stays 2, so saving an edit updates the row rather than adding one.
        Assert.Equal(2L, Lesen(a, "SELECT COUNT(*) FROM cb2"))

        Zeile("Papier")
        ' ButRight declines the question and the row stays; ButLeft below confirms and deletes it,
        ' leaving one grid row.
        Using t = Antworten(Function() Forms.FrmXmessage, Sub(f) Forms.FrmXmessage.ButRight.PerformClick())
            Haupt.CmdDel.PerformClick()
        End Using
        Assert.Equal(2L, Lesen(a, "SELECT COUNT(*) FROM cb2"))
        Zeile("Papier")
        Using t = Antworten(Function() Forms.FrmXmessage, Sub(f) Forms.FrmXmessage.ButLeft.PerformClick())
            Haupt.CmdDel.PerformClick()
        End Using
        Assert.Equal(0L, Lesen(a, "SELECT COUNT(*) FROM cb2 WHERE Beschreibung = 'Papier'"))
        Assert.Equal(1, Haupt.G1.RowCount)
        Assert.All(Gesehen, Sub(g) Assert.Contains("Delete this booking?", g))
    End Sub

    <Fact>
    Public Sub WarnungenErscheinenUndNichtMehrWarnenWirdGespeichert()
        Dim a As String = Buch()
        ' Only the full version lets the warnings be turned off.
        Puk = 5
        Starten()
        Haupt.CmdNew.PerformClick()
        Haupt.DT1.Value = New Date(2026, 3, 1)
        ' Dated 2026-03-01, before the last booking of 2026-03-05, and 500 out against a balance
        ' of 88.10, so both warnings must appear, the money one first.
        Haupt.TxtBeschreibung.Text = "Miete" : Haupt.TxtAusgang.Text = "500"
        ' Only the first warning's box is ticked; each warning opens unticked.
        Dim angehakt As New List(Of Boolean)
        Using t = Antworten(Function() Forms.FrmMsgDateMoney,
                            Sub(f)
                                angehakt.Add(Forms.FrmMsgDateMoney.CheckBox1.Checked)
                                ' Gesehen already holds the current dialog, so the count is 1 only
                                ' for the first warning; ticking it stores keinGeld = 1 while
                                ' checkDate stays 0.
                                Forms.FrmMsgDateMoney.CheckBox1.Checked = (Gesehen.Count = 1)
                                Forms.FrmMsgDateMoney.Button1.PerformClick()
                            End Sub)
            Haupt.CmdSave.PerformClick()
        End Using
        Assert.Equal(2, Gesehen.Count)
        Assert.Contains("The expense is larger than the cash.", Gesehen(0))
        Assert.Contains("The date lies before the last booking.", Gesehen(1))
        Assert.Equal({False, False}, angehakt.ToArray())
        Assert.Equal(1L, Lesen(a, "SELECT keinGeld FROM Besitzer"))
        Assert.Equal(0L, Lesen(a, "SELECT checkDate FROM Besitzer"))
        Assert.True(Haupt.KGaus.Checked)
        ' Neither warning stops the booking: the 500 is saved after both are clicked away.
        Assert.Equal(500.0, Lesen(a, "SELECT GeldOut FROM cb2 WHERE Beschreibung = 'Miete'"))

        ' The menu turns the money warning on again and saves it.
        Menue(Haupt.KGein)
        Assert.Equal(0L, Lesen(a, "SELECT keinGeld FROM Besitzer"))
    End Sub

    <Fact>
    Public Sub ErsteBuchungEinesLeerenBuchesWarntNichtVorDemDatum()
        Dim a As String = BuchAnlegen("Kasse", "Kasse")
        Starten()
        Haupt.CmdNew.PerformClick()
        ' An empty book has no earlier booking, so a date ten days back and an income bring no
        ' warning at all.
        Haupt.DT1.Value = Today.AddDays(-10)
        Haupt.TxtBeschreibung.Text = "Einlage" : Haupt.TxtEingang.Text = "100"
        Using t = Antworten(Function() Forms.FrmMsgDateMoney, Sub(f) Forms.FrmMsgDateMoney.Button1.PerformClick())
            Haupt.CmdSave.PerformClick()
        End Using
        Assert.Empty(Gesehen)
        Assert.Equal(1L, Lesen(a, "SELECT COUNT(*) FROM cb2"))
    End Sub

    <Fact>
    Public Sub SchliessenSchreibtFestUndFestgeschriebeneBuchungBleibt()
        Dim a As String = Buch()
        ' With Bes2 set to '1', closing is expected to stamp cdb1 without the question answered in
        ' the test further down.
        Ausfuehren(a, "UPDATE Besitzer SET Bes2 = '1'")
        Starten()
        Haupt.Close()
        ' MIN ignores NULL, so this shows at least one row is stamped with today's date in ISO
        ' form and none earlier.
        Assert.Equal(Format(Today, "yyyy-MM-dd"), Lesen(a, "SELECT MIN(cdb1) FROM cb2"))

        ' The book is opened again after the close; both edit and delete of the locked Papier row
        ' must each give the lock message, two in all, and no row goes.
        Forms.Frm01Main = Nothing
        Starten()
        Zeile("Papier")
        Using t = MeldungBestaetigen()
            Haupt.CmdEdit.PerformClick()
            Haupt.CmdDel.PerformClick()
        End Using
        Assert.Equal(2, Gesehen.Count)
        Assert.All(Gesehen, Sub(g) Assert.Contains("This booking is locked", g))
        Assert.False(Haupt.CmdSave.Visible)
        Assert.Equal(2L, Lesen(a, "SELECT COUNT(*) FROM cb2"))
    End Sub

    <Fact>
    Public Sub UnterThailaendischemKalenderBleibenDatenUndSperrtagGregorianisch()
        Dim a As String = Buch()
        Ausfuehren(a, "UPDATE cb2 SET cdb1 = '2026-03-01'")
        Ausfuehren(a, "UPDATE Besitzer SET Bes2 = '1'")
        Dim vorher = Threading.Thread.CurrentThread.CurrentCulture
        ' The Thai culture counts its years 543 ahead of the stored Gregorian ones.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("th-TH")
        Try
            Starten()
            Assert.Equal(New Date(2026, 3, 5), DateEnd)
            Assert.Equal(New Date(2026, 3, 1), Lockdate)
            Haupt.Close()
        Finally
            ' The culture is restored in Finally, so a failed assertion cannot leave other tests
            ' running under th-TH.
            Threading.Thread.CurrentThread.CurrentCulture = vorher
        End Try
        ' The expected stamp is built with the invariant culture, so it must carry the Gregorian
        ' year.
        Assert.Equal(Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture), Lesen(a, "SELECT MIN(cdb1) FROM cb2"))
    End Sub

    <Fact>
    Public Sub NachfrageVorDemFestschreibenKannAbgelehntWerden()
        Dim a As String = Buch()
        Starten()
        Assert.Equal(0, Fest)
        Using t = Antworten(Function() Forms.FrmXmessage, Sub(f) Forms.FrmXmessage.ButRight.PerformClick())
            Haupt.Close()
        End Using
        Assert.Contains("Lock the bookings now?", Gesehen.Single())
        ' Declining the lock leaves every cdb1 NULL, and MIN over only NULLs reads back as DBNull.
        Assert.IsType(Of DBNull)(Lesen(a, "SELECT MIN(cdb1) FROM cb2"))
    End Sub

    <Fact>
    Public Sub SucheWaehltDieNaechstePassendeBuchung()
        Buch()
        ' Search is a feature of the full version.
        Puk = 5
        Starten()
        ' Search starts from the first row; "büro" in lower case must still find Papier through
        ' its category "Büro".
        Haupt.G1.CurrentCell = Haupt.G1.Rows(0).Cells(1)
        Using t = Antworten(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Alle(f).OfType(Of TextBox).Any()),
                            Sub(f)
                                Dim eingabe = Alle(f).OfType(Of TextBox).First()
                                ' The first dialog gets "büro"; the second search gets "Strom",
                                ' which matches nothing and brings the "Nothing found" message
                                ' that MeldungBestaetigen clicks away.
                                eingabe.Text = If(Gesehen.Count = 1, "büro", "Strom")
                                f.AcceptButton.PerformClick()
                            End Sub)
            Haupt.CmdSuch.PerformClick()
            Assert.Equal("Papier", CStr(Haupt.G1.CurrentRow.Cells(3).Value))
            Using m = MeldungBestaetigen()
                Haupt.CmdSuch.PerformClick()
            End Using
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("Nothing found: Strom"))
    End Sub
End Class
