''' <summary>
''' Chooses what to print: the period (DTPstart, DTPend), the date printed on the report
''' (DTPprintdate) and the report, the cash book (Report01, Frm00Print) or the tax evaluation
''' (Report02, Frm01Print). It prepares the period, the balances and the report tables.
''' </summary>
Public Class Frm00aPrintauswahl

    Private Sub Frm00aPrintauswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = GetCaption(idLang, "38") & " - " & GetCaption(idLang, "R4")
        CaptionX(Me)
        CaptionX(GBwas)
        DTPstart.Value = DateStart
        DTPend.Value = DateEnd
        DTPprintdate.Value = Today
    End Sub

    Private Sub ButPrint_Click(sender As Object, e As EventArgs) Handles ButPrint.Click
        BerStart = GetGlobalDate(DTPstart.Value)
        BerEnde = GetGlobalDate(DTPend.Value)
        DatEnde = DTPstart.Value.Date
        DatEndBericht = DTPend.Value.Date
        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_Cmd.CommandText = "SELECT IFNULL(SUM(CASE WHEN DatumB < @start THEN GeldIN - GeldOut END), 0) AS A, IFNULL(SUM(CASE WHEN DatumB <= @ende THEN GeldIN - GeldOut END), 0) AS E FROM cb2"
        sqlite_Cmd.Parameters.AddWithValue("@start", BerStart)
        sqlite_Cmd.Parameters.AddWithValue("@ende", BerEnde)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlR = sqlite_Cmd.ExecuteReader()
        sqlR.Read()
        A_Bestand = sqlR("A")
        E_Bestand = sqlR("E")
        sqlR.Close()
        Dim buchungen As New DataTable
        sqDA = New SQLite.SQLiteDataAdapter("SELECT * FROM cb2 WHERE DatumB BETWEEN @start AND @ende ORDER BY DatumB,sNUM,sTXT", SQLconn1)
        sqDA.SelectCommand.Parameters.AddWithValue("@start", BerStart)
        sqDA.SelectCommand.Parameters.AddWithValue("@ende", BerEnde)
        sqDA.Fill(buchungen)
        SQLconn1.Close()
        BerichteFuellen(buchungen)

        If RBKassenbuch.Checked Then
            PrintWas = "Report01"
            Frm00Print.ShowDialog()
        Else
            PrintWas = "Report02"
            Frm01Print.ShowDialog()
        End If
        Close()
    End Sub

    ''' <summary>
    ''' Report (Rep01): each booking with the running balance from A_Bestand. Report2 (Rep02): each
    ''' booking with its VAT share and net amount, taken from the gross amount as FillG1 does.
    ''' </summary>
    Private Sub BerichteFuellen(ByVal buchungen As DataTable)
        If ReportT.Columns.Count = 0 Then
            For Each spalte As String In {"DatumB", "lfdNr", "Beschreibung", "Categorie"}
                ReportT.Columns.Add(spalte, GetType(String))
                ReportT2.Columns.Add(spalte, GetType(String))
            Next
            For Each spalte As String In {"Tax", "GeldIN", "GeldOut", "Saldo"}
                ReportT.Columns.Add(spalte, GetType(Double))
            Next
            For Each spalte As String In {"Tax", "MWSt", "Netto", "GeldIN", "GeldOut"}
                ReportT2.Columns.Add(spalte, GetType(Double))
            Next
        End If
        ' The print forms fill the subreports' tables ReportA and ReportE on top of what is there, so
        ' every table of the reports starts empty.
        DSReport.Clear()
        Dim saldo As Double = A_Bestand
        For Each b As DataRow In buchungen.Rows
            Dim steuer As Double = IIf(IsDBNull(b("Tax")), 0, b("Tax"))
            Dim ein As Double = IIf(IsDBNull(b("GeldIN")), 0, b("GeldIN"))
            Dim aus As Double = IIf(IsDBNull(b("GeldOut")), 0, b("GeldOut"))
            Dim brutto As Double = IIf(ein > 0, ein, aus)
            Dim anteil As Double = IIf(steuer > 0, brutto / (100 + steuer) * steuer, 0)
            saldo = saldo + ein - aus
            Dim datum As String = StringToDate(b("DatumB")).ToShortDateString()
            ReportT.Rows.Add(datum, b("lfdNr"), b("Beschreibung"), b("Categorie"), steuer, ein, aus, saldo)
            ReportT2.Rows.Add(datum, b("lfdNr"), b("Beschreibung"), b("Categorie"), steuer, anteil, brutto - anteil, ein, aus)
        Next
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        Close()
    End Sub
End Class
