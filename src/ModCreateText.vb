Module ModCreateText
    Private objDateiMacher As System.IO.StreamWriter
    Public Function CreatedNewText(ByVal sDestDBPath As String) As Boolean
        Dim createText As Boolean = False
        Dim tmpMWST As Double
        Dim sTmp1 As String, sFromD As String, sUntilD As String
        Dim sLFDnr As String, sliesb As String, sEsName As String, sTmp2 As String, sTmp3 As String, sPos As String
        Dim sMwStS As String: Dim sTMPmwST As Double, sBrut As String
        Dim sDS1 As String, sDS2 As String
        Dim tmpPos As Double, StringsMenge As Integer, iCounter As Integer

        sFromD = GetGlobalDate(Frm05Export.TxtStart.Text)
        sUntilD = GetGlobalDate(Frm05Export.TxtEnd.Text)
        sqDT.Rows.Clear
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open
        ' BETWEEN includes both end dates; the ordering fixes the line order that the running
        ' balance follows.
        sqDA = New SQLite.SQLiteDataAdapter("select * from cb2 WHERE ((DatumB) Between " & sFromD & " And " & sUntilD & ")  order by DatumB,sNUM,sTXT", SQLconn1)
        Try
            sqDA.Fill(sqDS, "Txt")
        Finally
            SQLconn1.Close
        End Try

        ' FileMode.Create overwrites an existing file at this path.
        Dim objStreamToFill As New System.IO.FileStream(sDestDBPath, IO.FileMode.Create)
        Dim objDateiMacher As New System.IO.StreamWriter(objStreamToFill)

        objDateiMacher.WriteLine(Feld(Booktitel & " - " & Frm05Export.TxtStart.Text & " - " & Frm05Export.TxtEnd.Text))
        objDateiMacher.WriteLine("#;" & GetCaption(idLang, "l119") & ";" & GetCaption(idLang, "40") & ";" & GetCaption(idLang, "41") & ";" & GetCaption(idLang, "54") & ";%;" & Feld(MWStBez) & ";" & GetCaption(idLang, "Lagin") & ";" & GetCaption(idLang, "44") & ";" & GetCaption(idLang, "45") & ";" & GetCaption(idLang, "DBlock"))

        ' The balance starts at zero, so it sums only entries inside the chosen range.
        tmpPos = 0
        StringsMenge = 0 : iCounter = 0
        sqDT = sqDS.Tables("Txt")
        Frm01Main.ProgressBar1.Minimum = 0
        Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
        Frm01Main.ProgressBar1.Visible = True
        For I As Integer = 0 To sqDT.Rows.Count - 1
            sqRow = sqDT.Rows(I)

            StringsMenge += 1
            Frm01Main.ProgressBar1.Value = StringsMenge

            ' The first column numbers lines in export order, not by the stored lfdNr.
            sLFDnr = StringsMenge
            sliesb = CType(StringToDate(CType(sqRow("DatumB"), String)), String)
            sEsName = CType(sqRow("lfdNr"), String)
            sTmp1 = CType(sqRow("Beschreibung"), String)
            sTmp2 = CType(sqRow("Categorie"), String)
            ' Reset per row so one row's tax never carries into the next.
            tmpMWST = 0 : sTMPmwST = 0
            tmpMWST = CDbl(IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0)) : sMwStS = CType(tmpMWST, String)
            ' Money in wins when both columns are positive; a row with neither leaves the balance
            ' unchanged.
            If sqRow("GeldIN") > 0 Then
                If tmpMWST > 0 Then
                    ' Tax contained in a gross amount: 119 at 19% gives 119 / 119 * 19 = 19.00.
                    sTMPmwST = ((sqRow("GeldIN") / (100 + sqRow("tax"))) * sqRow("tax"))
                End If
                tmpPos = tmpPos + sqRow("GeldIN")
            ElseIf sqRow("GeldOut") > 0 Then
                If tmpMWST > 0 Then
                    sTMPmwST = ((sqRow("GeldOut") / (100 + sqRow("tax"))) * sqRow("tax"))
                End If
                tmpPos = tmpPos - sqRow("GeldOut")
            End If
            sBrut = Format(sTMPmwST, "#0.00")
            sDS1 = Format((sqRow("GeldIn")), "#0.00")
            sDS2 = Format((sqRow("GeldOut")), "#0.00")
            sPos = Format(tmpPos, "#0.00")
            ' A missing cdb1 value is written as "0".
            sTmp3 = CType(IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "0"), String)
            objDateiMacher.WriteLine(sLFDnr & ";" & sliesb & ";" & Feld(sEsName) & ";" & Feld(sTmp1) & ";" & Feld(sTmp2) & ";" & sMwStS & ";" & sBrut & ";" & sDS1 & ";" & sDS2 & ";" & sPos & ";" & sTmp3)
        Next
        objDateiMacher.Close()
        createText = True

        Frm01Main.ProgressBar1.Visible = False

        Return createText
    End Function

    ''' <summary>
    ''' A text that holds the delimiter, a quote or a line break goes in quotes, its quotes doubled,
    ''' so that it stays one field.
    ''' </summary>
    Private Function Feld(ByVal text As String) As String
        If InStr(text, ";") = 0 And InStr(text, Chr(34)) = 0 And InStr(text, vbCr) = 0 And InStr(text, vbLf) = 0 Then Return text
        Return Chr(34) & Replace(text, Chr(34), Chr(34) & Chr(34)) & Chr(34)
    End Function


End Module
