' Builds and shows a printable cash-book report in a report viewer. On load, when PrintWas is
' "Report02", Report02 binds the shared table "Report2" to the report's main data source and loads
' an embedded report definition. It then runs Differenzberechnen and U_BerichtFuellen, which query
' the SQLite table cb2 over BerStart to BerEnde and leave totals in this form's fields and in the
' tables ReportA and ReportE of DSReport. Those totals feed the report parameters, and two
' subreport handlers supply the grouped tables when subreports render. Each query method opens and
' closes SQLconn1 itself, so the connection must be closed when either is called.
Imports System.Data.SQLite
Imports Microsoft.Reporting.WinForms

Public Class Frm01Print

    ''' <summary>
    ''' Parameter objects rebuilt on every Report02 call; their names must match the parameters
    ''' declared in the report definition, or SetParameters fails.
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
    Dim U_EinnahmeNetto As ReportParameter
    Dim U_AusgabeNetto As ReportParameter
    Dim U_Rest As ReportParameter
    'report2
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
    ''' Totals written by the two query methods and read by Report02 when it builds parameter text;
    ''' the strings are the formatted forms of the Double fields below.
    ''' </summary>
    Dim MWST As String
    Dim Vorst As String
    Dim USteuer As String
    Dim SumDiff As String
    Dim DblMwst As Double
    Dim DblVorst As Double
    Dim DblUsteuer As Double
    Dim DblSumDiff As Double

    ''' <summary>
    ''' Report02 runs only when PrintWas is "Report02"; for any other value the viewer is refreshed
    ''' with no report set up here.
    ''' </summary>
    Private Sub Frm01Print_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.Text = GetCaption(idLang, "38") 'Drucken

        Select Case PrintWas
            Case "Report02"
                Call Report02()
        End Select

        Me.ReportViewer1.RefreshReport()
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)

    End Sub

    Public Sub Report02()

        Dim RepDat As DateTime
        Dim AnzeigeAnfang As String

        ' Reset discards the previous local report, so the data source added below starts from an
        ' empty list.
        Me.ReportViewer1.Reset()

        Dim rds As ReportDataSource = New ReportDataSource("DS02")
        rds.Value = DSReport.Tables("Report2")

        Me.ReportViewer1.LocalReport.DataSources.Add(rds)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Kassenbuch7x.Rep02.rdlc"
        Me.ReportViewer1.LocalReport.DisplayName = "FGS_" & Booktitel

        ' Must run before the parameters are built, because MWST, Vorst, USteuer and SumDiff are
        ' still empty until these fill them, and the subreports need ReportA and ReportE.
        Differenzberechnen()
        U_BerichtFuellen()

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Report Select 02
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        Pname1 = New ReportParameter("parmName1", Name1 & vbCrLf & Name2 & vbCrLf & Street & vbCrLf & PLZ & " " & Ort)
        Ptitel = New ReportParameter("parmTitel", Booktitel)
        Pvonbis = New ReportParameter("parmVonBis", GetCaption(idLang, "l136") _
                                      & ": " & Frm00aPrintauswahl.DTPstart.Value _
                                      & "  " & GetCaption(idLang, "to") & ": " & Frm00aPrintauswahl.DTPend.Value)

        RepDat = Frm00aPrintauswahl.DTPprintdate.Value

        PrepDat = New ReportParameter("parmReportDate", RepDat.ToString("d"))
        U_Datum = New ReportParameter("U_Datum", GetCaption(idLang, "l119")) 'Datum
        U_Beschreibung = New ReportParameter("U_Beschreibung", GetCaption(idLang, "41")) ' Beschreibung
        U_Kategorie = New ReportParameter("U_Kategorie", GetCaption(idLang, "54")) 'Kategorie
        U_MWSt = New ReportParameter("U_MWSt", MWStBez) ' MwSt
        U_Betrag = New ReportParameter("U_Betrag", GetCaption(idLang, "R27")) 'Betrag Netto
        U_EinnahmeNetto = New ReportParameter("U_EinnahmeNetto", GetCaption(idLang, "R16"))
        U_AusgabeNetto = New ReportParameter("U_AusgabeNetto", GetCaption(idLang, "R26"))
        U_Rest = New ReportParameter("U_Rest", GetCaption(idLang, "45"))

        ' The opening-balance line is shown only when A_Bestand is nonzero; with a zero balance
        ' both the text and the amount become a single space, leaving the report cells blank.
        AnzeigeAnfang = IIf(A_Bestand <> 0.0, GetCaption(idLang, "R30") & " " & DatEnde, " ")
        prmTxtAnfBest = New ReportParameter("prmTxtAnfBest", AnzeigeAnfang)

        ' Format gives two decimals with group separators from the current culture, e.g. 1234.5
        ' becomes "1,234.50 " under en-US, and the trailing space separates it from Curr.
        AnzeigeAnfang = IIf(A_Bestand <> 0.0, Format(A_Bestand, "#,##0.00 ") & Curr, " ")
        prmBetrAnfBest = New ReportParameter("prmBetrAnfBest", AnzeigeAnfang)

        prmTxtEndBest = New ReportParameter("prmTxtEndBest", GetCaption(idLang, "R31") & " " & DatEndBericht)
        prmBetrEndBest = New ReportParameter("prmBetrEndBest", Format(E_Bestand, "#,##0.00 ") & Curr)

        prmCurr = New ReportParameter("prmCurr", Curr)
        prmAuswertung = New ReportParameter("prmAuswertung", GetCaption(idLang, "R17")) 'Auswertung
        prmEinnahmen = New ReportParameter("prmEinnahmen", GetCaption(idLang, "R33") & ": " & Frm00aPrintauswahl.DTPstart.Value & " - " & Frm00aPrintauswahl.DTPend.Value) 'Einnahmen alle netto
        prmAusgaben = New ReportParameter("prmAusgaben", GetCaption(idLang, "R37") & ": " & Frm00aPrintauswahl.DTPstart.Value & " - " & Frm00aPrintauswahl.DTPend.Value) ' Ausgaben alle netto
        ' Builds the tax line as output tax minus input tax; with MWST "190.00" and Vorst "57.00",
        ' U_BerichtFuellen has set USteuer to "133.00", so the text ends "190.00 Curr ./. ...
        ' 57.00 Curr = 133.00 Curr".
        prmVerbleibende = New ReportParameter("prmVerbleibende", GetCaption(idLang, "R38") & " = " & MWStBez _
                               & " (" & GetCaption(idLang, "R33") & ") " & MWST & " " & Curr & " ./. " & GetCaption(idLang, "R32") & " (" & GetCaption(idLang, "R37") & ") " & Vorst _
                               & " " & Curr & " = " & USteuer & " " & Curr) 'Verbleibende Umsatzsteuer (Zahllast)
        prmGesNetto = New ReportParameter("prmGesNetto", GetCaption(idLang, "F13")) 'Kontostand (kassenbestand)
        ' SumDiff already ends in a space from its format string, so Curr follows it directly.
        prmDifferenz = New ReportParameter("prmDifferenz", GetCaption(idLang, "46") & ": " & Frm00aPrintauswahl.DTPstart.Value & " - " _
                                           & Frm00aPrintauswahl.DTPend.Value & " =       " & SumDiff & Curr) 'Differenz im Berichtszeitraum


        Me.ReportViewer1.LocalReport.SetParameters(Pname1)
        Me.ReportViewer1.LocalReport.SetParameters(Ptitel)
        Me.ReportViewer1.LocalReport.SetParameters(Pvonbis)
        Me.ReportViewer1.LocalReport.SetParameters(PrepDat)
        Me.ReportViewer1.LocalReport.SetParameters(U_Datum)
        Me.ReportViewer1.LocalReport.SetParameters(U_Beschreibung)
        Me.ReportViewer1.LocalReport.SetParameters(U_Kategorie)
        Me.ReportViewer1.LocalReport.SetParameters(U_MWSt)
        Me.ReportViewer1.LocalReport.SetParameters(U_Betrag)
        Me.ReportViewer1.LocalReport.SetParameters(U_EinnahmeNetto)
        Me.ReportViewer1.LocalReport.SetParameters(U_AusgabeNetto)
        Me.ReportViewer1.LocalReport.SetParameters(U_Rest)
        'report2
        Me.ReportViewer1.LocalReport.SetParameters(prmTxtAnfBest)
        Me.ReportViewer1.LocalReport.SetParameters(prmBetrAnfBest)
        Me.ReportViewer1.LocalReport.SetParameters(prmTxtEndBest)
        Me.ReportViewer1.LocalReport.SetParameters(prmBetrEndBest)
        Me.ReportViewer1.LocalReport.SetParameters(prmCurr)
        Me.ReportViewer1.LocalReport.SetParameters(prmAuswertung)
        Me.ReportViewer1.LocalReport.SetParameters(prmEinnahmen)
        Me.ReportViewer1.LocalReport.SetParameters(prmAusgaben)
        Me.ReportViewer1.LocalReport.SetParameters(prmVerbleibende)
        Me.ReportViewer1.LocalReport.SetParameters(prmGesNetto)
        Me.ReportViewer1.LocalReport.SetParameters(prmDifferenz)

        ' Both handlers are attached to the same event, so each subreport request gets both named
        ' data sources, and the subreport uses whichever name it declares.
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, _
             New SubreportProcessingEventHandler(AddressOf SubreportProcessingEventHandler1)
        AddHandler Me.ReportViewer1.LocalReport.SubreportProcessing, _
             New SubreportProcessingEventHandler(AddressOf SubreportProcessingEventHandler2)

    End Sub

    ''' <summary>
    ''' Computes total money in minus total money out over the reporting range; e.g. 500 in and 320
    ''' out give DblSumDiff 180 and SumDiff "180.00 ".
    ''' </summary>
    Public Sub Differenzberechnen()
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Differenz berechnen
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        sqlite_Cmd = SQLconn1.CreateCommand()
        ' The range bounds are inserted as literal text, so BerStart and BerEnde must already be
        ' in a form SQLite compares correctly against DatumB.
        sqlite_Cmd.CommandText = "SELECT Sum(GeldIN) as sgi, Sum(GeldOut) as sgo FROM cb2 WHERE (((DatumB)Between " _
            & BerStart & " And " & BerEnde & "))"

        ' The password is set before Open, and the connection is closed at the end so that
        ' U_BerichtFuellen can open it again.
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlR = sqlite_Cmd.ExecuteReader()

        ' An aggregate without GROUP BY returns exactly one row, so Read succeeds even for an
        ' empty range; the sums are then NULL and are treated as 0.
        sqlR.Read()

        DblSumDiff = IIf(IsDBNull(sqlR.Item("sgi")), 0, sqlR.Item("sgi")) - IIf(IsDBNull(sqlR.Item("sgo")), 0, sqlR.Item("sgo"))
        SumDiff = Format(DblSumDiff, "#,##0.00 ")

        sqlR.Close()
        SQLconn1.Close()
    End Sub

    ''' <summary>
    ''' Fills the two per-rate tables used by the subreports and computes output tax, input tax and
    ''' their difference for the reporting range.
    ''' </summary>
    Public Sub U_BerichtFuellen()
        'U_Bericht
        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        'Füllen Reporttabelle
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        PrintSQL = "SELECT Tax, Sum(cb2.GeldOut) AS SumOut FROM cb2 WHERE (((cb2.DatumB) Between " _
            & BerStart & " And " & BerEnde & ")) GROUP By Tax " & _
                      "HAVING (((Sum(cb2.GeldOut))>0)) Order by Tax"

        ' Totals outgoing money per tax rate; HAVING drops rates whose outgoing sum is not above
        ' zero, so ReportA lists only rates actually used for expenses, ordered by rate.
        ReportA = New SQLiteDataAdapter(PrintSQL, SQLconn1)

        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()

        ReportA.Fill(DSReport, "ReportA")

        PrintSQL = "SELECT Tax, Sum(cb2.GeldIN) AS SumEin FROM cb2 WHERE (((cb2.DatumB) Between " _
            & BerStart & " And " & BerEnde & ")) GROUP By Tax " & _
                      "HAVING (((Sum(cb2.GeldIN))>0)) Order by Tax"

        ' Same grouping for incoming money, filling ReportE; it reuses the connection opened
        ' above, which is closed only after the tax query.
        ReportE = New SQLiteDataAdapter(PrintSQL, SQLconn1)

        ReportE.Fill(DSReport, "ReportE")


        sqlite_Cmd = SQLconn1.CreateCommand()
        ' Extracts the tax share from gross amounts as amount divided by (rate + 100) times rate;
        ' e.g. GeldIN 119 at Tax 19 gives 119 / 119 * 19 = 19.
        sqlite_Cmd.CommandText = "SELECT Sum((GeldIN/([Tax] + 100)*Tax)) AS MWSt, Sum((GeldOut/([Tax] + 100)*Tax)) AS Vorst FROM cb2 WHERE (((DatumB)Between " _
            & BerStart & " And " & BerEnde & "))"

        sqlR = sqlite_Cmd.ExecuteReader()
        sqlR.Read()

        ' A NULL sum, which occurs when no rows fall in the range, becomes 0 so the subtraction
        ' below always has numbers.
        DblMwst = IIf(IsDBNull(sqlR.Item("MWSt")), 0, sqlR.Item("MWSt"))
        MWST = Format(DblMwst, "#,##0.00")
        DblVorst = IIf(IsDBNull(sqlR.Item("Vorst")), 0, sqlR.Item("Vorst"))
        Vorst = Format(DblVorst, "#,##0.00")
        ' The remaining tax to pay is output tax minus input tax and is negative when input tax is
        ' larger.
        DblUsteuer = DblMwst - DblVorst
        USteuer = Format(DblUsteuer, "#,##0.00")

        sqlR.Close()
        SQLconn1.Close()
    End Sub

    ''' <summary>
    ''' Supplies ReportA under the name the subreport expects.
    ''' </summary>
    Public Sub SubreportProcessingEventHandler1(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        e.DataSources.Add(New ReportDataSource("DS01Sub_A", DSReport.Tables("ReportA")))
    End Sub

    ''' <summary>
    ''' Supplies ReportE under the name the subreport expects.
    ''' </summary>
    Public Sub SubreportProcessingEventHandler2(ByVal sender As Object, ByVal e As SubreportProcessingEventArgs)
        e.DataSources.Add(New ReportDataSource("DS01Sub_E", DSReport.Tables("ReportE")))
    End Sub

    Private Sub ReportViewer1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles ReportViewer1.Load

    End Sub

    ''' <summary>
    ''' Fits the report to the window width again after every resize.
    ''' </summary>
    Private Sub Frm01Print_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
    End Sub
End Class
