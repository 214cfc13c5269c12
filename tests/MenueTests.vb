' The books, settings and help menus.
Public Class MenueTests
    Inherits Hilfe

    ''' <summary>
    ''' Makes the Kasse book with one deposit of 100, sets Puk and starts the program. It returns
    ''' the book's path for Lesen and Sperren.
    ''' </summary>
    Private Function Buch() As String
        Dim a As String = BuchAnlegen("Kasse", "Kasse")
        Ausfuehren(a, "INSERT INTO cb2 (DatumB, lfdNr, sNUM, Beschreibung, Categorie, Tax, GeldIN, GeldOut) VALUES ('20260301', '1', 1, 'Einlage', '', 0, 100, 0)")
        ' The books and settings menus are those of the full version.
        Puk = 5
        Starten()
        Return a
    End Function

    ''' <summary>Answers the first visible modal dialog with its button of the given text.</summary>
    Private Function Knopf(text As String) As Timer
        ' Answers dialogs that have no fixed form of their own. On each tick it looks for the
        ' first visible modal form holding a button of that text and clicks that button.
        Return Antworten(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Alle(f).OfType(Of Button).Any(Function(b) b.Text = text)),
                         Sub(f) Alle(f).OfType(Of Button).First(Function(b) b.Text = text).PerformClick())
    End Function

    <Fact>
    Public Sub BuchtitelUndNeuesBuch()
        Dim a As String = Buch()
        ' The title dialog is filled and saved. The new title must reach both Besitzer.Kind and
        ' the title label of the main window.
        Using t = Antworten(Function() Forms.Frm02Buchtitel, Sub(f)
                                                               Forms.Frm02Buchtitel.TxtBoxBuchtitel.Text = "Vereinskasse"
                                                               Forms.Frm02Buchtitel.ButSpeichern.PerformClick()
                                                           End Sub)
            Menue(Haupt.KeyBuchT)
        End Using
        Assert.Equal("Vereinskasse", Lesen(a, "SELECT Kind FROM Besitzer"))
        Assert.Equal("Vereinskasse", Haupt.LblBooktitel.Text)

        ' The new-book dialog first gets a name with a slash. Releasing the Divide key runs the
        ' check, which shows the not-allowed message, confirmed by the inner answerer, and clears
        ' the box. Only then is a valid name entered and OK clicked.
        Using t = Antworten(Function() Forms.Frm03NewBook, Sub(f)
                                                             Forms.Frm03NewBook.TBnewBookName.Text = "Zweit/"
                                                             Using m = MeldungBestaetigen()
                                                                 Taste(Forms.Frm03NewBook.TBnewBookName, Keys.Divide)
                                                             End Using
                                                             Assert.Equal("", Forms.Frm03NewBook.TBnewBookName.Text)
                                                             Forms.Frm03NewBook.TBnewBookName.Text = "Zweit"
                                                             Forms.Frm03NewBook.ButOK.PerformClick()
                                                         End Sub)
            ' Leaving the open book asks whether to lock its bookings: no.
            Using m = MeldungBestaetigen()
                Menue(Haupt.KeyNeuesB)
            End Using
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("These characters are not allowed:"))
        Assert.True(File.Exists(OrtEigBooks & "/Zweit.Cdb"))
        Assert.True(Haupt.g2.Visible)
        ' The books grid lists file names in column 1 in no fixed order, so the names are sorted
        ' before comparing.
        Assert.Equal({"Kasse.Cdb", "Zweit.Cdb"}, Enumerable.Range(0, Haupt.g2.RowCount).Select(Function(i) CStr(Haupt.g2.Rows(i).Cells(1).Value)).OrderBy(Function(n) n).ToArray())
    End Sub

    <Fact>
    Public Sub BuchUmbenennenUndLoeschen()
        Buch()
        BuchAnlegen("Zweit", "Zweit")
        CheckFCP()
        Using t = Antworten(Function() Forms.Frm04DBrenameDelete, Sub(f)
                                                                    ' Rename flow: the file name goes into TextBox1,
                                                                    ' ButEdit starts editing, and the new name is given
                                                                    ' without extension. The file must end up as
                                                                    ' Dritt.Cdb and the old file must be gone.
                                                                    Forms.Frm04DBrenameDelete.TextBox1.Text = "Zweit.Cdb"
                                                                    Forms.Frm04DBrenameDelete.ButEdit.PerformClick()
                                                                    Forms.Frm04DBrenameDelete.TextBox1.Text = "Dritt"
                                                                    Forms.Frm04DBrenameDelete.ButSave.PerformClick()
                                                                End Sub)
            Menue(Haupt.KeyBuchL)
        End Using
        Assert.True(File.Exists(OrtEigBooks & "/Dritt.Cdb"))
        Assert.False(File.Exists(OrtEigBooks & "/Zweit.Cdb"))

        ' Taking away only the extension leaves the name as it is: nothing is renamed.
        Dim fehler As Exception = Nothing
        ' The save click is wrapped because an exception thrown inside a timer's Tick reaches the
        ' message loop, not this test. The dialog is closed by hand so that Menue returns whatever
        ' the save did.
        Using t = Antworten(Function() Forms.Frm04DBrenameDelete, Sub(f)
                                                                    Forms.Frm04DBrenameDelete.TextBox1.Text = "Dritt.Cdb"
                                                                    Forms.Frm04DBrenameDelete.ButEdit.PerformClick()
                                                                    Forms.Frm04DBrenameDelete.TextBox1.Text = "Dritt"
                                                                    Try
                                                                        Forms.Frm04DBrenameDelete.ButSave.PerformClick()
                                                                    Catch ex As Exception
                                                                        fehler = ex
                                                                    End Try
                                                                    f.Close()
                                                                End Sub)
            Menue(Haupt.KeyBuchL)
        End Using
        Assert.Null(fehler)
        Assert.True(File.Exists(OrtEigBooks & "/Dritt.Cdb"))

        Using t = Antworten(Function() Forms.Frm04DBrenameDelete, Sub(f)
                                                                    Forms.Frm04DBrenameDelete.TextBox1.Text = "Dritt.Cdb"
                                                                    ' The delete asks for confirmation, and ButLeft
                                                                    ' answers yes. ButEnd then closes the dialog, and
                                                                    ' the open Kasse book must survive.
                                                                    Using ja = Antworten(Function() Forms.FrmXmessage, Sub(m) Forms.FrmXmessage.ButLeft.PerformClick())
                                                                        Forms.Frm04DBrenameDelete.ButDelete.PerformClick()
                                                                    End Using
                                                                    Forms.Frm04DBrenameDelete.ButEnd.PerformClick()
                                                                End Sub)
            Menue(Haupt.KeyBuchL)
        End Using
        Assert.False(File.Exists(OrtEigBooks & "/Dritt.Cdb"))
        Assert.True(File.Exists(OrtEigBooks & "/Kasse.Cdb"))
        Assert.Contains(Gesehen, Function(g) g.Contains("Do you really want to delete the book?"))
    End Sub

    <Fact>
    Public Sub SpracheUndWaehrungBleibenBeimNaechstenOeffnen()
        Dim a As String = Buch()
        ' Menu choices act at once: the menu shows German texts, the check marks move, and the
        ' euro sign is shown in column 7 and stored in Waehrung.
        Menue(Haupt.KeyDeu)
        Assert.Equal("Datei", Haupt.keyDatei.Text)
        Assert.True(Haupt.KeyDeu.Checked)
        Assert.False(Haupt.KeyEng.Checked)
        Menue(Haupt.KeyEuro)
        Assert.EndsWith("€", CStr(Haupt.G1.Rows(0).Cells(7).Value))
        Assert.Equal("€", Lesen(a, "SELECT Waehrung FROM Besitzer"))
        Menue(Haupt.KeyNether)
        Assert.Equal("en", Lesen(a, "SELECT idlang FROM Besitzer"))
        ' KeyDeu is chosen again last, so German is the choice the restart must bring back.
        Menue(Haupt.KeyDeu)

        Schliessen()
        ' Dropping the default instance makes the next access to Frm01Main build a new window, so
        ' Starten runs Load again. Clearing idLang and strLang keeps the values still in memory
        ' from deciding the language.
        Forms.Frm01Main = Nothing
        idLang = "" : strLang = ""
        Starten()
        ' After the restart the menu, the column header and the balance label must show the saved
        ' language and currency.
        Assert.Equal("Datei", Haupt.keyDatei.Text)
        Assert.Equal("Kategorie", Haupt.G1.Columns(4).HeaderText)
        Assert.EndsWith("€", Haupt.LblBestand.Text)
    End Sub

    <Fact>
    Public Sub MwStFarbeUndAdresseWerdenGespeichert()
        Dim a As String = Buch()
        ' The new VAT name must be stored in MWStBez and become the header of grid column 6.
        Using t = Antworten(Function() Forms.Frm02VATaendern, Sub(f)
                                                                Forms.Frm02VATaendern.TxtBoxMWST.Text = "USt"
                                                                Forms.Frm02VATaendern.ButSave.PerformClick()
                                                            End Sub)
            Menue(Haupt.KeyBezMWSt)
        End Using
        Assert.Equal("USt", Lesen(a, "SELECT MWStBez FROM Besitzer"))
        Assert.Equal("USt", Haupt.G1.Columns(6).HeaderText)

        ' While another program holds the book locked, the name is not saved, and the dialog says so.
        Dim sperre = Sperren(a), offen As Boolean
        ' With the book locked, the save fails and a MsgBox reports it, answered by
        ' MsgBoxBestaetigen. The variable offen records that the dialog stayed open. The lock is
        ' released inside the answer, before cancelling, so the reads below can open the book.
        Using m = MsgBoxBestaetigen(), t = Antworten(Function() Forms.Frm02VATaendern, Sub(f)
                                                                                          Forms.Frm02VATaendern.TxtBoxMWST.Text = "MwSt"
                                                                                          Forms.Frm02VATaendern.ButSave.PerformClick()
                                                                                          offen = Forms.Frm02VATaendern.Visible
                                                                                          sperre.Dispose()
                                                                                          Forms.Frm02VATaendern.ButCancel.PerformClick()
                                                                                      End Sub)
            Menue(Haupt.KeyBezMWSt)
        End Using
        ' After the failed save the old name must still be in the book and in the grid header.
        Assert.True(offen)
        Assert.Contains(Gesehen, Function(g) g.Contains("Error on write"))
        Assert.Equal("USt", Lesen(a, "SELECT MWStBez FROM Besitzer"))
        Assert.Equal("USt", Haupt.G1.Columns(6).HeaderText)

        ' The color dialog starts from ColorDialog1.Color, so presetting it and answering OK picks
        ' this color. It is stored in Bes1 as the ARGB integer in text and applied to the main
        ' window.
        Haupt.ColorDialog1.Color = Color.FromArgb(255, 10, 20, 30)
        Using t = Knopf("OK")
            Menue(Haupt.KeyFarbbox)
        End Using
        Assert.Equal(CStr(Color.FromArgb(255, 10, 20, 30).ToArgb()), Lesen(a, "SELECT Bes1 FROM Besitzer"))
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), Haupt.BackColor.ToArgb())

        ' The address menu shows GroupBox2. CmdWeiter2 saves Name1 and hides the box, and the
        ' label joins the new first name with the Muster set by BuchAnlegen.
        Menue(Haupt.KeyAdresse)
        Assert.True(Haupt.GroupBox2.Visible)
        Haupt.TbName1.Text = "Berta"
        Haupt.CmdWeiter2.PerformClick()
        Assert.Equal("Berta", Lesen(a, "SELECT Name1 FROM Besitzer"))
        Assert.Equal("Berta Muster", Haupt.LblName1und2.Text)
        Assert.False(Haupt.GroupBox2.Visible)
    End Sub

    <Fact>
    Public Sub SicherungLiegtImGewaehltenOrdner()
        ' No Puk is set here, so the backup runs with the 0 from Hilfe. The backup folder is
        ' written into the book before the start so the program reads it from there.
        Dim a As String = BuchAnlegen("Kasse", "Kasse")
        Directory.CreateDirectory(Ordner & "Sicherung")
        Ausfuehren(a, "UPDATE Besitzer SET Backuppfad = @p0", Ordner & "Sicherung")
        Starten()
        ' Knopf answers a modal dialog with OK, and MeldungBestaetigen confirms the message that
        ' follows.
        Using t = Knopf("OK"), m = MeldungBestaetigen()
            Menue(Haupt.KeyBackup)
        End Using
        ' The copy is searched for in subfolders too. Exactly one copy, of the same length as the
        ' book, is expected.
        Dim kopie = Directory.GetFiles(Ordner & "Sicherung", "Kasse.Cdb", SearchOption.AllDirectories)
        Assert.Single(kopie)
        Assert.Equal(New FileInfo(a).Length, New FileInfo(kopie(0)).Length)
    End Sub

    <Fact>
    Public Sub NeuesPasswortWirdBeimOeffnenVerlangtUndFalschesAltesAbgewiesen()
        Dim a As String = Buch()
        ' The first save finds the book locked by another program: the password stays unset.
        Dim sperre = Sperren(a), gesperrt As String = Nothing
        ' The first save runs while Sperren holds the book, and pws is read right after it. It
        ' must still be the empty value Hilfe set. After the lock is released, the second save
        ' stores geheim.
        Using t = Antworten(Function() Forms.Frm04NewPW, Sub(f)
                                                           Forms.Frm04NewPW.TBnewPW.Text = "geheim"
                                                           Forms.Frm04NewPW.TBPWwiederholen.Text = "geheim"
                                                           Using m = MeldungBestaetigen(), b = MsgBoxBestaetigen()
                                                               Forms.Frm04NewPW.ButSave.PerformClick()
                                                               gesperrt = pws
                                                               sperre.Dispose()
                                                               Forms.Frm04NewPW.ButSave.PerformClick()
                                                           End Using
                                                       End Sub)
            Menue(Haupt.KeyPasswort)
        End Using
        Assert.Equal("", gesperrt)
        Assert.Contains(Gesehen, Function(g) g.Contains("Error on write"))
        Assert.Equal("geheim", Lesen(a, "SELECT PWS FROM Besitzer"))
        ' The restart must ask for the password through Frm04PWstart before the grid shows.
        Schliessen()
        Forms.Frm01Main = Nothing
        Dim gefragt As Boolean = False
        Using t = Antworten(Function() Forms.Frm04PWstart, Sub(f)
                                                             gefragt = True
                                                             Forms.Frm04PWstart.TBPW.Text = "geheim"
                                                             Forms.Frm04PWstart.ButSave.PerformClick()
                                                         End Sub)
            Starten()
        End Using
        Assert.True(gefragt)
        Assert.True(Haupt.G1.Visible)

        Using t = Antworten(Function() Forms.Frm04PWchange, Sub(f)
                                                              ' Leaving the old password's box checks it, as does saving;
                                                              ' each button takes the focus before its click, as a mouse gives it.
                                                              Using m = MeldungBestaetigen()
                                                                  ' Enter checks the old password; its message takes the focus.
                                                                  Forms.Frm04PWchange.TBoldPW.Focus()
                                                                  ' A one-letter old password followed by Enter must
                                                                  ' only show a message and keep the dialog open.
                                                                  Forms.Frm04PWchange.TBoldPW.Text = "x"
                                                                  Taste(Forms.Frm04PWchange.TBoldPW, Keys.Enter, "OnKeyDown")
                                                                  Assert.True(Forms.Frm04PWchange.Visible)
                                                                  ' A wrong old password with a matching new pair must
                                                                  ' be refused with the message The old password is
                                                                  ' wrong.
                                                                  Forms.Frm04PWchange.TBoldPW.Text = "falsch"
                                                                  Forms.Frm04PWchange.TBnewPW.Text = "neu"
                                                                  Forms.Frm04PWchange.TBPWwiederholen.Text = "neu"
                                                                  Forms.Frm04PWchange.ButSave.Focus()
                                                                  Forms.Frm04PWchange.ButSave.PerformClick()
                                                                  ' The right old password, but the book is locked by another program.
                                                                  Forms.Frm04PWchange.TBoldPW.Text = "geheim"
                                                                  ' With the right old password but a locked book, the
                                                                  ' write fails with a MsgBox. The lock is released
                                                                  ' when this block ends, before cancelling.
                                                                  Using schloss = Sperren(a), b = MsgBoxBestaetigen()
                                                                      Forms.Frm04PWchange.ButSave.Focus()
                                                                      Forms.Frm04PWchange.ButSave.PerformClick()
                                                                  End Using
                                                                  Forms.Frm04PWchange.ButCancel.Focus()
                                                                  Forms.Frm04PWchange.ButCancel.PerformClick()
                                                              End Using
                                                          End Sub)
            Menue(Haupt.KeyPasswort)
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("The old password is wrong."))
        ' Two write errors are expected: one from the locked first save in Frm04NewPW and one from
        ' the locked change here. Both pws and the stored password stay geheim.
        Assert.Equal(2, Gesehen.Where(Function(g) g.Contains("Error on write")).Count())
        Assert.Equal("geheim", pws)
        Assert.Equal("geheim", Lesen(a, "SELECT PWS FROM Besitzer"))
    End Sub

    <Fact>
    Public Sub FalscherRegistrierschluesselWirdAbgewiesen()
        BuchAnlegen("Kasse", "Kasse")
        Starten()
        Using t = Antworten(Function() Forms.Frm03RegEingeben, Sub(f)
                                                                 ' A wrong key is confirmed through its message and
                                                                 ' the dialog is cancelled. Puk must keep the 0 that
                                                                 ' Hilfe set.
                                                                 Forms.Frm03RegEingeben.TextBox1.Text = "123456789"
                                                                 Using m = MeldungBestaetigen()
                                                                     Forms.Frm03RegEingeben.ButOK.PerformClick()
                                                                 End Using
                                                                 Forms.Frm03RegEingeben.ButCancel.PerformClick()
                                                             End Sub)
            Menue(Haupt.KeyRegSchlEin)
        End Using
        Assert.Contains(Gesehen, Function(g) g.Contains("The key is wrong."))
        Assert.Equal(0.0, Puk)
    End Sub

    <Fact>
    Public Sub NetzwerkordnerGiltBeimNaechstenStart()
        ' A second book is made in the Netz folder by pointing OrtEigBooks there for BuchAnlegen.
        ' The folder is then set back, so the first start opens Kasse.
        BuchAnlegen("Kasse", "Kasse")
        Dim netz As String = Ordner & "Netz"
        OrtEigBooks = netz
        BuchAnlegen("Fern", "Fernkasse")
        OrtEigBooks = Ordner & "CashBooks"
        Puk = 5
        Starten()
        Assert.Equal("Kasse", Haupt.LblBooktitel.Text)
        ' A folder chosen before, e.g. for a backup, is no choice when the dialog is cancelled.
        ph = Ordner
        ' Cancelling the folder dialog must write no Netzwerk.txt, even though ph already holds a
        ' folder.
        Using t = Knopf("Cancel")
            Menue(Haupt.KeyNetzwerk)
        End Using
        Assert.False(File.Exists(OrtEigDat & "Netzwerk.txt"))
        Assert.True(Haupt.Visible)
        ' The choice is then made directly: ph gets the Netz folder and UpdateNW applies it. After
        ' closing and a fresh start, the program must read its books from there and open
        ' Fernkasse.
        ph = netz
        Haupt.UpdateNW()
        Schliessen()
        Forms.Frm01Main = Nothing
        Starten()
        Assert.Equal(netz, OrtEigBooks)
        Assert.Equal("Fernkasse", Haupt.LblBooktitel.Text)
    End Sub
End Class
