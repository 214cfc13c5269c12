''' <summary>
''' Writes the cb2 rows whose DatumB lies between the export form's start and end dates to a
''' semicolon-separated text file, as a title line, a caption header and one line per row. The rows
''' are loaded through a SQLite adapter into the shared dataset as table "Txt" and then walked in
''' query order. The walk keeps a running balance and works out the tax contained in each gross
''' amount, while the main form's progress bar follows the row count. Feld quotes text fields so a
''' delimiter inside them cannot split a line.
''' </summary>
Module ModCreateText
    Public Function CreatedNewText(ByVal sDestDBPath As String) As Boolean
        Dim dSteuersatz As Double
        Dim sBeschreibung As String, sFromD As String, sUntilD As String
        Dim sZeilenNr As String, sDatum As String, sLfdNr As String, sKategorie As String, sFestDatum As String, sSaldo As String
        Dim sSteuersatz As String: Dim dSteuerBetrag As Double, sSteuerBetrag As String
        Dim sEin As String, sAus As String
        Dim dSaldo As Double, ZeilenZahl As Integer

        sFromD = GetGlobalDate(Frm05Export.TxtStart.Text)
        sUntilD = GetGlobalDate(Frm05Export.TxtEnd.Text)
        sqDT.Rows.Clear
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open
        ' The converted dates are concatenated straight into the Between clause. Sorting by
        ' DatumB, sNUM and sTXT fixes the order in which the running balance builds up.
        sqDA = New SQLite.SQLiteDataAdapter("select * from cb2 WHERE ((DatumB) Between " & sFromD & " And " & sUntilD & ")  order by DatumB,sNUM,sTXT", SQLconn1)
        Try
            sqDA.Fill(sqDS, "Txt")
        Finally
            SQLconn1.Close
        End Try

        ' FileMode.Create overwrites any existing file at this path.
        Dim objStreamToFill As New System.IO.FileStream(sDestDBPath, IO.FileMode.Create)
        Dim objDateiMacher As New System.IO.StreamWriter(objStreamToFill)

        objDateiMacher.WriteLine(Feld(Booktitel & " - " & Frm05Export.TxtStart.Text & " - " & Frm05Export.TxtEnd.Text))
        objDateiMacher.WriteLine("#;" & GetCaption(idLang, "l119") & ";" & GetCaption(idLang, "40") & ";" & GetCaption(idLang, "41") & ";" & GetCaption(idLang, "54") & ";%;" & Feld(MWStBez) & ";" & GetCaption(idLang, "Lagin") & ";" & GetCaption(idLang, "44") & ";" & GetCaption(idLang, "45") & ";" & GetCaption(idLang, "DBlock"))

        dSaldo = 0
        ZeilenZahl = 0
        sqDT = sqDS.Tables("Txt")
        Frm01Main.ProgressBar1.Minimum = 0
        ' Maximum is the row count plus one, so ZeilenZahl, which never exceeds the row count,
        ' stays in range. With zero rows the loop does not run, so only the title and header lines
        ' are written.
        Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
        Frm01Main.ProgressBar1.Visible = True
        For I As Integer = 0 To sqDT.Rows.Count - 1
            sqRow = sqDT.Rows(I)

            ZeilenZahl += 1
            Frm01Main.ProgressBar1.Value = ZeilenZahl

            sZeilenNr = ZeilenZahl
            sDatum = StringToDate(sqRow("DatumB"))
            sLfdNr = sqRow("lfdNr")
            sBeschreibung = sqRow("Beschreibung")
            sKategorie = sqRow("Categorie")
            dSteuersatz = 0 : dSteuerBetrag = 0
            dSteuersatz = IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0) : sSteuersatz = dSteuersatz
            ' A positive GeldIN makes the row income. Only otherwise does a positive GeldOut make
            ' it an expense, so when both are positive the balance takes just GeldIN, though both
            ' amounts are written. With neither positive, the balance is unchanged and the tax is
            ' 0.
            If sqRow("GeldIN") > 0 Then
                If dSteuersatz > 0 Then
                    ' The tax is taken out of the gross amount: GeldIN 119 at tax 19 gives 119 /
                    ' 119 * 19 = 19.00.
                    dSteuerBetrag = ((sqRow("GeldIN") / (100 + sqRow("tax"))) * sqRow("tax"))
                End If
                dSaldo = dSaldo + sqRow("GeldIN")
            ElseIf sqRow("GeldOut") > 0 Then
                If dSteuersatz > 0 Then
                    dSteuerBetrag = ((sqRow("GeldOut") / (100 + sqRow("tax"))) * sqRow("tax"))
                End If
                dSaldo = dSaldo - sqRow("GeldOut")
            End If
            sSteuerBetrag = Format(dSteuerBetrag, "#0.00")
            sEin = Format(sqRow("GeldIn"), "#0.00")
            sAus = Format(sqRow("GeldOut"), "#0.00")
            sSaldo = Format(dSaldo, "#0.00")
            ' A null cdb1 is written as "0".
            sFestDatum = IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "0")
            objDateiMacher.WriteLine(sZeilenNr & ";" & sDatum & ";" & Feld(sLfdNr) & ";" & Feld(sBeschreibung) & ";" & Feld(sKategorie) & ";" & sSteuersatz & ";" & sSteuerBetrag & ";" & sEin & ";" & sAus & ";" & sSaldo & ";" & sFestDatum)
        Next
        objDateiMacher.Close()

        Frm01Main.ProgressBar1.Visible = False

        Return True
    End Function

    ''' <summary>
    ''' A text that holds the delimiter, a quote or a line break goes in quotes, its quotes doubled,
    ''' so that it stays one field.
    ''' </summary>
    Private Function Feld(ByVal text As String) As String
        ' For example, a"b;c comes back as "a""b;c", while text without these characters is
        ' returned unchanged.
        If InStr(text, ";") = 0 And InStr(text, Chr(34)) = 0 And InStr(text, vbCr) = 0 And InStr(text, vbLf) = 0 Then Return text
        Return Chr(34) & Replace(text, Chr(34), Chr(34) & Chr(34)) & Chr(34)
    End Function


End Module
