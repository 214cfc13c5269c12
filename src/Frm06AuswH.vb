' Shows a cash-book evaluation from the SQLite table cb2 in a ReportViewer, either as a grouped
' summary or as a list of single bookings. The Load handler picks the mode from
' Frm06Auswertung.SuchTxt: when it is empty, RepBeschreib groups bookings by
' Frm06Auswertung.FieldGroup, otherwise RepEinzelAusw lists the bookings whose FieldGroup value
' equals SuchTxt. Both methods read their date range, grouping columns and totals from
' Frm06Auswertung, so that form must be filled in before this one loads. Both fill the shared
' DSReport and ReportE06 tables and set the form size, and the Resize handler keeps the page
' fitted to the window width.
Imports Microsoft.Reporting.WinForms

Public Class Frm06AuswH
    ''' <summary>
    ''' Report parameters that are rebuilt on each run; each name passed to ReportParameter must
    ''' match a parameter declared in the embedded rdlc file.
    ''' </summary>
    Dim pTitel, pTitel2, pVonBis, pAnz, pDat, pNr, pText, pProz, pEingang, pAusgang, pBuchungen As ReportParameter

    Dim pGesamt, pCurr, pSumEing, pSumAusg As ReportParameter


    Private Sub Frm06AuswH_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Text = ModFunctions.GetCaption(idLang, "38")
        ' An empty search text means no single value was chosen, so the grouped summary is shown;
        ' any other text selects the detail list for that value.
        If Frm06Auswertung.SuchTxt = "" Then
            RepBeschreib()
        Else
            RepEinzelAusw()
        End If

        ReportViewer1.RefreshReport()
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
    End Sub
    Public Sub RepBeschreib()
        Dim SDSource1 As Microsoft.Reporting.WinForms.ReportDataSource
        Dim sTxt As String
        ' Reset drops the previous report definition, data sources and parameters, so one form
        ' instance can switch between the two rdlc layouts.
        ReportViewer1.Reset()
        ' The data source holds the DataTable object, not a copy of its rows, so the rows that
        ' Fill loads further down still appear when RefreshReport runs.
        SDSource1 = New ReportDataSource With {.Name = "DS_AuswBeschr", .Value = DSReport.Tables.Item("Report06")}
        ReportViewer1.LocalReport.DataSources.Add(SDSource1)

        ReportViewer1.LocalReport.ReportEmbeddedResource = "Kassenbuch7x.Rep06AuswBeschreibung.rdlc"
        ReportViewer1.LocalReport.DisplayName = "TALDATEC_" & Booktitel
        pTitel = New ReportParameter("prmTitel", Booktitel)
        pTitel2 = New ReportParameter("prmTitel2", GetCaption(idLang, "R17"))
        pVonBis = New ReportParameter("prmVonBis", GetCaption(idLang, "R28") & " " & Frm06Auswertung.DTPstart.Value & " " & GetCaption(idLang, "to") & " " & Frm06Auswertung.DTPend.Value)
        pAnz = New ReportParameter("prmAnz", GetCaption(idLang, "G25"))
        ' The text-column label follows the grouping field: grouping by cb2.Beschreibung gives
        ' caption 41, any other field gives caption 54.
        sTxt = IIf(Frm06Auswertung.FieldGroup = "cb2.Beschreibung", GetCaption(idLang, "41"), GetCaption(idLang, "54"))
        pText = New ReportParameter("prmText", sTxt)
        pProz = New ReportParameter("prmProz", GetCaption(idLang, "R19"))
        pEingang = New ReportParameter("prmEing", GetCaption(idLang, "Lagin"))
        pAusgang = New ReportParameter("prmAusg", GetCaption(idLang, "44"))
        pBuchungen = New ReportParameter("prmBuchungen", GetCaption(idLang, "R20"))
        pGesamt = New ReportParameter("prmGesamt", GetCaption(idLang, "R23"))
        pCurr = New ReportParameter("prmCurr", Curr)
        ' The overall income and expense totals come already summed from Frm06Auswertung; this
        ' query does not compute them.
        pSumEing = New ReportParameter("prmSumEing", CStr(Frm06Auswertung.SumIN))
        pSumAusg = New ReportParameter("prmSumAusg", CStr(Frm06Auswertung.SumOut))
        ReportViewer1.LocalReport.SetParameters(pTitel)
        ReportViewer1.LocalReport.SetParameters(pTitel2)
        ReportViewer1.LocalReport.SetParameters(pVonBis)
        ReportViewer1.LocalReport.SetParameters(pAnz)
        ReportViewer1.LocalReport.SetParameters(pText)
        ReportViewer1.LocalReport.SetParameters(pProz)
        ReportViewer1.LocalReport.SetParameters(pEingang)
        ReportViewer1.LocalReport.SetParameters(pAusgang)
        ReportViewer1.LocalReport.SetParameters(pBuchungen)
        ReportViewer1.LocalReport.SetParameters(pGesamt)
        ReportViewer1.LocalReport.SetParameters(pCurr)
        ReportViewer1.LocalReport.SetParameters(pSumEing)
        ReportViewer1.LocalReport.SetParameters(pSumAusg)

        ' For each distinct FieldGroup value in the date range, the query returns the booking
        ' count and the income and expense sums, ordered by income and then expense, both
        ' descending. For example, bookings A in 100, A in 50 and B out 30 give the rows A, 2, 150
        ' and then B, 1, with 30 as the expense sum.
        PrintSQL = "SELECT " & Frm06Auswertung.FieldGroup & " as `Beschr`, Count(" & Frm06Auswertung.FieldGroup & ") AS Anz,Sum(cb2.[GeldIN]) AS SumOfin, Sum(cb2.GeldOut) AS SumOfout from cb2 where DatumB between @dStart and @dEnd GROUP BY " & Frm06Auswertung.FieldGroup & " ORDER BY  Sum(cb2.[GeldIN]) DESC , Sum(cb2.GeldOut) DESC"
        ' Clear empties the rows of every DSReport table, so the earlier run's rows do not mix
        ' with the new ones.
        DSReport.Clear()
        ReportA06 = New SQLite.SQLiteDataAdapter(PrintSQL, SQLconn1)
        ReportA06.SelectCommand.Parameters.AddWithValue("@dStart", Frm06Auswertung.Dstart)
        ReportA06.SelectCommand.Parameters.AddWithValue("@dEnd", Frm06Auswertung.Dend)
        ' SetPassword is applied while the connection is still closed, before Open, and the
        ' connection is opened only for the length of the Fill.
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ReportA06.Fill(DSReport, "Report06")
        SQLconn1.Close()

        ReportViewer1.ResetPageSettings()
        ' Fixed size for a portrait page; the Resize handler then scales the page to this width.
        Me.Width = 870
        Me.Height = 1000
        ReportViewer1.RefreshReport()
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

    End Sub
    Public Sub RepEinzelAusw()
        Dim sTxt, Datum As String
        Dim SDSource1 As Microsoft.Reporting.WinForms.ReportDataSource
        Dim dsR2 As DataSet
        Dim TblR2 As DataTable
        Dim ReportE06A As SQLite.SQLiteDataAdapter
        ' dsR2 is a private staging set; its ZWreport table is filled by name and then read
        ' through tDV.
        dsR2 = New DataSet("ZwRep")
        TblR2 = dsR2.Tables.Add("ZWreport")
        ReportViewer1.Reset()

        SDSource1 = New ReportDataSource With {.Name = "DS_AuswText", .Value = DSReport.Tables.Item("ReportsE06")}
        ReportViewer1.LocalReport.DataSources.Add(SDSource1)
        ReportViewer1.LocalReport.ReportEmbeddedResource = "Kassenbuch7x.Rep06AuswText.rdlc"
        ReportViewer1.LocalReport.DisplayName = "TALDATEC_" & Booktitel


        pTitel = New ReportParameter("prmTitel", Booktitel)
        ' The search value is shown in the subtitle between asterisks, for example caption plus "
        ' * Rent * ".
        pTitel2 = New ReportParameter("prmTitel2", GetCaption(idLang, "R17") & " * " & Frm06Auswertung.SuchTxt & " * ")
        pVonBis = New ReportParameter("prmVonBis", GetCaption(idLang, "R28") & " " & Frm06Auswertung.DTPstart.Value & " " & GetCaption(idLang, "to") & " " & Frm06Auswertung.DTPend.Value)
        pDat = New ReportParameter("prmDat", GetCaption(idLang, "l119"))
        pNr = New ReportParameter("prmLfdNr", GetCaption(idLang, "l133"))
        ' The labels are swapped compared with RepBeschreib, because the text column here shows
        ' FieldGroup2 and not the grouping field.
        sTxt = IIf(Frm06Auswertung.FieldGroup = "cb2.Beschreibung", GetCaption(idLang, "54"), GetCaption(idLang, "41"))
        pText = New ReportParameter("prmText", sTxt)
        pProz = New ReportParameter("prmProz", GetCaption(idLang, "R19"))
        pEingang = New ReportParameter("prmEing", GetCaption(idLang, "Lagin"))
        pAusgang = New ReportParameter("prmAusg", GetCaption(idLang, "44"))
        pBuchungen = New ReportParameter("prmBuchungen", GetCaption(idLang, "R20"))
        pGesamt = New ReportParameter("prmGesamt", GetCaption(idLang, "R23"))
        pCurr = New ReportParameter("prmCurr", Curr)
        pSumEing = New ReportParameter("prmSumEing", CStr(Frm06Auswertung.SumIN))
        pSumAusg = New ReportParameter("prmSumAusg", CStr(Frm06Auswertung.SumOut))
        ReportViewer1.LocalReport.SetParameters(pTitel)
        ReportViewer1.LocalReport.SetParameters(pTitel2)
        ReportViewer1.LocalReport.SetParameters(pVonBis)
        ReportViewer1.LocalReport.SetParameters(pDat)
        ReportViewer1.LocalReport.SetParameters(pNr)
        ReportViewer1.LocalReport.SetParameters(pText)
        ReportViewer1.LocalReport.SetParameters(pProz)
        ReportViewer1.LocalReport.SetParameters(pEingang)
        ReportViewer1.LocalReport.SetParameters(pAusgang)
        ReportViewer1.LocalReport.SetParameters(pBuchungen)
        ReportViewer1.LocalReport.SetParameters(pGesamt)
        ReportViewer1.LocalReport.SetParameters(pCurr)
        ReportViewer1.LocalReport.SetParameters(pSumEing)
        ReportViewer1.LocalReport.SetParameters(pSumAusg)

        ' The columns of ReportE06 are built only on first use; on later runs only the old rows
        ' are removed, so they do not pile up.
        If ReportE06.Columns.Count = 0 Then
            With ReportE06.Columns
                .Add("DatumB", System.Type.GetType("System.String"))
                .Add("lfdNr", System.Type.GetType("System.String"))
                .Add("Txt", System.Type.GetType("System.String"))
                .Add("Ein", System.Type.GetType("System.Double"))
                .Add("Aus", System.Type.GetType("System.Double"))
            End With
        Else
            ReportE06.Rows.Clear()
        End If

        ' Selects the single bookings in the date range whose FieldGroup value equals @such, with
        ' FieldGroup2 returned as the text column, ordered by date and then by sNUM and sTXT.
        PrintSQL = "SELECT DatumB, lfdNr, " & Frm06Auswertung.FieldGroup2 & " as `text`, GeldIN, GeldOut from cb2 where DatumB between @dStart and @dEnd and  " & Frm06Auswertung.FieldGroup & " = @such ORDER BY  DatumB,sNUM,sTXT"
        ReportE06A = New SQLite.SQLiteDataAdapter(PrintSQL, SQLconn1)
        ReportE06A.SelectCommand.Parameters.AddWithValue("@dStart", Frm06Auswertung.Dstart)
        ReportE06A.SelectCommand.Parameters.AddWithValue("@dEnd", Frm06Auswertung.Dend)
        ReportE06A.SelectCommand.Parameters.AddWithValue("@such", Frm06Auswertung.SuchTxt)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ' The table name "ZWreport" matches TblR2, so the rows land in the table that tDV reads.
        ReportE06A.Fill(dsR2, "ZWreport")
        SQLconn1.Close()

        Dim tDV As DataView = New DataView(TblR2)

        Dim RowCnt As Integer = 0
        Dim SatzCnt As Integer = 0
        If tDV.Count > 0 Then
            RowCnt = tDV.Count
            ' SatzCnt rises in step with i, so each pass copies source row i into a new ReportE06
            ' row.
            For i As Integer = 0 To RowCnt - 1 Step 1
                ReportR2 = ReportE06.NewRow
                ' StringToDate converts the stored DatumB text, and the result goes into the
                ' report as a string column.
                Datum = StringToDate(tDV.Item(SatzCnt)("DatumB").ToString)
                ReportR2("DatumB") = Datum
                ReportR2("lfdNr") = tDV.Item(SatzCnt)("lfdNr").ToString
                ReportR2("Txt") = tDV.Item(SatzCnt)("text").ToString
                ' The amounts are handed over as text; the Double type of the Ein and Aus columns
                ' converts them when each row is stored.
                ReportR2("Ein") = tDV.Item(SatzCnt)("GeldIN").ToString
                ReportR2("Aus") = tDV.Item(SatzCnt)("GeldOut").ToString
                ReportE06.Rows.Add(ReportR2)
                SatzCnt += 1
            Next
        End If


        ReportViewer1.ResetPageSettings()
        Me.Width = 870
        Me.Height = 1000
        ReportViewer1.RefreshReport()
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)


    End Sub

    Private Sub Frm06AuswH_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' PageWidth zoom rescales the rendered page to the new window width on every resize.
        ReportViewer1.ZoomMode = ZoomMode.PageWidth
    End Sub
End Class
