' Exports every row of the cb2 table in the SQLite database to an Excel file, in two layouts.
' CreatedNewExcel2Sp writes income and expense in separate columns, and CreatedNewExcel1Sp writes
' one signed amount column. Both load the rows into the shared dataset table Txt, and then the
' ChEx flag picks the route. With ChEx False, a hidden Excel instance is driven through late-bound
' COM, filled from a 2-D array in one range write, and saved. Otherwise a template .xls from the
' Deps folder is copied to the destination, and rows are inserted through the Jet OLE DB provider.
' In both routes each row gets its VAT share and a running balance in query order, and the module
' fields oExcel and xlsconn let the L0 handler shut down whatever was left open.
Imports System.Data.OleDb

Module ModCreateExcel
    ''' <summary>
    ''' Late-bound Excel.Application kept at module level so the L0 error handler can still reach
    ''' and quit it after a failure; it is set back to Nothing after each Quit.
    ''' </summary>
    Dim oExcel As Object
    ''' <summary>
    ''' One connection shared by both functions; OleDbConnection refuses a new ConnectionString
    ''' while it is open, so every exit path closes it before the next export can set its own
    ''' destination.
    ''' </summary>
    Dim xlsconn As OleDbConnection = New OleDbConnection

    ''' <summary>
    ''' Returns True only after the file is written and the success dialog is dismissed; any runtime
    ''' error jumps to L0, shows the error number and text, and leaves the result False. Columns
    ''' written: counter, date, lfdNr, description, category, tax rate, VAT share, GeldIn, GeldOut,
    ''' running balance, notes.
    ''' </summary>
    Function CreatedNewExcel2Sp(ByVal sDestDBPath As String) As Boolean
        CreatedNewExcel2Sp = False
        On Error GoTo L0


        Dim steuersatz As Double        ' Tax rate
        Dim CellValue As Double         'Used To hold the cell value 
        Dim mwst As Double
        Dim iRow As Integer             ' Worksheet Row Number
        Dim sDATUMD As String ' Datum
        Dim sNUM As String              ' lfdNr
        Dim sTXT As String
        Dim sKategorie As String
        Dim dTax As Double
        Dim dMwSt As Double             ' VAT share
        Dim dGeldIn As Double
        Dim dGeldOut As Double
        Dim dBuchungsbetrag As Double
        Dim sNotizen As String

        Dim sCaption_Datum As String 'Datum
        Dim sCaption_lfdNr As String 'lfd Nr
        Dim sCaption_FORMAT As String '"#"
        Dim sCapText1 As String
        Dim sCapText2 As String
        Dim sCapText3 As String '"%"
        Dim sCaption_MwSt_Betrag As String
        Dim sCaption_Geldein As String 'Einnahmen
        Dim sCaption_Geldaus As String 'Ausgabe
        Dim sCaption_Buchungsbetrag As String  'Amount
        Dim sCaption_Notizen As String  'Notiz


        ' Running balance, plus GeldIN or minus GeldOut for each row in query order; for example,
        ' 100 in and then 30 out gives 100 and then 70.
        Dim sumBuchungsbetrag As Double
        iRow = 0
        sumBuchungsbetrag = 0

        ' Fill appends to an existing Txt table, and sqDT is that table after any earlier export,
        ' so clearing it first keeps a repeated export from doubling the rows.
        sqDT.Rows.Clear()

        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ' Rows come sorted by date, then sNUM, then sTXT; the running balance depends on this
        ' order.
        sqDA = New System.Data.SQLite.SQLiteDataAdapter("select * from cb2 order by DatumB,sNUM,sTXT", SQLconn1)
        sqDA.Fill(sqDS, "Txt")
        SQLconn1.Close()
        sqDT = sqDS.Tables("Txt")

        ' ChEx False builds the workbook through Excel automation; ChEx True needs no Excel
        ' installation, only the template file and the Jet provider.
        If ChEx = False Then
            'Create Caption
            sCaption_Datum = GetCaption(idLang, "l026")
            sCaption_lfdNr = GetCaption(idLang, "l119")
            sCaption_FORMAT = """" & "#" & """"
            sCapText1 = GetCaption(idLang, "41")
            sCapText2 = GetCaption(idLang, "54")
            sCapText3 = """" & "%" & """"
            sCaption_MwSt_Betrag = GetCaption(idLang, "F5")
            sCaption_Geldein = GetCaption(idLang, "Lagin")
            sCaption_Geldaus = GetCaption(idLang, "44")
            sCaption_Buchungsbetrag = GetCaption(idLang, "45")
            sCaption_Notizen = GetCaption(idLang, "DBlock")

            '!------------------Set ProgressBar-----------------------
            Frm01Main.ProgressBar1.Minimum = 1
            ' Minimum 1 and Maximum Count + 1 keep every Value set in the loop, from 1 to Count,
            ' inside the allowed range.
            Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
            Frm01Main.ProgressBar1.Visible = True

            ' VB array bounds are inclusive, so this is (Count + 1) by 11; the Resize below writes
            ' only the first Count rows, so the extra last row is never used.
            Dim valuearray(sqDT.Rows.Count, 10) As Object
            Dim oSheet As Object
            For i = 0 To sqDT.Rows.Count - 1

                sqRow = sqDT.Rows(i)
                iRow = iRow + 1
                Frm01Main.ProgressBar1.Value = iRow

                valuearray(i, 0) = iRow
                valuearray(i, 1) = StringToDate(sqRow("DatumB"))
                valuearray(i, 2) = sqRow("lfdNr")
                valuearray(i, 3) = sqRow("Beschreibung")
                valuearray(i, 4) = sqRow("Categorie")

                steuersatz = 0

                mwst = 0
                ' A null tax becomes rate 0, which skips the VAT calculation and writes 0 to the
                ' rate column.
                steuersatz = IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0)
                valuearray(i, 5) = steuersatz
                ' Only one side counts per row: if GeldIN is positive, GeldOut is ignored even
                ' when it is positive too; a row with neither positive keeps VAT 0 and leaves the
                ' balance unchanged.
                If sqRow("GeldIN") > 0 Then
                    ' This is the VAT share contained in a gross amount: gross / (100 + rate) *
                    ' rate, e.g. 119 at 19 gives 119 / 119 * 19 = 19. steuersatz > 0 means the tax field
                    ' is not null here.
                    If steuersatz > 0 Then mwst = sqRow("GeldIN") / (100 + sqRow("tax")) * sqRow("tax")
                    sumBuchungsbetrag = sumBuchungsbetrag + sqRow("GeldIN")
                Else
                    If sqRow("GeldOut") > 0 Then
                        ' Expenses give a negative VAT share: 59.5 out at 19 gives -59.5 / 119 *
                        ' 19 = -9.5.
                        If steuersatz > 0 Then mwst = -sqRow("GeldOut") / (100 + sqRow("tax")) * sqRow("tax")
                        sumBuchungsbetrag = sumBuchungsbetrag - sqRow("GeldOut")
                    End If
                End If
                valuearray(i, 6) = mwst
                valuearray(i, 7) = sqRow("GeldIn")

                valuearray(i, 8) = sqRow("GeldOut")
                valuearray(i, 9) = sumBuchungsbetrag

                ' A null note becomes an empty string, so the cell stays blank.
                valuearray(i, 10) = IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "")

            Next

            '****************************************************************
            ' Create a Workbook in memory
            ' this can be seen only as a separate Instance in memory
            oExcel = CreateObject("Excel.Application")
            With oExcel.Workbooks.add
                oSheet = .Worksheets(1) 'or Worksheets("Sheet1")
                With oSheet
                    .Range("A1").Value = sCaption_Datum
                    .range("B1").Value = sCaption_lfdNr
                    .range("C1").Value = sCaption_FORMAT
                    .range("D1").Value = sCapText1  'Text1
                    .range("E1").Value = sCapText2  'Text2
                    .range("F1").Value = sCapText3  'Format-Text
                    .range("G1").Value = sCaption_MwSt_Betrag
                    .range("H1").Value = sCaption_Geldein
                    .range("I1").Value = sCaption_Geldaus
                    .range("J1").Value = sCaption_Buchungsbetrag
                    .range("K1").Value = sCaption_Notizen

                    .Range("A1:K1").Font.Bold = True
                End With
                ' One assignment of the whole array fills the sheet from A2 down, instead of one
                ' COM call per cell; its 11 columns land in A to K under the headers.
                oSheet.Range("A2").Resize(sqDT.Rows.Count, 11).Value = valuearray

                Frm01Main.ProgressBar1.Value = iRow


                oSheet.Columns.AutoFit()
                .SaveAs(sDestDBPath)
                ' The sheet reference is dropped before Quit, and oExcel is cleared after it, so
                ' this code holds no COM references to the closed instance.
                oSheet = Nothing
            End With
            oExcel.Quit()
            oExcel = Nothing
            Frm01Main.ProgressBar1.Visible = False
        Else
            '*******************CopyFile********************************************
            sumBuchungsbetrag = 0
            iRow = 0
            '!------------------Set ProgressBar-----------------------
            Frm01Main.ProgressBar1.Minimum = 1
            Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
            Frm01Main.ProgressBar1.Visible = True

            Dim AppPath As String
            AppPath = System.Windows.Forms.Application.StartupPath
            ' CopyFile without the overwrite flag throws if sDestDBPath already exists, which
            ' jumps to L0 and returns False.
            My.Computer.FileSystem.CopyFile(AppPath & "\Deps\2Sp.xls", sDestDBPath)

            ' HDR=Yes treats the first row of each sheet as column names, so the INSERTs below add
            ' data rows under the template's header row; the Jet 4.0 provider is available only to
            ' 32-bit processes.
            xlsconn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDestDBPath & ";Extended Properties=""Excel 8.0;HDR=Yes"""

            Dim exccmd As New OleDbCommand
            xlsconn.Open()

            sqDT = sqDS.Tables("Txt")

            For i = 0 To sqDT.Rows.Count - 1

                sqRow = sqDT.Rows(i)
                iRow = iRow + 1
                Frm01Main.ProgressBar1.Value = iRow
                ' CellValue is the 1-based row counter for the first column, matching
                ' valuearray(i, 0) in the automation route.
                CellValue = iRow
                sDATUMD = StringToDate(sqRow("DatumB")) ' Datum
                sNUM = sqRow("lfdNr")  ' lfdNr
                sTXT = sqRow("Beschreibung")
                sKategorie = sqRow("Categorie")

                steuersatz = 0

                mwst = 0
                steuersatz = IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0)
                dTax = steuersatz

                If sqRow("GeldIN") > 0 Then
                    If steuersatz > 0 Then mwst = sqRow("GeldIN") / (100 + sqRow("tax")) * sqRow("tax")
                    sumBuchungsbetrag = sumBuchungsbetrag + sqRow("GeldIN")
                Else
                    If sqRow("GeldOut") > 0 Then
                        If steuersatz > 0 Then mwst = -sqRow("GeldOut") / (100 + sqRow("tax")) * sqRow("tax")
                        sumBuchungsbetrag = sumBuchungsbetrag - sqRow("GeldOut")
                    End If
                End If
                dMwSt = mwst
                dGeldIn = sqRow("GeldIn")
                dGeldOut = sqRow("GeldOut")
                dBuchungsbetrag = sumBuchungsbetrag
                sNotizen = IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "")

                exccmd.Connection = xlsconn
                ' The template must contain a sheet named YourData with 11 columns; the ?
                ' parameters are positional, so the order of the array below must match the
                ' sheet's column order.
                exccmd.CommandText = "Insert into [YourData$] Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                exccmd.Parameters.Clear()
                ' Numbers are passed as strings through CStr, which formats them with the current
                ' culture's decimal separator.
                For Each oValue As Object In New Object() {CellValue, sDATUMD, sNUM, sTXT, sKategorie, CStr(dTax), CStr(dMwSt), CStr(dGeldIn), CStr(dGeldOut), CStr(dBuchungsbetrag), sNotizen}
                    exccmd.Parameters.AddWithValue("?", oValue)
                Next
                ' One INSERT per data row; the command and its text are reused, and only the
                ' parameter list is rebuilt each time.
                exccmd.ExecuteNonQuery()

            Next
            '*****************CopyFile end********************************************

            Frm01Main.ProgressBar1.Visible = False
            xlsconn.Close()
        End If

        ' Both routes fall through to this success dialog; msg1 to msg3 and msgButRight are set
        ' before ShowDialog, with msg3 showing the destination path.
        msg1 = GetCaption(idLang, "E2")
        msg2 = GetCaption(idLang, "l009")
        msg3 = sDestDBPath
        msgButRight = GetCaption(idLang, "j002")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.DarkGreen
        FrmXmessage.ShowDialog()
        CreatedNewExcel2Sp = True

' The normal path also reaches L0 with Err.Number 0, so the block below is skipped and the True
' set just above stands.
L0:
        If Err.Number Then
            MsgBox("Error Creating Excel File " & vbCr & Err.Number & vbCr & Err.Description)
            If ChEx = False Then
                ' DisplayAlerts False lets Quit close without asking about the unsaved workbook;
                ' in this function only the route that ChEx selected is cleaned up.
                If oExcel IsNot Nothing Then oExcel.DisplayAlerts = False : oExcel.Quit() : oExcel = Nothing
            Else
                xlsconn.Close()
            End If
        End If
    End Function
    ''' <summary>
    ''' Same flow as CreatedNewExcel2Sp, but with one amount column holding income as a positive
    ''' value and expense with a leading minus, so 10 columns instead of 11, and a balance column
    ''' that moves one place left.
    ''' </summary>
    Function CreatedNewExcel1Sp(ByVal sDestDBPath As String) As Boolean
        CreatedNewExcel1Sp = False
        On Error GoTo L0

        Dim steuersatz As Double        ' Tax rate
        Dim CellValue As Double         'Used To hold the cell value 
        Dim mwst As Double
        Dim iRow As Integer             ' Worksheet Row Number
        Dim sDATUMD As String ' Datum
        Dim sNUM As String              ' lfdNr
        Dim sTXT As String
        Dim sKategorie As String
        Dim dTax As Double
        Dim dMwSt As Double             ' VAT share
        Dim dGeldIn As Double
        Dim dBuchungsbetrag As Double
        Dim sNotizen As String

        Dim sCaption_Datum As String 'Datum
        Dim sCaption_lfdNr As String 'lfd Nr
        Dim sCaption_FORMAT As String '"#"
        Dim sCapText1 As String
        Dim sCapText2 As String
        Dim sCaption_MwStProz As String '"%"
        Dim sCaption_MwSt_Betrag As String
        Dim sCaption_Geldein As String 'Einnahmen
        Dim sCaption_Buchungsbetrag As String  'Amount
        Dim sCaption_Notizen As String  'Notiz


        Dim sumBuchungsbetrag As Double
        iRow = 0
        sumBuchungsbetrag = 0

        sqDT.Rows.Clear()

        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqDA = New System.Data.SQLite.SQLiteDataAdapter("select * from cb2 order by DatumB,sNUM,sTXT", SQLconn1)
        sqDA.Fill(sqDS, "Txt")
        SQLconn1.Close()
        sqDT = sqDS.Tables("Txt")



        If ChEx = False Then
            'Create Caption
            sCaption_Datum = GetCaption(idLang, "l026")
            sCaption_lfdNr = GetCaption(idLang, "l119")
            sCaption_FORMAT = """" & "#" & """"
            sCapText1 = GetCaption(idLang, "41")
            sCapText2 = GetCaption(idLang, "54")
            ' Here the % header and the VAT header are wrapped in single quotes rather than double
            ' quotes, and the VAT header comes from MWStBez instead of a caption lookup.
            sCaption_MwStProz = "'" & "%" & "'"
            sCaption_MwSt_Betrag = "'" & MWStBez & "'"
            sCaption_Geldein = GetCaption(idLang, "l125")
            sCaption_Buchungsbetrag = GetCaption(idLang, "45")
            sCaption_Notizen = GetCaption(idLang, "DBlock")

            '!------------------Set ProgressBar-----------------------
            Frm01Main.ProgressBar1.Minimum = 1
            Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
            Frm01Main.ProgressBar1.Visible = True

            ' Declared with 11 columns, though only indices 0 to 9 are filled; the Resize to 10
            ' columns writes just those.
            Dim valuearray(sqDT.Rows.Count, 10) As Object
            Dim oSheet As Object
            For i = 0 To sqDT.Rows.Count - 1

                sqRow = sqDT.Rows(i)
                iRow = iRow + 1
                Frm01Main.ProgressBar1.Value = iRow

                valuearray(i, 0) = iRow
                valuearray(i, 1) = StringToDate(sqRow("DatumB"))
                valuearray(i, 2) = sqRow("lfdNr")
                valuearray(i, 3) = sqRow("Beschreibung")
                valuearray(i, 4) = sqRow("Categorie")

                steuersatz = 0

                mwst = 0
                steuersatz = IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0)
                valuearray(i, 5) = steuersatz

                If sqRow("GeldIN") > 0 Then
                    If steuersatz > 0 Then mwst = sqRow("GeldIN") / (100 + sqRow("tax")) * sqRow("tax")
                    ' Column 7 holds either the income or the string "-" & GeldOut; a row with
                    ' neither amount positive leaves it Nothing, so that cell is empty.
                    valuearray(i, 7) = sqRow("GeldIn")
                    sumBuchungsbetrag = sumBuchungsbetrag + sqRow("GeldIN")
                Else
                    If sqRow("GeldOut") > 0 Then
                        If steuersatz > 0 Then mwst = -sqRow("GeldOut") / (100 + sqRow("tax")) * sqRow("tax")
                        valuearray(i, 7) = "-" & sqRow("GeldOut")
                        sumBuchungsbetrag = sumBuchungsbetrag - sqRow("GeldOut")
                    End If
                End If
                valuearray(i, 6) = mwst

                valuearray(i, 8) = sumBuchungsbetrag


                valuearray(i, 9) = IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "")

            Next

            '****************************************************************
            ' Create a Workbook in memory
            ' this can be seen only as a separate Instance in memory
            oExcel = CreateObject("Excel.Application")
            With oExcel.Workbooks.Add
                oSheet = .Worksheets(1) 'or Worksheets("Sheet1")
                With oSheet
                    .Range("A1").Value = sCaption_Datum
                    .range("B1").Value = sCaption_lfdNr
                    .range("C1").Value = sCaption_FORMAT
                    .range("D1").Value = sCapText1  'Text1
                    .range("E1").Value = sCapText2  'Text2
                    .range("F1").Value = sCaption_MwStProz  'Format-Text
                    .range("G1").Value = sCaption_MwSt_Betrag
                    .range("H1").Value = sCaption_Geldein
                    .range("I1").Value = sCaption_Buchungsbetrag
                    .range("J1").Value = sCaption_Notizen

                    .Range("A1:J1").Font.Bold = True
                End With
                oSheet.Range("A2").Resize(sqDT.Rows.Count, 10).Value = valuearray

                Frm01Main.ProgressBar1.Value = iRow


                oSheet.Columns.AutoFit()
                .SaveAs(sDestDBPath)
                oSheet = Nothing
            End With
            oExcel.Quit()
            oExcel = Nothing
            Frm01Main.ProgressBar1.Visible = False
        Else
            '*******************CopyFile********************************************
            sumBuchungsbetrag = 0
            iRow = 0

            '!------------------Set ProgressBar-----------------------
            Frm01Main.ProgressBar1.Minimum = 1
            Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
            Frm01Main.ProgressBar1.Visible = True

            Dim AppPath As String
            AppPath = System.Windows.Forms.Application.StartupPath

            My.Computer.FileSystem.CopyFile(AppPath & "\Deps\1Sp.xls", sDestDBPath)

            xlsconn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & sDestDBPath & ";Extended Properties=""Excel 8.0;HDR=Yes"""

            Dim exccmd As New OleDbCommand
            xlsconn.Open()

            sqDT = sqDS.Tables("Txt")

            For i = 0 To sqDT.Rows.Count - 1

                sqRow = sqDT.Rows(i)
                iRow = iRow + 1
                Frm01Main.ProgressBar1.Value = iRow
                CellValue = iRow
                sDATUMD = StringToDate(sqRow("DatumB")) ' Datum
                sNUM = sqRow("lfdNr")  ' lfdNr
                sTXT = sqRow("Beschreibung")
                sKategorie = sqRow("Categorie")

                steuersatz = 0

                mwst = 0
                ' Reset for every row, so a row with neither amount positive writes 0 instead of
                ' the previous row's amount.
                dGeldIn = 0
                steuersatz = IIf(Not IsDBNull(sqRow("tax")), sqRow("tax"), 0)
                dTax = steuersatz

                If sqRow("GeldIN") > 0 Then
                    If steuersatz > 0 Then mwst = sqRow("GeldIN") / (100 + sqRow("tax")) * sqRow("tax")
                    dGeldIn = sqRow("GeldIn")

                    sumBuchungsbetrag = sumBuchungsbetrag + sqRow("GeldIN")
                Else
                    If sqRow("GeldOut") > 0 Then
                        If steuersatz > 0 Then mwst = -sqRow("GeldOut") / (100 + sqRow("tax")) * sqRow("tax")
                        ' The string "-" & GeldOut is converted back to Double on assignment, so
                        ' 30 out becomes -30.
                        dGeldIn = "-" & sqRow("GeldOut")
                        sumBuchungsbetrag = sumBuchungsbetrag - sqRow("GeldOut")
                    End If
                End If
                dMwSt = mwst

                dBuchungsbetrag = sumBuchungsbetrag


                sNotizen = IIf(Not IsDBNull(sqRow("cdb1")), sqRow("cdb1"), "")

                exccmd.Connection = xlsconn
                ' Ten positional parameters here, so the YourData sheet in the 1Sp template must
                ' have ten columns.
                exccmd.CommandText = "Insert into [YourData$] Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
                exccmd.Parameters.Clear()
                For Each oValue As Object In New Object() {CellValue, sDATUMD, sNUM, sTXT, sKategorie, CStr(dTax), CStr(dMwSt), CStr(dGeldIn), CStr(dBuchungsbetrag), sNotizen}
                    exccmd.Parameters.AddWithValue("?", oValue)
                Next
                exccmd.ExecuteNonQuery()

            Next
            '*****************CopyFile end********************************************

            Frm01Main.ProgressBar1.Visible = False
            xlsconn.Close()
        End If

        msg1 = GetCaption(idLang, "E2")
        msg2 = GetCaption(idLang, "l009")
        msg3 = sDestDBPath
        msgButRight = GetCaption(idLang, "j002")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.DarkGreen
        FrmXmessage.ShowDialog()
        CreatedNewExcel1Sp = True

L0:
        If Err.Number Then
            MsgBox("Error Creating Excel.xlsx " & vbCr & Err.Number & vbCr & Err.Description)
            ' Unlike CreatedNewExcel2Sp, cleanup here covers both routes at once: it quits Excel
            ' if an instance was started and always closes the connection.
            If oExcel IsNot Nothing Then oExcel.DisplayAlerts = False : oExcel.Quit() : oExcel = Nothing
            xlsconn.Close()

        End If
    End Function
End Module
