''' <summary>
''' Checks an entered registration number against a value derived from the owner's name, street,
''' postal code and place, then saves it and reloads the main window. CheckNewReg builds three
''' character-code sums from the module-level owner fields, joins their decimal digits into one
''' number, subtracts Pan and compares the result with NewReg. A plain match sets Puk to 4; a match
''' after adding Pin sets Puk to 5. Either match shows a dialog and calls Regok, which reads Puk to
''' decide how the main window is rebuilt.
''' </summary>
Module ModCheckNewReg
    Public Sub CheckNewReg()
        wrStreet = Street
        AdVers()
        Dim result As Double
        Dim PlzOrtStrasse As String = Name1 & Name2 & PLZ
        Dim aWert As Integer = 0
        Dim bWert As Integer = 0
        Dim cWert As Integer = 0
        ' Each loop adds the Asc code of every character, so "AB" gives 65+66=131; an empty string
        ' skips the loop and leaves the sum at 0.
        For cx = 1 To Len(PlzOrtStrasse)
            aWert += Asc(Mid(PlzOrtStrasse, cx, 1))
        Next
        PlzOrtStrasse = Street & PLZ
        For cx = 1 To Len(PlzOrtStrasse)
            bWert += Asc(Mid(PlzOrtStrasse, cx, 1))
        Next
        PlzOrtStrasse = PLZ & Ort
        For cx = 1 To Len(PlzOrtStrasse)
            cWert += Asc(Mid(PlzOrtStrasse, cx, 1))
        Next
        ' The sums are joined as text, not added: sums 131, 200 and 45 give "13120045", which
        ' becomes 13120045.
        result = CDbl(CStr(aWert) & CStr(bWert) & CStr(cWert))
        Dim aReg As Double = result - Pan
        If aReg = NewReg Then
            Puk = 4.0
            msg1 = GetCaption(idLang, "MS51")
            msg2 = GetCaption(idLang, "MS52")
            msg3 = ""
            msgWandern = True
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.ButMitte.Visible = False
            FrmXmessage.BackColor = Color.OrangeRed
            FrmXmessage.ShowDialog()
            ' Puk must be set before Regok runs, because Regok uses it to choose its reload
            ' branch.
            checkWinRes()
            Regok()
            ' This title replaces the one Regok sets when more than one book exists.
            KBTitel = GetCaption(idLang, "38") & "  " & aktVersion & "  " & GetCaption(idLang, "MS51")
            Frm01Main.Text = KBTitel
        ElseIf (aReg + Pin) = NewReg Then
            Puk = 5.0
            msg1 = GetCaption(idLang, "MS36")
            msg2 = GetCaption(idLang, "L54")
            msg3 = ""
            msgWandern = True
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.ButMitte.Visible = False
            FrmXmessage.BackColor = Color.Green
            FrmXmessage.ShowDialog()
            checkWinRes()
            Regok()
        Else
            msg1 = ""
            msg2 = GetCaption(idLang, "M1")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.ButMitte.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
            Frm03RegEingeben.TextBox1.Focus()
            Frm03RegEingeben.TextBox1.SelectAll()
        End If
    End Sub
    Public Sub Regok()
        sqlite_Cmd = SQLconn1.CreateCommand
        ' The update has no WHERE clause, so the register column of every besitzer row receives
        ' NewReg as text.
        sqlite_Cmd.CommandText = "update besitzer set register=@register"
        sqlite_Cmd.Parameters.AddWithValue("@register", CStr(NewReg))
        ' Any exception from setting the password, opening or executing is caught and ignored, so
        ' the steps below run either way.
        Try
            SQLconn1.SetPassword(DbPw)
            SQLconn1.Open()
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        SQLconn1.Close()
        Frm03RegEingeben.Close()
        ' If the book grid is showing, it is emptied and the open book closed before anything is
        ' reloaded.
        If Frm01Main.G1.Visible = True Then
            Frm01Main.G1.Rows.Clear()
            Frm01Main.VorSchliessen()
            Booktitel = ""
            Frm01Main.ClearScreen()
        End If
        CheckFCP()
        ' After CheckFCP, AnzBook picks the view: above 1 shows the book list with most main
        ' controls hidden, and exactly 1 opens the single book from Mydatabase3; 0 or less runs no
        ' branch.
        If AnzBook > 1 Then
            Main1()
            Frm01Main.FillG2()
            Frm01Main.g2.Visible = True
            KBTitel = GetCaption(idLang, "38") & "  " & aktVersion & "  " & GetCaption(idLang, "MS50")
            Frm01Main.Text = KBTitel
            Frm01Main.CheckIst()
            Frm01Main.G1.Visible = False
            Frm01Main.LblBestand.Visible = False
            Frm01Main.LblDB.Visible = False
            Frm01Main.MenuStrip1.Visible = False
            Frm01Main.LblDatum.Visible = False
            Frm01Main.LblName1und2.Visible = False
            Frm01Main.LblAdresse.Visible = False
            Frm01Main.CmdAnna.Visible = False
            Frm01Main.CmdSuch.Visible = False
            Frm01Main.CmdNew.Visible = False
            Frm01Main.CmdCancel.Visible = False
            Frm01Main.CmdDel.Visible = False
            Frm01Main.CmdPrint.Visible = False
            Frm01Main.PictureBox1.Visible = True
            Booktitel = ""
            CaptionX(Frm01Main)
            Frm01Main.CaptionMenu()
            Frm01Main.MenuFlags()
            Frm01Main.ResizeMich()
            Hilfedatei()
            Frm01Main.hlpCHMlocal.HelpNamespace = MyHelpFile

        ElseIf AnzBook = 1 And Puk < 5.0 Then
            Main1()
            Mydatabase1 = Mydatabase3
            Frm01Main.MenuFlags()
            Frm01Main.CheckIst()
            Frm01Main.OeffneEinBuch()
            Frm01Main.Ambach()
        ElseIf AnzBook = 1 And Puk = 5.0 Then
            Main1()
            Mydatabase1 = Mydatabase3
            Frm01Main.MenuFlags()
            Frm01Main.CheckIst()
            Frm01Main.OeffneEinBuch()
            Frm01Main.Ambach()
            Frm01Main.KeyNetzwerk.Enabled = True
        End If
    End Sub
End Module
