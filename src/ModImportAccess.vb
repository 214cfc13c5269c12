' Creates a new password-protected SQLite book file and fills it either from an older Access file
' or from owner details. NeueSQLerstellen picks a file name that is not yet taken and creates the
' cb2 and Besitzer tables. For an Access source it then calls Accessdbeinlesen, DB2AccessInSQlite
' and BesAccessInSQlite in that order, and afterwards FillNewDBstart or FillNewDB, depending on
' neuesBuch. Every step shares the module-level SQLconn4, conn1 and sqlite_Cmd: SQLconn4 is closed
' between steps and reopened with SetPassword(DbPw), and BesAccessInSQlite depends on the
' connection string that Accessdbeinlesen puts on conn1.
Imports System.Data.SQLite
Imports System.Data
Imports System.Data.OleDb
Imports System.IO

Module ModImportAccess

    Public Sub NeueSQLerstellen()

        If SQLdbName = "" Then Exit Sub
        ' Drops the last four characters, taken to be the extension, so "Kasse.abc" becomes
        ' "Kasse"; the result names the new .Cdb file and, in FillNewDB, the book's Kind.
        NeuerDateiname = Mid(SQLdbName, 1, Len(SQLdbName) - 4)

wieder7:
        Mydatabase4 = OrtEigBooks & "\" & NeuerDateiname & ".Cdb"
        ' While a file with this name already exists, the dialog is shown with the name prefilled
        ' and the path is rebuilt; the loop ends only on a free name or on the fixed marker value.
        If File.Exists(Mydatabase4) Then
            Frm02NeuerImportName.TxtBoxneuerDBname.Text = NeuerDateiname
            Frm02NeuerImportName.ShowDialog()
            Frm02NeuerImportName.TxtBoxneuerDBname.Focus()
            If NeuerDateiname = "GoToEndexxxxxxxxxxxxxxxxxxxxxxxxxxxx" Then
                ' Leaving on the marker value sets AnzBook to 1 and creates no database at all.
                AnzBook = 1
                Exit Sub
            Else
                GoTo wieder7
            End If
        End If

        ' Opening a path that does not exist yet creates the SQLite file, so the two CREATE TABLE
        ' commands always run on an empty file.
        SQLconn4.ConnectionString = "Data Source=" & Mydatabase4
        SQLconn4.Open()
        ' The password is set here, so every later step must call SetPassword(DbPw) before Open or
        ' it cannot read the file.
        SQLconn4.ChangePassword(DbPw)
        sqlite_Cmd = SQLconn4.CreateCommand
        ' The import fills only some of these columns; Categorie2, cdb1 and cdb2 stay null for
        ' imported rows.
        sqlite_Cmd.CommandText = "CREATE TABLE cb2 (ID INTEGER PRIMARY KEY  NOT NULL, DatumB TEXT, lfdNr TEXT, sNUM INTEGER, sTXT TEXT,Beschreibung TEXT, Categorie TEXT, Categorie2 TEXT, Tax DOUBLE, GeldIN DOUBLE, GeldOut DOUBLE, cdb1 TEXT, cdb2 TEXT)"
        sqlite_Cmd.ExecuteNonQuery()
        sqlite_Cmd.Dispose()

        sqlite_Cmd = SQLconn4.CreateCommand
        ' The column defaults matter for FillNewDBstart and FillNewDB, which leave checkDate,
        ' keinGeld, Backuppfad, SpaltenMain and Fenstergr out of their inserts.
        sqlite_Cmd.CommandText = "CREATE TABLE Besitzer (ID INTEGER PRIMARY KEY  NOT NULL, Name1 TEXT, Name2 TEXT, street TEXT, plz TEXT, ort TEXT, email TEXT,Waehrung TEXT, MWStBez TEXT, PWS TEXT, Kind TEXT, register INTEGER, idlang TEXT, checkDate INTEGER DEFAULT (0), keinGeld INTEGER DEFAULT (0),Backuppfad TEXT DEFAULT ('C:\'), SpaltenMain TEXT DEFAULT ('sp008006026014004009011011011'), Fenstergr TEXT DEFAULT ('h000575w001024'), Bes1 TEXT, Bes2 TEXT)"
        sqlite_Cmd.ExecuteNonQuery()
        sqlite_Cmd.Dispose()

        SQLconn4.Close()

        If ph <> "" Then
            ' Only a source ending in "fcp", in any case, is read from Access. Any other path still
            ' gets the empty tables.
            If LCase(ph.Substring(ph.Length - 3, 3)) = "fcp" Then
                Accessdbeinlesen()
                ' Ledger rows are copied only when the Access read produced rows, but the owner
                ' row is copied in either case.
                If AccT.Rows.Count > 0 Then DB2AccessInSQlite()
                BesAccessInSQlite()
            End If
        End If

        ' Value 1 takes the owner data from the main form's text boxes, 2 takes it from the wr* or
        ' ModFunctions values, and any other value adds no owner row.
        If neuesBuch = 1 Then
            FillNewDBstart()
        ElseIf neuesBuch = 2 Then
            FillNewDB()
        End If


    End Sub
    Public Sub Accessdbeinlesen()
        'liest die Access-DB ein

        If ph = "" Then Exit Sub

        ' The connection string stays on conn1 after this sub ends; BesAccessInSQlite opens conn1
        ' again without setting it.
        conn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & ph & "';Persist Security Info=True;Jet OLEDB:Database Password=" & "fr3827"
        ' Clearing removes rows only, so a second import starts from an empty AccT that keeps its
        ' columns.
        If AccT.Columns.Count > 1 Then AccT.Clear()

        conn1.Open()

        SQL = "Select * from cb2"
        AccA = New OleDbDataAdapter(SQL, conn1)
        Dim PK(1) As DataColumn
        PK(0) = AccT.Columns("id")
        AccT.PrimaryKey = PK

        ' The column layout is built only on the first call, while AccT has no columns yet.
        If AccT.Columns.Count = 0 Then
            AccT.Columns.Add("id", GetType(String))
            AccT.Columns.Add("date", GetType(Date))
            AccT.Columns.Add("lfdNr", GetType(String))
            AccT.Columns.Add("text", GetType(String))
            AccT.Columns.Add("tax", GetType(Integer))
            AccT.Columns.Add("in", GetType(Double))
            AccT.Columns.Add("out", GetType(Double))
            AccT.Columns.Add("rest", GetType(Double))
            AccT.Columns.Add("sNUM", GetType(Integer))
            AccT.Columns.Add("sTXT", GetType(String))
            AccT.Columns.Add("Text2", GetType(String))
        End If
        ' Fill opens and closes nothing itself here because conn1 was already opened by hand, and
        ' it is closed right after.
        AccA.Fill(AccessDB2, "AccDB2")

        conn1.Close()
    End Sub
    Public Sub DB2AccessInSQlite()

        Dim Geldin As String
        Dim GeldOut As String
        Dim Datum As String
        Dim Text2 As String
        Dim steuersatz As String

        Dim ATdv As New DataView(AccT)

        'ProgressBar initialisieren
        Frm01Main.ProgressBar1.Minimum = 0
        ' One progress step per row; the bar is hidden again after the copy.
        Frm01Main.ProgressBar1.Maximum = ATdv.Count
        Frm01Main.ProgressBar1.Value = 0
        Frm01Main.ProgressBar1.Visible = True

        Dim anzahl As Integer = ATdv.Count
        If anzahl > 0 Then
            ' SQLconn4 was closed at the end of NeueSQLerstellen, so the password is set again
            ' before reopening.
            SQLconn4.SetPassword(DbPw)
            SQLconn4.Open()
            sqlite_Cmd = SQLconn4.CreateCommand

            'Daten einfügen
            Dim zaehl As Integer = 0
            ' Application.DoEvents runs after every 300 rows (at 300, 600, 900, …) so the window
            ' keeps repainting during long imports without paying that cost on every row.
            Dim ProgressCount As Integer = 300

            For ll As Integer = 0 To anzahl - 1
                Datum = GetGlobalDate(ATdv(zaehl)("date"))
                Geldin = ChangeKomma(ATdv(zaehl)("in").ToString)
                GeldOut = ChangeKomma(ATdv(zaehl)("out").ToString)
                ' A category of exactly one character, or one starting with "-", is stored as
                ' empty; for example "x" and "-Food" both become "".
                If Len(ATdv(zaehl)("Text2").ToString) = 1 Or Mid(ATdv(zaehl)("Text2").ToString, 1, 1) = "-" Then
                    Text2 = ""
                Else
                    Text2 = ATdv(zaehl)("Text2").ToString
                End If
                ' A null tax becomes "0"; otherwise the Access value is passed through as text.
                If IsDBNull(ATdv(zaehl)("tax")) Then
                    steuersatz = "0"
                Else
                    steuersatz = ATdv(zaehl)("tax")
                End If

                ' The Access id is written as the SQLite ID, so the original keys survive; a row
                ' whose ID already exists fails that single insert, shows a message and the loop
                ' goes on.
                sqlite_Cmd.CommandText = "Insert Into cb2 (ID,DatumB,lfdNr,sNUM,sTxt,Beschreibung,Categorie,Tax,GeldIN,GeldOut)" & _
                    "values (@id,@datum,@lfdNr,@sNUM,@sTXT,@text,@text2,@tax,@in,@out)"
                ' One command object is reused for every row, so its parameters must be cleared
                ' first or each row would add a second set.
                sqlite_Cmd.Parameters.Clear()
                sqlite_Cmd.Parameters.AddWithValue("@id", ATdv(zaehl)("id").ToString)
                sqlite_Cmd.Parameters.AddWithValue("@datum", Datum)
                sqlite_Cmd.Parameters.AddWithValue("@lfdNr", ATdv(zaehl)("lfdNr").ToString)
                sqlite_Cmd.Parameters.AddWithValue("@sNUM", ATdv(zaehl)("sNUM").ToString)
                sqlite_Cmd.Parameters.AddWithValue("@sTXT", ATdv(zaehl)("sTXT").ToString)
                sqlite_Cmd.Parameters.AddWithValue("@text", ATdv(zaehl)("text").ToString)
                sqlite_Cmd.Parameters.AddWithValue("@text2", Text2)
                sqlite_Cmd.Parameters.AddWithValue("@tax", steuersatz)
                sqlite_Cmd.Parameters.AddWithValue("@in", Geldin)
                sqlite_Cmd.Parameters.AddWithValue("@out", GeldOut)
                Try
                    sqlite_Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Error on write" & vbCr & ex.Message)
                End Try

                zaehl = zaehl + 1
                If zaehl = ProgressCount Then
                    Application.DoEvents()
                    ProgressCount = ProgressCount + 300
                End If
                Frm01Main.ProgressBar1.Value += 1
            Next
        End If

        SQLconn4.Close()
        Frm01Main.ProgressBar1.Visible = False

    End Sub

    Public Sub BesAccessInSQlite()
        'liest die Besitzerdaten ein

        Dim Backuppfad As String
        Dim gesamtKontoAnfang As Double
        Dim CheckDate As Integer
        Dim KeinGeld As Integer
        Dim Kind As String
        Dim idLang As String


        ' Precondition: conn1 already carries the Access connection string from Accessdbeinlesen.
        Cmd.CommandText = "SELECT * FROM Besitzer"
        Cmd.Connection = conn1
        conn1.Open()
        dr = Cmd.ExecuteReader

        ' Only the first Besitzer row of the Access file is read and copied.
        dr.Read()
        sqlite_Cmd = SQLconn4.CreateCommand

        ' Older Access files have fewer columns, so each field from the tenth on is read only when
        ' FieldCount shows it exists, and gets a default otherwise.
        If dr.FieldCount < 10 Then
            Kind = "Cash-Book"
        Else
            Kind = dr.Item("Kind")
        End If
        If dr.FieldCount < 11 Then
            gesamtKontoAnfang = 0
        Else
            gesamtKontoAnfang = IIf(IsDBNull(dr.Item("register")), 0, dr.Item("register"))
        End If

        If dr.FieldCount < 12 Then
            idLang = "en"
        Else
            ' The known language names map to short codes; any other name, like an absent column,
            ' gives "en".
            If dr.Item("idLang") = "German" Then
                idLang = "de"
            ElseIf dr.Item("idLang") = "Ital" Then
                idLang = "it"
            ElseIf dr.Item("idLang") = "Thai" Then
                idLang = "th"
            ElseIf dr.Item("idLang") = "Serb" Then
                idLang = "sr"
            Else
                idLang = "en"
            End If
        End If

        If dr.FieldCount < 13 Then
            CheckDate = 0
        Else
            CheckDate = dr.Item("checkDate")
        End If
        If dr.FieldCount < 14 Then
            KeinGeld = 0
        Else
            KeinGeld = dr.Item("keinGeld")
        End If
        If dr.FieldCount < 15 Then
            Backuppfad = "C:\"
        Else
            Backuppfad = dr.Item("Backup")
        End If
        sqlite_Cmd.CommandText = "Insert Into Besitzer (id,Name1,Name2,street,plz,ort,email,Waehrung,MWStBez,PWS,Kind,register,idlang,checkDate,keinGeld,Backuppfad)" & _
            "values(1, @name1, @name2, @street, @plz, @ort, @email, @waehrung,'',@pws,@kind,@register,@idlang,@checkDate,@keinGeld,@backup)"
        sqlite_Cmd.Parameters.AddWithValue("@name1", dr.Item("name1").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@name2", dr.Item("name2").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@street", dr.Item("street").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@plz", dr.Item("plz").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@ort", dr.Item("ort").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@email", dr.Item("email").ToString)
        ' The SQLite Waehrung column is filled from the Access Regnumber column.
        sqlite_Cmd.Parameters.AddWithValue("@waehrung", dr.Item("Regnumber").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@pws", dr.Item("Pws").ToString)
        sqlite_Cmd.Parameters.AddWithValue("@kind", Kind)
        sqlite_Cmd.Parameters.AddWithValue("@register", CStr(gesamtKontoAnfang))
        sqlite_Cmd.Parameters.AddWithValue("@idlang", idLang)
        sqlite_Cmd.Parameters.AddWithValue("@checkDate", CStr(CheckDate))
        sqlite_Cmd.Parameters.AddWithValue("@keinGeld", CStr(KeinGeld))
        sqlite_Cmd.Parameters.AddWithValue("@backup", Backuppfad)
        pwsImport = IIf(IsDBNull(dr.Item("Pws")), "", CStr(dr.Item("Pws")))
        SQLconn4.SetPassword(DbPw)
        SQLconn4.Open()
        Try
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error on write" & vbCr & ex.Message)
        End Try

        'pruefsumme aktualisieren
        Dim sumname, sumstreet, sumplz As Integer
        ' A register of 0 clears AkUsBook; otherwise AkUsBook becomes True only when the checksum
        ' below equals the register value.
        If gesamtKontoAnfang = 0 Then
            AkUsBook = False
        Else
            KBR = dr.Item("register")
            Dim fertR As Double = Val(KBR)
            Dim ksumme, fertK As Double
            Dim Sumname1 As String = dr.Item("name1") & dr.Item("name2")
            For durchg1 As Integer = 1 To Len(Sumname1)
                sumname = sumname + Asc(Mid(Sumname1, durchg1, 1))
            Next
            For durchg1 As Integer = 1 To Len(dr.Item("street"))
                sumstreet = sumstreet + Asc(Mid(dr.Item("street"), durchg1, 1))
            Next
            For durchg1 As Integer = 1 To Len(dr.Item("plz"))
                sumplz = sumplz + Asc(Mid(dr.Item("plz"), durchg1, 1))
            Next

            ' The three character-code sums are joined as text and read back as a number, e.g.
            ' name "AB" gives 131, street "C" gives 67, plz "1" gives 49, so ksumme is 1316749.
            ksumme = sumname & sumstreet & sumplz
            fertK = ksumme
            If ksumme = fertR Then
                AkUsBook = True
            End If
        End If

        SQLconn4.Close()
        ' Both connections are closed here because this sub is the last one to use the Access
        ' file.
        conn1.Close() 'Access
    End Sub
    Public Sub FillNewDBstart()
        'neues Buch wird angelegt
        Dim Name1 As String = Frm01Main.TbName1.Text
        Dim Name2 As String = Frm01Main.TbName2.Text
        Dim Email As String = Frm01Main.TbMail.Text
        Dim Street As String = Frm01Main.TbStreet.Text
        Dim KBplz As String = Frm01Main.TbPLZ.Text
        Dim Ort As String = Frm01Main.TbORT.Text
        Dim Kind As String = Frm01Main.TbTitel.Text

        ' A fresh command from SQLconn4 starts with no parameters, so no Clear is needed before
        ' the AddWithValue calls.
        sqlite_Cmd = SQLconn4.CreateCommand
        ' The register is stored as an empty string; the other owner settings fall back to the
        ' table defaults.
        sqlite_Cmd.CommandText = "Insert Into Besitzer (id,Name1,Name2,street,plz,ort,email,Waehrung,MWStBez,PWS,Kind,register,idlang)values(1, @name1, @name2, @street, @plz, @ort, @email, @waehrung,'','',@kind,'',@idlang)"
        sqlite_Cmd.Parameters.AddWithValue("@name1", Name1)
        sqlite_Cmd.Parameters.AddWithValue("@name2", Name2)
        sqlite_Cmd.Parameters.AddWithValue("@street", Street)
        sqlite_Cmd.Parameters.AddWithValue("@plz", KBplz)
        sqlite_Cmd.Parameters.AddWithValue("@ort", Ort)
        sqlite_Cmd.Parameters.AddWithValue("@email", Email)
        sqlite_Cmd.Parameters.AddWithValue("@waehrung", "" & Curr)
        sqlite_Cmd.Parameters.AddWithValue("@kind", Kind)
        sqlite_Cmd.Parameters.AddWithValue("@idlang", "" & idLang)
        SQLconn4.SetPassword(DbPw)
        SQLconn4.Open()
        Try
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error on write" & vbCr & ex.Message)
        End Try
        SQLconn4.Close()
        neuesBuch = 0 ' nur beim start abfragen
    End Sub
    Public Sub FillNewDB()
        'neues Buch mit Daten gefüllt

        Dim Name1 As String = IIf(IsNothing(wrName1), ModFunctions.Name1, wrName1)
        Dim Name2 As String = IIf(IsNothing(wrName2), ModFunctions.Name2, wrName2)
        Dim Email As String = IIf(IsNothing(wrEmail), ModFunctions.Email, wrEmail)
        Dim Street As String = IIf(IsNothing(wrStreet), ModFunctions.Street, wrStreet)
        Dim KBplz As String = IIf(IsNothing(wrPLZ), ModFunctions.KBplz, wrPLZ)
        Dim Ort As String = IIf(IsNothing(wrOrt), ModFunctions.Ort, wrOrt)
        Dim Kind, KBreg, KBK As String

        ' wrpw7 takes precedence over wrpw6; when neither is positive the register becomes "0".
        If wrpw7 > 0 Then
            KBreg = CStr(wrpw7)
        ElseIf wrpw6 > 0 Then
            KBreg = CStr(wrpw6)
        Else
            KBreg = "0"
        End If

        KBK = KBreg
        Kind = NeuerDateiname

        sqlite_Cmd = SQLconn4.CreateCommand
        sqlite_Cmd.CommandText = "Insert Into Besitzer (id,Name1,Name2,street,plz,ort,email,Waehrung,MWStBez,PWS,Kind,register,idlang)values(1, @name1, @name2, @street, @plz, @ort, @email, @waehrung,'','',@kind,@register,@idlang)"
        sqlite_Cmd.Parameters.AddWithValue("@name1", "" & Name1)
        sqlite_Cmd.Parameters.AddWithValue("@name2", "" & Name2)
        sqlite_Cmd.Parameters.AddWithValue("@street", "" & Street)
        sqlite_Cmd.Parameters.AddWithValue("@plz", "" & KBplz)
        sqlite_Cmd.Parameters.AddWithValue("@ort", "" & Ort)
        sqlite_Cmd.Parameters.AddWithValue("@email", "" & Email)
        sqlite_Cmd.Parameters.AddWithValue("@waehrung", "" & Curr)
        sqlite_Cmd.Parameters.AddWithValue("@kind", "" & Kind)
        sqlite_Cmd.Parameters.AddWithValue("@register", KBK)
        sqlite_Cmd.Parameters.AddWithValue("@idlang", "" & idLang)
        SQLconn4.SetPassword(DbPw)
        SQLconn4.Open()
        Try
            sqlite_Cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' Unlike the other inserts, this message leaves out the exception text.
            MsgBox("Error on write")
        End Try
        SQLconn4.Close()
        neuesBuch = 0 ' nur beim start abfragen
    End Sub
End Module
