' The evaluation and the printed reports.
Public Class DruckTests
    Inherits Hilfe

    ''' <summary>
    ''' Five bookings: income 500, 119 and 238 (total 857), expenses 10.7 and 300 (total 310.7),
    ''' spread from January to April so date ranges can cut them.
    ''' </summary>
    Private Sub Oeffnen()
        Dim a As String = BuchAnlegen("Kasse", "Kasse")
        For Each z In {"'20260110', '1', 1, 'Einlage', 'Bank', 0, 500, 0",
                       "'20260215', '2', 2, 'Verkauf', 'Waren', 19, 119, 0",
                       "'20260220', '3', 3, 'Verkauf', 'Waren', 19, 238, 0",
                       "'20260305', '4', 4, 'Papier', 'Büro', 7, 0, 10.7",
                       "'20260410', '5', 5, 'Miete', 'Büro', 0, 0, 300"}
            Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES (" & z & ")")
        Next
        ' The evaluation is a feature of the full version.
        Puk = 5
        Starten()
    End Sub

    Private Function Bericht(viewer As Control) As String
        ' The report viewer shows its text in a single TextBox; carriage returns are dropped so
        ' the checks can match lines ending in vbLf alone.
        Return Alle(viewer).OfType(Of TextBox).Single().Text.Replace(vbCr, "")
    End Function

    <Fact>
    Public Sub AuswertungNachBeschreibungMitDrilldownUndDruck()
        Oeffnen()
        Dim zeilen As New List(Of String), einzeln As New List(Of String), druck As String = ""
        Using t = Antworten(Function() Forms.Frm06Auswertung,
                            Sub(f)
                                Dim g = Forms.Frm06Auswertung.DGV1
                                For Each r As DataGridViewRow In g.Rows
                                    ' Columns 0, 2, 3, 5 and 6 hold count, description, percent,
                                    ' income and expense.
                                    zeilen.Add(String.Join("|", {0, 2, 3, 5, 6}.Select(Function(c) CStr(r.Cells(c).Value))))
                                Next
                                ' A click on the second row's header, which Mono raises as MouseClick only.
                                Dim kopf As Rectangle = g.GetRowDisplayRectangle(1, False)
                                ' The point lies 3 pixels inside the left edge of the second row
                                ' (Verkauf), which is the row header; afterwards the grid must
                                ' list that description's two single bookings.
                                GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, kopf.X + 3, kopf.Y + 3, 0)})
                                einzeln.AddRange(Enumerable.Range(0, g.RowCount).Select(Function(i) String.Join("|", g.Rows(i).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))))
                                Using h = Antworten(Function() Forms.Frm06AuswH, Sub(r)
                                                                                   druck = Bericht(Forms.Frm06AuswH.ReportViewer1)
                                                                                   Forms.Frm06AuswH.Close()
                                                                               End Sub)
                                    Forms.Frm06Auswertung.ButPrint.PerformClick()
                                End Using
                                Forms.Frm06Auswertung.ButClose.PerformClick()
                            End Sub)
            Haupt.CmdAnna.PerformClick()
        End Using
        Dim geld = Function(x As Double) Format(x, "#,##0.00 ") & Curr
        ' Percentages go against their own side's total: 500·100/857 = 58.34, 357·100/857 = 41.66,
        ' 300·100/310.7 = 96.56, 10.7·100/310.7 = 3.44; income rows come first, and an empty
        ' amount leaves an empty cell between the bars.
        Assert.Equal({"1|Einlage|" & Format(500 * 100 / 857, "0.00") & "|" & geld(500) & "|",
                      "2|Verkauf|" & Format(357 * 100 / 857, "0.00") & "|" & geld(357) & "|",
                      "1|Miete|" & Format(300 * 100 / 310.7, "0.00") & "|" & "|" & geld(300),
                      "1|Papier|" & Format(10.7 * 100 / 310.7, "0.00") & "|" & "|" & geld(10.7)}, zeilen.ToArray())
        Assert.Equal(2, einzeln.Count)
        Assert.All(einzeln, Sub(z) Assert.Contains("Waren", z))
        Assert.Contains("prmTitel2: Evaluation * Verkauf *", druck)
        ' 357 = 119 + 238, the two Verkauf bookings; the last printed line is the second of them.
        Assert.Contains("prmSumEing: 357", druck)
        Assert.EndsWith(CStr(New Date(2026, 2, 20)) & " | 3 | Waren | 238 | 0" & vbLf, druck)
    End Sub

    <Fact>
    Public Sub LeererZeitraumWirdNichtGedruckt()
        Oeffnen()
        Using t = Antworten(Function() Forms.Frm06Auswertung,
                            Sub(f)
                                ' No booking falls in 2025, so printing is refused with a message.
                                Forms.Frm06Auswertung.DTPstart.Value = New Date(2025, 1, 1)
                                Forms.Frm06Auswertung.DTPend.Value = New Date(2025, 2, 1)
                                Using m = MeldungBestaetigen()
                                    Forms.Frm06Auswertung.ButPrint.PerformClick()
                                End Using
                                Forms.Frm06Auswertung.ButClose.PerformClick()
                            End Sub)
            Haupt.CmdAnna.PerformClick()
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("There is nothing to print."))
    End Sub

    Private Function Drucken(kassenbuch As Boolean) As String
        Dim text As String = ""
        Using t = Antworten(Function() Forms.Frm00aPrintauswahl,
                            Sub(f)
                                Forms.Frm00aPrintauswahl.DTPstart.Value = New Date(2026, 2, 1)
                                Forms.Frm00aPrintauswahl.DTPend.Value = New Date(2026, 3, 31)
                                ' The tax report goes to Frm01Print and its ReportViewer1, the
                                ' cash book to Frm00Print and its ReportViewer2.
                                Forms.Frm00aPrintauswahl.RBSteuer.Checked = Not kassenbuch
                                Forms.Frm00aPrintauswahl.RBKassenbuch.Checked = kassenbuch
                                Using p = Antworten(Function() If(kassenbuch, CType(Forms.Frm00Print, Form), Forms.Frm01Print),
                                                    Sub(r)
                                                        text = Bericht(If(kassenbuch, CType(Forms.Frm00Print.ReportViewer2, Control), Forms.Frm01Print.ReportViewer1))
                                                        r.Close()
                                                    End Sub)
                                    Forms.Frm00aPrintauswahl.ButPrint.PerformClick()
                                End Using
                            End Sub)
            Haupt.CmdPrint.PerformClick()
        End Using
        ' The chosen range is kept as yyyyMMdd text.
        Assert.Equal("20260201", BerStart)
        Assert.Equal("20260331", BerEnde)
        ' Only the January income of 500 lies before 2026-02-01; the end balance is 500 + 119 +
        ' 238 − 10.7 = 846.3, compared to six places because the sum is floating point.
        Assert.Equal(500.0, A_Bestand)
        Assert.Equal(846.3, E_Bestand, 6)
        Return text
    End Function

    <Fact>
    Public Sub KassenbuchZeigtDenZeitraumMitBestaendenUndSteuer()
        Oeffnen()
        Dim text As String = Drucken(True)
        Assert.Contains("parmTitel: Kasse", text)
        ' The difference is 846.3 − 500 = 346.3.
        Assert.Contains("prmBetrEndBest: " & Format(846.3, "#,##0.00 ") & Curr, text)
        Assert.Contains("prmDifferenz: Difference: ", text)
        Assert.Contains(Format(346.3, "#,##0.00 "), text)
        ' The Papier line ends with the running balance after it, 846.3; January's Einlage and
        ' April's Miete lie outside the range.
        Assert.Contains(New Date(2026, 3, 5).ToShortDateString() & " | 4 | Papier | Büro | 7 | 0 | 10.7 | 846.3", text.Replace(",", "."))
        Assert.DoesNotContain("Einlage", text)
        Assert.DoesNotContain("Miete", text)
        ' The subreports sum by tax rate: expenses at 7 % give 10.7, income at 19 % gives 119 +
        ' 238 = 357.
        Assert.Contains("[Rep0xSubA]" & vbLf & "7 | 10.7", text.Replace(",", "."))
        Assert.Contains("[Rep0xSubE]" & vbLf & "19 | 357", text.Replace(",", "."))
        ' A second print shows its own rows only, not those of the first again.
        Assert.Equal(text, Drucken(True))
    End Sub

    <Fact>
    Public Sub SteuerauswertungZeigtMwStUndNetto()
        Oeffnen()
        Dim text As String = Drucken(False)
        Assert.Contains("U_EinnahmeNetto: Income net", text)
        ' 238 gross at 19 % splits into 38 VAT and 200 net; 10.7 at 7 % splits into 0.7 and 10.
        Assert.Contains("Verkauf | Waren | 19 | 38 | 200 | 238 | 0", text.Replace(",", "."))
        Assert.Contains("Papier | Büro | 7 | 0.7 | 10 | 0 | 10.7", text.Replace(",", "."))
        ' 57 is the output tax of the two sales, 19 + 38.
        Assert.Contains("prmVerbleibende: Remaining = VAT (Output tax) " & Format(57, "#,##0.00"), text)
    End Sub
End Class
