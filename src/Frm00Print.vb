' Builds and shows a cash-book print preview in a local report viewer, using the embedded
' definition Rep01.rdlc and the dataset DSReport. When the form loads with PrintWas set to
' "Report01", the form first fills the main data source. It then queries the SQLite table cb2 for
' totals over the range BerStart to BerEnde and passes the report about twenty text parameters.
' Differenzberechnen and U_BerichtFuellen must run before the parameters are built, because the
' parameters read the strings those two methods fill. Two subreport handlers supply the per-tax
' tables ReportA and ReportE while the report renders.
Imports Microsoft.Reporting.WinForms
Imports System.Data.SQLite

Public Class Frm00Print
    ''' <summary>
    ''' Report parameters are kept as fields but are only created and used inside Report01.
    ''' </summary>
    Dim Pname1 As ReportParameter
    Dim Ptitel As ReportParameter
    Dim Pvonbis As ReportParameter
    Dim PrepDat As ReportParameter
    Dim U_Datum As ReportParameter
    Dim U_Beschreibung As ReportParameter
    Dim U_Kategorie As ReportParameter
    Dim U_MWSt As ReportParameter
    Dim U_Betrag As ReportParameter
    Dim prmTxtAnfBest As ReportParameter
    Dim prmBetrAnfBest As ReportParameter
    Dim prmTxtEndBest As ReportParameter
    Dim prmBetrEndBest As ReportParameter
    Dim prmCurr As ReportParameter
    Dim prmAuswertung As ReportParameter
    Dim prmEinnahmen As ReportParameter
    Dim prmAusgaben As ReportParameter
    Dim prmVerbleibende As ReportParameter
    Dim prmGesNetto As ReportParameter
    Dim prmDifferenz As ReportParameter
    ''' <summary>
    ''' Formatted totals, set by Differenzberechnen and U_BerichtFuellen and read later when
    ''' Report01 builds prmVerbleibende and prmDifferenz.
    ''' </summary>
    Dim MWST As String
    Dim Vorst As String
    Dim USteuer As String
    Dim SumDiff As String
    ''' <summary>
    ''' Numeric forms of the totals above; each string is formatted from its Double.
    ''' </summary>
    Dim DblMwst As Double
    Dim DblVorst As Double
    Dim DblUsteuer As Double
    Dim DblSumDiff As Double

    Private Sub Frm00Print_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ModFunctions.GetCaption(idLang, "38") ' "Drucken"
        ' For any other PrintWas value the viewer is refreshed with no data source or definition
        ' set by this form.
        If PrintWas = "Report01" Then
            Report01()
        End If
        ' Rendering starts here, after Report01 has attached the data, the parameters and the
        ' subreport handlers.
        ReportViewer2.RefreshReport()
        ReportViewer2.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
    End Sub
    ''' <summary>
    ''' Sets up the viewer from a reset state: main data source, report definition, totals,
    ''' parameters, window size and subreport handlers, in that order.
    ''' </summary>
    Sub Report01()
        ' Reportviewer Reset auf alle Fälle, sonst werden alle Daten immer wieder in Report kopiert
        ' DSReport ist Reportdaten
        ReportViewer2.Reset()
        ' Report Datenquellen setzen
        Dim RDS01 As New ReportDataSource("DS01")
        RDS01.Value = DSReport.Tables("Report")
        ReportViewer2.LocalReport.DataSources.Add(RDS01)
        'Namen des Rdlc verbinden
        ReportViewer2.LocalReport.ReportEmbeddedResource = "Kassenbuch7x.Rep01.rdlc"  'legt fest, welches report zu laden ist
        ' The display name is the default file name suggested when the report is exported.
        ReportViewer2.LocalReport.DisplayName = "TALDATEC_" & Booktitel ' Vorschlag für Speichernamen
        ' Differenzberechnen
        Differenzberechnen()
        ' ReportA für Reportdaten Ausgaben, ReportE für Reportdaten Einnahmen
        U_BerichtFuellen()
        'Parameter ausfüllen und mit der Reporteigenschaft verbinden
        Pname1 = New ReportParameter("parmName1", Name1 & vbNewLine & Name2 & vbNewLine & Street & vbNewLine & PLZ & " " & Ort)
        Ptitel = New ReportParameter("parmTitel", Booktitel)
        Pvonbis = New ReportParameter("parmVonBis", GetCaption(idLang, "l136") & ": " & Frm00aPrintauswahl.DTPstart.Value & "  " & GetCaption(idLang, "to") & ": " & Frm00aPrintauswahl.DTPend.Value) ' Gültigkeit Bericht Von  bis
        PrepDat = New ReportParameter("parmReportDate", Frm00aPrintauswahl.DTPprintdate.Value.ToString("d")) 'aufbereitungsdatum
        U_Datum = New ReportParameter("U_Datum", GetCaption(idLang, "l119"))
        U_Beschreibung = New ReportParameter("U_Beschreibung", GetCaption(idLang, "41"))
        U_Kategorie = New ReportParameter("U_Kategorie", GetCaption(idLang, "54"))
        U_MWSt = New ReportParameter("U_MWSt", MWStBez)
        U_Betrag = New ReportParameter("U_Betrag", GetCaption(idLang, "R27"))
        Dim AnzeigeAnfang As String
        ' If the opening balance A_Bestand is zero, both the label and the amount become a single
        ' space, so that line appears blank on the report.
        AnzeigeAnfang = CStr(IIf(A_Bestand <> 0, GetCaption(idLang, "R30") & " " & CStr(DatEnde), " "))
        prmTxtAnfBest = New ReportParameter("prmTxtAnfBest", AnzeigeAnfang) 'Anzeige Anfangsbestand
        ' The trailing space in the format separates the number from Curr; for example, 1234.5
        ' becomes "1,234.50 EUR" if Curr is "EUR".
        AnzeigeAnfang = CStr(IIf(A_Bestand <> 0, Format(A_Bestand, "#,##0.00 ") & Curr, " "))
        prmBetrAnfBest = New ReportParameter("prmBetrAnfBest", AnzeigeAnfang) 'Anzeige Anfangsbestand
        prmTxtEndBest = New ReportParameter("prmTxtEndBest", GetCaption(idLang, "R31") & " " & CStr(DatEndBericht))
        prmBetrEndBest = New ReportParameter("prmBetrEndBest", Format(E_Bestand, "#,##0.00 ") & Curr)
        prmCurr = New ReportParameter("prmCurr", Curr)
        prmAuswertung = New ReportParameter("prmAuswertung", GetCaption(idLang, "R17"))
        prmEinnahmen = New ReportParameter("prmEinnahmen", GetCaption(idLang, "R33") & ": " & CStr(Frm00aPrintauswahl.DTPstart.Value) & " - " & CStr(Frm00aPrintauswahl.DTPend.Value))
        prmAusgaben = New ReportParameter("prmAusgaben", GetCaption(idLang, "R37") & ": " & CStr(Frm00aPrintauswahl.DTPstart.Value) & " - " & CStr(Frm00aPrintauswahl.DTPend.Value))
        ' Produces the tax summary line "output tax ./. input tax = remainder", using the strings
        ' U_BerichtFuellen computed; "./." reads as minus.
        prmVerbleibende = New ReportParameter("prmVerbleibende", GetCaption(idLang, "R38") & " = " & MWStBez & " (" & GetCaption(idLang, "R33") & ")" & " " & MWST & " " & Curr & " ./. " & GetCaption(idLang, "R32") & " (" & GetCaption(idLang, "R37") & ")" & " " & Vorst & " " & Curr & " = " & USteuer & " " & Curr)
        prmGesNetto = New ReportParameter("prmGesNetto", GetCaption(idLang, "F13"))
        ' SumDiff already ends in a space from its format, so Curr follows directly.
        prmDifferenz = New ReportParameter("prmDifferenz", GetCaption(idLang, "46") & ": " & CStr(Frm00aPrintauswahl.DTPstart.Value) & " - " & CStr(Frm00aPrintauswahl.DTPend.Value) & " =       " & SumDiff & Curr)
        'parmeter holen
        ReportViewer2.LocalReport.SetParameters(Pname1)
        ReportViewer2.LocalReport.SetParameters(Ptitel)
        ReportViewer2.LocalReport.SetParameters(Pvonbis)
        ReportViewer2.LocalReport.SetParameters(PrepDat)
        ReportViewer2.LocalReport.SetParameters(U_Datum)
        ReportViewer2.LocalReport.SetParameters(U_Beschreibung)
        ReportViewer2.LocalReport.SetParameters(U_Kategorie)
        ReportViewer2.LocalReport.SetParameters(U_MWSt)
        ReportViewer2.LocalReport.SetParameters(U_Betrag)
        ReportViewer2.LocalReport.SetParameters(prmTxtAnfBest)
        ReportViewer2.LocalReport.SetParameters(prmBetrAnfBest)
        ReportViewer2.LocalReport.SetParameters(prmTxtEndBest)
        ReportViewer2.LocalReport.SetParameters(prmBetrEndBest)
        ReportViewer2.LocalReport.SetParameters(prmCurr)
        ReportViewer2.LocalReport.SetParameters(prmAuswertung)
        ReportViewer2.LocalReport.SetParameters(prmEinnahmen)
        ReportViewer2.LocalReport.SetParameters(prmAusgaben)
        ReportViewer2.LocalReport.SetParameters(prmVerbleibende)
        ReportViewer2.LocalReport.SetParameters(prmGesNetto)
        ReportViewer2.LocalReport.SetParameters(prmDifferenz)
        ReportViewer2.ResetPageSettings()
        Me.Width = 770
        Me.Height = 1000
        ' aktivieren der subreports 
        AddHandler ReportViewer2.LocalReport.SubreportProcessing, AddressOf SubreportProcessingEventHandler1
        AddHandler ReportViewer2.LocalReport.SubreportProcessing, AddressOf SubreportProcessingEventHandler2
    End Sub
    ''' <summary>
    ''' Computes the net cash movement (total in minus total out) for the report range.
    ''' </summary>
    Sub Differenzberechnen()
        'Berechnung Differenz
        '-------------------------------
        sqlite_Cmd = SQLconn1.CreateCommand
        ' BerStart and BerEnde are inserted into the SQL text as they are, so they must already be
        ' literals comparable with DatumB.
        sqlite_Cmd.CommandText = "SELECT Sum(GeldIN) as sgi, Sum(GeldOut) as sgo FROM cb2" & " WHERE (((DatumB)Between " & BerStart & " And " & BerEnde & "))"
        ' With System.Data.SQLite, the password has to be set before Open for an encrypted
        ' database to be readable.
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        Try
            sqlR = sqlite_Cmd.ExecuteReader
            sqlR.Read()
            ' Sum returns NULL when no rows match, so each missing sum counts as 0; for example,
            ' 500 in and 320 out gives 180.
            DblSumDiff = IIf(IsDBNull(sqlR.Item("sgi")), 0, sqlR.Item("sgi")) - IIf(IsDBNull(sqlR.Item("sgo")), 0, sqlR.Item("sgo"))
            ' Format pattern "#,##0.00 " turns the 180 example into "180.00 ".
            SumDiff = Format(DblSumDiff, "#,##0.00 ")
        Finally
            ' Also after a failed read, so that the next Open finds the connection closed.
            If sqlR IsNot Nothing Then sqlR.Close()
            ' The reader and connection are closed in the Finally block, so the Open in
            ' U_BerichtFuellen finds the connection closed even after a failed read.
            SQLconn1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the per-tax-rate tables for expenses (ReportA) and income (ReportE), then computes the
    ''' tax contained in the income and in the expenses.
    ''' </summary>
    Sub U_BerichtFuellen()
        ' Subreport mit dem Bericht Ausgaben und Einnahmen getrennt füllen Report melden keine Steuer als Data Result
        ' -----------------------------------------
        '    (für die Ausgaben von Ausgabe != null)
        PrintSQL = "SELECT Tax, Sum(cb2.GeldOut) AS SumOut FROM cb2" & " WHERE (((cb2.DatumB) Between " & BerStart & " And " & BerEnde & ")) GROUP By Tax HAVING (((Sum(cb2.GeldOut))>0)) Order by Tax"
        ReportA = New SQLiteDataAdapter(PrintSQL, SQLconn1)
        SQLconn1.SetPassword(DbPw)
        ' The connection is opened explicitly and stays open across both Fill calls and the reader
        ' below, then is closed at the end.
        SQLconn1.Open()
        ' Fill adds rows to DSReport's "ReportA" table, creating the table if it does not exist
        ' yet.
        ReportA.Fill(DSReport, "ReportA")
        '(für die Einahmen von Einnahme != null)
        PrintSQL = "SELECT Tax, Sum(cb2.GeldIN) AS SumEin FROM cb2" & " WHERE (((cb2.DatumB) Between " & BerStart & " And " & BerEnde & ")) GROUP By Tax HAVING (((Sum(cb2.GeldIN))>0)) Order by Tax"
        ReportE = New SQLiteDataAdapter(PrintSQL, SQLconn1)
        ReportE.Fill(DSReport, "ReportE")
        'MWSt berechnen
        '--------------------
        sqlite_Cmd = SQLconn1.CreateCommand
        ' Gets the tax portion of a gross amount as amount / (rate + 100) * rate; for example, a
        ' gross of 119 at Tax 19 gives 119 / 119 * 19 = 19.
        sqlite_Cmd.CommandText = "SELECT Sum((GeldIN/([Tax] + 100)*Tax)) AS MWSt, Sum((GeldOut/([Tax] + 100)*Tax)) AS Vorst FROM cb2" & " WHERE (((DatumB)Between " & BerStart & " And " & BerEnde & "))"
        sqlR = sqlite_Cmd.ExecuteReader
        sqlR.Read()
        ' No matching rows gives NULL sums, which become 0.
        DblMwst = IIf(IsDBNull(sqlR.Item("MWSt")), 0, sqlR.Item("MWSt"))
        MWST = Format(DblMwst, "#,##0.00")
        DblVorst = IIf(IsDBNull(sqlR.Item("Vorst")), 0, sqlR.Item("Vorst"))
        Vorst = Format(DblVorst, "#,##0.00")
        ' The remainder is output tax minus input tax; for example, 19 - 7 = 12.
        DblUsteuer = DblMwst - DblVorst
        USteuer = Format(DblUsteuer, "#,##0.00")
        sqlR.Close()
        SQLconn1.Close()
    End Sub
    ''' <summary>
    ''' Supplies the expense-by-tax table to the subreport as the data source named DS01Sub_A.
    ''' </summary>
    Public Sub SubreportProcessingEventHandler1(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        ' Kundenreports werden erzeugt
        ' hier aufrufen von einzelnen Rdlc's für die unteren Reports
        ' Hochzaehlen subreports es werden soviele wie datasources da sind
        e.DataSources.Add(New ReportDataSource("DS01Sub_A", DSReport.Tables("ReportA")))
    End Sub
    ''' <summary>
    ''' Supplies the income-by-tax table to the subreport as the data source named DS01Sub_E.
    ''' </summary>
    Public Sub SubreportProcessingEventHandler2(ByVal sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        ' Kundenreports werden erzeugt
        ' hier aufrufen von einzelnen Rdlc's für die unteren Reports
        ' Hochzaehlen subreports es werden soviele wie datasources da sind
        e.DataSources.Add(New ReportDataSource("DS01Sub_E", DSReport.Tables("ReportE")))
    End Sub

    ''' <summary>
    ''' Sets the zoom again on every resize, so the page keeps fitting the current window width.
    ''' </summary>
    Private Sub Frm00Print_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ReportViewer2.ZoomMode = ZoomMode.PageWidth ' begrenzt die Anzeige auf die viewportbreite
    End Sub

End Class
