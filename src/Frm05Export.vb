''' <summary>
''' Exports the book's entries to a file in a folder the user picks: a two-column or one-column
''' spreadsheet, an .mdb database, or a semicolon-separated text file. On load it reads the earliest
''' and latest datumB from table cb2, which prefill the date boxes and build every export file name,
''' and it probes for Excel to choose the spreadsheet extension. Save checks Puk, lets SearchFolder
''' put the chosen folder into the shared ph, then runs the export picked by radio button. Each
''' export deletes an existing file of the same name before writing it.
''' </summary>
Public Class Frm05Export

    Private strEx As String
    ''' <summary>
    ''' Raw datumB values as stored, used unchanged in all file names; only the text boxes show
    ''' converted dates.
    ''' </summary>
    Dim Anfang As String
    Dim Ende As String
    ''' <summary>
    ''' Set on load: ".xlsx" when an Excel instance could be created, ".xls" otherwise.
    ''' </summary>
    Dim ExcelEnd As String

    Private Sub Frm05Export_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = GetCaption(idLang, "38")
        LblUeberschr.Text = GetCaption(idLang, "Export") & " * " & Booktitel & " * "

        ' The password has to be set before Open, or the encrypted database cannot be read.
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        Try
            sqlite_Cmd = SQLconn1.CreateCommand()
            ' On an empty cb2 both aggregates are null, the String assignments below then throw,
            ' and the Finally still closes the connection.
            sqlite_Cmd.CommandText = "SELECT min(datumB) as ADAY, max(datumB) as EDAY FROM cb2"
            sqlR = sqlite_Cmd.ExecuteReader()
            sqlR.Read()
            Anfang = sqlR("ADAY")
            TxtStart.Text = StringToDate(sqlR("ADAY"))
            Ende = sqlR("EDAY")
            TxtEnd.Text = StringToDate(sqlR("EDAY"))
        Finally
            ' Also after a failed read, so that the next Open finds the connection closed.
            If sqlR IsNot Nothing Then sqlR.Close()
            SQLconn1.Close()
        End Try

        Label3.Text = GetCaption(idLang, "l136")
        Label2.Text = GetCaption(idLang, "to")

        RBex2Spalten.Text = GetCaption(idLang, "E1") & " - " & GetCaption(idLang, "E4")
        RBex1Spalte.Text = GetCaption(idLang, "E1") & " - " & GetCaption(idLang, "E3")
        Me.RBaccess.Text = GetCaption(idLang, "E6")
        RBtext.Text = GetCaption(idLang, "E5") & " (;) "
        ButCancel.Text = GetCaption(idLang, "j002")
        ButSave.Text = GetCaption(idLang, "b017")
        ButtHelp.Text = GetCaption(idLang, "08")

        CheckExcell()

        ' ChEx stays False only when CheckExcell created Excel without error.
        If ChEx = False Then
            ExcelEnd = ".xlsx"
        Else
            ExcelEnd = ".xls"
        End If

    End Sub

    Private Sub ButSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSave.Click

        ' With Puk below 2 no export runs; the message is shown and the click ends.
        If Puk < 2 Then
            msg1 = ""
            msg2 = GetCaption(idLang, "notAktiv")
            msg3 = GetCaption(idLang, "MS46")
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.DarkGoldenrod
            FrmXmessage.ShowDialog()
            Exit Sub
        End If

        ' Cleared first, so that a ph still empty after SearchFolder ends the click without
        ' exporting.
        ph = ""
        SearchTitel = GetCaption(idLang, "export") & vbCrLf & vbCrLf & " * " & Booktitel & " * "
        SearchFolder()
        If ph = "" Then Exit Sub

        ' With no radio button checked nothing is written.
        If RBex2Spalten.Checked = True Then
            ExpEx2Sp()
        ElseIf RBex1Spalte.Checked = True Then
            ExpEx1Sp()
        ElseIf RBaccess.Checked = True Then
            ExpExAccess()
        ElseIf RBtext.Checked = True Then
            ExpExText()
        End If
    End Sub
    Sub ExpEx2Sp()

        ' With Booktitel "Cash", the name is "<folder>\Cash - <Anfang> - <Ende>(2Sp).xlsx", so a
        ' repeated export over the same range replaces the earlier file.
        If System.IO.File.Exists(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(2Sp)" & ExcelEnd) Then
            Kill(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(2Sp)" & ExcelEnd)
        End If

        CreatedNewExcel2Sp(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(2Sp)" & ExcelEnd)


    End Sub
    Sub ExpEx1Sp()

        If System.IO.File.Exists(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(1Sp)" & ExcelEnd) Then
            Kill(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(1Sp)" & ExcelEnd)
        End If

        CreatedNewExcel1Sp(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & "(1Sp)" & ExcelEnd)

    End Sub
    Sub ExpExAccess()

        ' Of the four exports, only this one reports the written path in a confirmation.
        If System.IO.File.Exists(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".mdb") Then Kill(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".mdb")

        CreatedNewDB(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".mdb")

        msg1 = GetCaption(idLang, "E2")
        msg2 = GetCaption(idLang, "l009")         'Exportiert nach / exported to
        msg3 = ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".mdb"
        msgButRight = GetCaption(idLang, "j002")
        FrmXmessage.ButRight.Visible = True
        FrmXmessage.ButLeft.Visible = False
        FrmXmessage.BackColor = Color.DarkGreen
        FrmXmessage.ShowDialog()

    End Sub
    Private Sub ButtHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtHelp.Click
        Process.Start(MyHelpFile)
    End Sub
    Sub ExpExText()

        If System.IO.File.Exists(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".Txt") Then
            Kill(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".Txt")
        End If

        CreatedNewText(ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".Txt")
        '_________________________________________________________ openfile
        Dim strfilenameOpen As String = ph & "\" & Booktitel & " - " & Anfang & " - " & Ende & ".Txt"
        Dim iRetVal As Double
        ' Shell returns the started process id, and 0 means notepad did not start.
        iRetVal = Shell("notepad.exe " & strfilenameOpen, AppWinStyle.NormalFocus)
        If iRetVal = 0 Then MsgBox("Konnte notepad nicht starten")
        '__________________________________________________

    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Me.Close()
    End Sub

    Sub CheckExcell()
        ' Any failure in CreateObject or Quit jumps to L0 and marks Excel as absent.
        On Error GoTo L0
        ChEx = False
        Dim obj As Object
        obj = CreateObject("Excel.Application", "")
        ' Only the test needed it; Quit ends the hidden instance again.
        obj.Quit()
        On Error GoTo 0
        Exit Sub
L0:
        ' L0 is reached only through the error handler, so Err.Number is set here.
        If Err.Number <> 0 Then
            ChEx = True
        Else
        End If
    End Sub
End Class
