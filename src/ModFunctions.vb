' Holds the program's shared state and a few helpers. The state covers SQLite and OLE DB
' connections, commands, data tables, owner and registration values, and folder paths. CheckFCP
' scans the book folder and opens each ".Cdb" file with the shared password. It loads each file's
' owner row into the KB… globals, adds the file's balance, and calls CheckAKus to set rgNum for
' that book's row in DT. CaptionX and GetCaption translate control texts from the language table
' LT. The remaining routines compact a database, center a form, and create or remove the Lan.Txt
' marker file.
Imports Microsoft.Win32
Imports System.IO
Imports System.Data.SQLite
Module ModFunctions

#Region "Variablen Deklarationen"
    'Datenbank Handeling => Reader/direct insert/update
    Public Xchange, RegOK, AkUsBook, TD, AkUsTot, msgWandern As Boolean
    Public Mydatabase1, Mydatabase3, Mydatabase4, AktualDB As String
    Public MyHelpFile As String
    Public Name1, Name2, Street, PLZ, Ort, NameUser, pws, numReg, Email, DamoDate, pwsImport As String
    Public wrName1, wrName2, wrStreet, wrPLZ, wrOrt, wrNameUser, wrEmail As String
    Public aVers As String
    Public aktVersion, newVersion As String
    Public Curr As String
    Public MWStBez As String
    Public DeziTrenn As String
    'Publiceobjekt-deklarationen
    Public SQLconn1 As New SQLiteConnection
    Public SQLconn2 As New SQLiteConnection
    Public SQLconn3 As New SQLiteConnection
    Public SQLconn4 As New SQLiteConnection
    Public SQLconn5 As New SQLiteConnection

    ' Command object
    Public sqlite_Cmd As New SQLiteCommand()
    ''' <summary>
    ''' Compact and CheckFCP both replace the shared sqlite_Cmd through CreateCommand, so a command
    ''' prepared elsewhere does not survive a call to either.
    ''' </summary>
    Public sqlite_string As String

    ' DataReader
    Public sqlR As SQLiteDataReader

    'DataSet and Table and Adapter
    Public sqDS As New DataSet
    Public sqDA As SQLiteDataAdapter
    Public sqDT As DataTable
    Public sqRow As DataRow

    'lockDS, lockDA, lockDT, lockRow
    Public lockDS As New DataSet
    Public lockDA As SQLiteDataAdapter
    Public lockDT As DataTable
    Public lockRow As DataRow

    'lockDS, sqYearDA, sqYearDT
    Public sqYearDS As New DataSet
    Public sqYearDA As SQLiteDataAdapter
    Public sqYearDT As DataTable

    'Accdb
    Public conn1 As New OleDb.OleDbConnection
    Public dr As OleDb.OleDbDataReader
    Public DS As DataSet
    Public DA As OleDb.OleDbDataAdapter
    Public DT As DataTable
    Public Drow As DataRow
    Public Cmd As New OleDb.OleDbCommand
    Public AccA As OleDb.OleDbDataAdapter
    Public AccessDB2 As New DataSet
    Public AccT As DataTable = AccessDB2.Tables.Add("AccDB2")
    Public SQL, ShowFiled As String

    'für LANG
    Public DataLangu As New DataSet("AktuelleSprache")
    ''' <summary>
    ''' GetCaption reads LT by its "id" column, with one column for each language code.
    ''' </summary>
    Public LT As DataTable = DataLangu.Tables.Add("Lang")
    Public LA As SQLiteDataAdapter
    Public LR As DataRow

    'Report Dataset (eigen)
    Public DSReport As New DataSet("Report")
    Public ReportT As DataTable = DSReport.Tables.Add("Report")
    Public ReportT2 As DataTable = DSReport.Tables.Add("Report2")
    Public ReportT06 As DataTable = DSReport.Tables.Add("Report06")
    Public ReportA As SQLiteDataAdapter
    Public ReportE As SQLiteDataAdapter
    Public ReportE06 As DataTable = DSReport.Tables.Add("ReportsE06")
    Public ReportA06 As SQLiteDataAdapter
    Public ReportR As DataRow
    Public ReportR2 As DataRow

    'Variablen (vorhandene Settings zuweisen)
    Public SpaM1, SpaM2, SpaM3, SpaM4, SpaM5, SpaM6, SpaM7, SpaM8, Pin, SpaM9 As Integer
    ''' <summary>
    ''' When neuesBuch is 1, CheckAKus takes wrpw6 if Puk is 4 and wrpw7 if Puk is 5. CheckFCP
    ''' writes one of them back into a book that has no register value.
    ''' </summary>
    Public wrpw6, wrpw7, Pan, NewReg, Puk As Double
    Public SpaltenM As String
    Public LastPfad As String
    Public KBname1, KBname2, KbStr, KBplz, KbOrt, KBR, KBmail, KBname As String
    Public neuesBuch As Integer
    Public Suchfilter As String
    Public MoneyCheck, DateCheck As Integer
    'Datum und weitere Einstellungen
    Public KeinGeld As Boolean
    Public ZuSpaet As Boolean
    Public PWok As Boolean
    ''' <summary>
    ''' CheckFCP creates OrtEigDat and OrtEigBooks if they are missing. OrtEigBooks is the folder it
    ''' scans for ".Cdb" books.
    ''' </summary>
    Public OrtEigDat As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\FGSsoftware\"
    Public OrtEigRes As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\WinRes"
    Public OrtEigBooks As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\FGSsoftware\CashBooks"
    Public FensterW, FensterH As Integer
    Public AnzBook As Integer

    'Datum
    Public DateStart, DateEnd, Lockdate As Date

    'Fenstergroesse und Platz KBook
    Public FensterGr, BackupPlatz As String

    'FullPfad
    Public FullPfad As String

    'für Longfenster, wenn Sprache Closemode
    Public LanClose As String

    'checkFreiPlatz
    Public ph As String

    ''' <summary>
    ''' SetPassword applies this value before each SQLite connection in this module opens.
    ''' </summary>
    Public DbPw As String = "<db-password>"

    'Import-export
    Public SQLdbName, SearchTitel As String
    Public SearchPfad, NeuerDateiname As String
    ''' <summary>
    ''' rgNum is 2 when the registration matched or Puk is 5 or more, otherwise 0. Each book row
    ''' stores it in its "frei" column.
    ''' </summary>
    Public rgNum, Fest As Integer

    'Print
    Public PrintWas As String
    Public PrintSQL As String
    Public numVer7 As Integer

    'Report Date-Start and End
    Public RepStart, RepEnd, BerStart, BerEnde As String

    ' BSNAV
    Public Fensterfarbe As String

    'Einlesen (Edit)
    'Beim Speicherungsvorgang
    Public A_Bestand As Double
    Public E_Bestand As Double

    'für Storedatum(en)
    Public DatEnde As Date
    Public DatEndBericht As Date

    'für MsgChangeConcept
    Public msg1, msg2, msg3 As String
    Public idLang, strLang, strFlag As String
    Public KBTitel, Booktitel As String
    Public msgButRight As String
    Public msgButLeft As String
    Public MsgButMid As String
    Public MsgOK As Boolean
    Public MsgButMidOK As Boolean
    Public GeloeschteDB As Boolean

    'CS ist geändert / nicht geändert
    Public ChEx As Boolean

    'httpBefehl
    Public httpBef As String
#End Region
#Region "Funktionen/SuB"
    ''' <summary>
    ''' Only direct children of Frm are visited, not controls nested inside containers. Controls
    ''' whose Tag is empty, "x", "y" or "p" keep their text. Any other Tag is looked up as a caption
    ''' id in the current language idLang.
    ''' </summary>
    Sub CaptionX(ByVal Frm As Control)
        Dim i As Integer
        For i = 0 To Frm.Controls.Count - 1
            If Frm.Controls(i).Tag <> "" And Frm.Controls(i).Tag <> "x" And Frm.Controls(i).Tag <> "y" And Frm.Controls(i).Tag <> "" And Frm.Controls(i).Tag <> "p" Then
                Frm.Controls(i).Text = GetCaption(idLang, Frm.Controls(i).Tag)
            End If
        Next
    End Sub
    Public Function GetCaption(ByVal Xfield As String, ByVal idl As String) As String
        'abfangen falls bei idlang leider nur 1 alphanumerisches zeichen steht ("-")
        If Xfield = "" Or Len(Xfield) > 2 Then
            Xfield = "en"
        End If
        Dim columns0(1) As DataColumn
        columns0(0) = LT.Columns("id")
        ' The primary key is set again on every call so that Rows.Find can search by "id".
        LT.PrimaryKey = columns0
        ' Find returns Nothing when no row has this id, so the next line needs idl to exist in LT.
        LR = LT.Rows.Find(idl)
        Return LR(Xfield).ToString
    End Function

    ''' <summary>
    ''' Runs VACUUM on whatever database SQLconn1.ConnectionString names. The connection must be
    ''' closed when this is called, because it is opened here.
    ''' </summary>
    Public Sub Compact()
        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_string = "VACUUM"
        sqlite_Cmd.CommandText = sqlite_string
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        Try
            sqlite_Cmd.ExecuteNonQuery()
        Finally
            SQLconn1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True if at least one book opened and had a non-null owner name. DT is rebuilt from
    ''' scratch on every call, and AnzBook counts the rows added.
    ''' </summary>
    Public Function CheckFCP() As Boolean

        Dim Zus As Boolean
        Dim neuWaehr As String = ""
        Dim strRst, neuBuchNam As String
        Dim bpwN, WaehrungsKuerzen As String
        Dim dif1, dif2 As Double
        Dim qrstGesamt As Double
        Dim RegDat As New Object

        'wenn CompanyUser_Data noch nicht erstellt wurde,eigene Dateien,Verzeichnis bilden
        If Not IO.Directory.Exists(OrtEigDat) Then
            ' Creation errors are swallowed. If OrtEigBooks still does not exist, the
            ' DirectoryInfo scan below throws.
            Try
                IO.Directory.CreateDirectory(OrtEigDat)
            Catch Ex As Exception
            End Try
        End If
        If Not IO.Directory.Exists(OrtEigBooks) Then
            Try
                IO.Directory.CreateDirectory(OrtEigBooks)
            Catch Ex As Exception
            End Try
        End If

        Zus = False
        AnzBook = 0
        DT = New DataTable("Books")
        Dim dcbook As DataColumnCollection = DT.Columns
        dcbook.Add("bID", Type.GetType("System.Int32"))
        dcbook.Add("bPfad", Type.GetType("System.String"))
        dcbook.Add("bTitel", Type.GetType("System.String"))
        dcbook.Add("bRest", Type.GetType("System.String"))
        dcbook.Add("frei", Type.GetType("System.Int32"))

        dcbook = Nothing

        FullPfad = OrtEigBooks & "\"
        ' Subdirectories are skipped. Only entries whose extension compares equal to ".Cdb" are
        ' read as books.
        For Each foundFile As IO.FileSystemInfo In New IO.DirectoryInfo(OrtEigBooks).GetFileSystemInfos()
            If TypeOf foundFile Is IO.DirectoryInfo Then
            ElseIf foundFile.Extension = ".Cdb" Then
                neuBuchNam = foundFile.Name
                AktualDB = foundFile.Name
                Mydatabase3 = (FullPfad & foundFile.Name)
                SQLconn3.ConnectionString = "Data Source=" & Mydatabase3
                sqlite_Cmd = SQLconn3.CreateCommand()
                sqlite_Cmd.CommandText = "SELECT * FROM besitzer"
                SQLconn3.SetPassword(DbPw)
                Try
                    SQLconn3.Open()
                    sqlR = sqlite_Cmd.ExecuteReader()
                    sqlR.Read()
                Catch ex As Exception
                    SQLconn3.Close()
                    ModFehler.DBfehler()
                    ' Mydatabase3 falls back to the last book that loaded, or to "" if none has
                    ' loaded yet.
                    Mydatabase3 = neuWaehr
                    Continue For
                End Try
                ' A book whose owner row has a null name1 is treated like one that failed to open.
                If IsDBNull(sqlR("name1")) Then
                    SQLconn3.Close()
                    ModFehler.DBfehler()
                    Mydatabase3 = neuWaehr
                    Continue For
                End If
                Zus = True
                neuWaehr = Mydatabase3
                KBname1 = sqlR("Name1")
                KBname2 = sqlR("Name2")
                KbStr = sqlR("street")
                KBplz = sqlR("plz")
                KbOrt = sqlR("ort")
                KBmail = sqlR("email")
                DateCheck = sqlR("checkDate")
                MoneyCheck = sqlR("keinGeld")
                KBR = IIf(IsDBNull(sqlR("register")), "", sqlR("register"))
                KBname = sqlR("Kind")
                WaehrungsKuerzen = sqlR("Waehrung")
                bpwN = IIf(IsDBNull(sqlR("Pws")), "", sqlR("Pws"))
                ' A language already chosen is kept, so only the first valid book can supply
                ' idlang.
                idLang = IIf(idLang <> "", idLang, sqlR("idlang"))
                sqlR.Close()
                'Falls Code nicht eingeben wurde, die Letzte Eingabe noch gespeichert

                If KBR = 0 And wrStreet <> "" Then
                    If wrpw7 > 0 Then
                        sqlite_Cmd.CommandText = "update besitzer set register=@register"
                        sqlite_Cmd.Parameters.AddWithValue("@register", CStr(wrpw7))
                    ElseIf wrpw6 > 0 Then
                        sqlite_Cmd.CommandText = "update besitzer set register=@register"
                        sqlite_Cmd.Parameters.AddWithValue("@register", CStr(wrpw6))
                    End If
                    Try
                        sqlite_Cmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try
                    ' The parameter is cleared so that the following SUM query does not carry
                    ' @register.
                    sqlite_Cmd.Parameters.Clear()
                End If

                ' Balance = total GeldIN minus total GeldOut, with null sums taken as 0. For
                ' example, 1500 in and 320.25 out gives 1179.75, formatted as 1,179.75 followed by
                ' the currency text.
                sqlite_Cmd.CommandText = "SELECT Sum(cb2.GeldIN) AS SumGin, Sum(cb2.GeldOut) AS SumGout FROM cb2"
                sqlR = sqlite_Cmd.ExecuteReader()
                sqlR.Read()
                dif1 = IIf(IsDBNull(sqlR("SumGin")), 0, sqlR("SumGin"))
                dif2 = IIf(IsDBNull(sqlR("SumGout")), 0, sqlR("SumGout"))
                qrstGesamt = dif1 - dif2
                sqlR.Close()
                SQLconn3.Close()
                AnzBook = AnzBook + 1
                ' A book with a password shows 0.00 in the list instead of its real balance.
                If bpwN = "" Then
                    strRst = Format(qrstGesamt, "#,##0.00 " & WaehrungsKuerzen)
                Else
                    strRst = Format(0, "#,##0.00" & WaehrungsKuerzen)
                End If
                ' With Puk below 5 the registration is checked per book. Otherwise every book is
                ' marked with 2.
                If Puk < 5 Then
                    CheckAKus()
                Else
                    rgNum = 2
                End If
                Drow = DT.NewRow()
                Drow("bID") = AnzBook
                Drow("bPfad") = neuBuchNam
                Drow("bTitel") = KBname
                Drow("bRest") = strRst
                Drow("frei") = rgNum
                DT.Rows.Add(Drow)
            End If
        Next
        Return Zus
    End Function

    ''' <summary>
    ''' Returns True and sets rgNum to 2 when the checksum built from the owner fields matches the
    ''' register value in one of four ways. Otherwise it returns False with rgNum set to 0. Puk
    ''' becomes 4 or 5 depending on which match succeeded.
    ''' </summary>
    Public Function CheckAKus()

        Dim a, b, c As Integer
        Dim tempread As Double
        Dim qrst As Double
        Dim qrstzus As Double
        Dim qBSP As String

        CheckAKus = False

        ' For a new book with Puk 4 or 5, the held value wrpw6 or wrpw7 is used and KBR is
        ' ignored.
        If neuesBuch = 1 Then
            If Puk = 4 Then
                tempread = wrpw6
                GoTo sonst
            ElseIf Puk = 5 Then
                tempread = wrpw7
                GoTo sonst
            End If
        End If
        If KBR = "" Then
            tempread = 0
        Else
            ' Val reads leading digits only, so a non-numeric KBR yields 0 and fails the check.
            tempread = Val(KBR)
        End If
sonst:
        'überprüfen ob Updates vorhanden sind
        wrStreet = KbStr
        ModWinRes.AdVers()

        If tempread = 0 Then
            rgNum = "0"
        Else


            ' Each of a, b and c is the sum of character codes of its string. For example, "AB"
            ' adds up to 65 + 66 = 131.
            qBSP = KBname1 + KBname2 + KBplz
            For i As Integer = 1 To Len(qBSP)
                a += CInt(Asc(Microsoft.VisualBasic.Mid(qBSP, i, 1)))
            Next

            qBSP = KbStr + KBplz
            For i As Integer = 1 To Len(qBSP)
                b += CInt(Asc(Microsoft.VisualBasic.Mid(qBSP, i, 1)))
            Next

            qBSP = KBplz + KbOrt
            For i As Integer = 1 To Len(qBSP)
                c += CInt(Asc(Microsoft.VisualBasic.Mid(qBSP, i, 1)))
            Next

            ' The three sums are joined as decimal text, not added. For example, a = 612, b = 845
            ' and c = 530 give 612845530.
            qrst = CDbl(a & b & c)

            qrstzus = qrst

            If Puk < 5 Then
                ' Exact matches with the register value alone or with the register value plus Pan
                ' give Puk 4. Matches that also involve Pin give Puk 5. Only the second and fourth
                ' cases copy the book's owner fields into Name1…Email and NewReg.
                If qrstzus = (tempread + Pan) Then
                    rgNum = "2"
                    Puk = 4
                    Call ModWinRes.checkWinRes()
                    Return True
                ElseIf qrstzus = tempread Then
                    rgNum = "2"
                    Puk = 4
                    Name1 = KBname1
                    Name2 = KBname2
                    Street = KbStr
                    PLZ = KBplz
                    Ort = KbOrt
                    Email = KBmail
                    NewReg = tempread
                    Call ModWinRes.checkWinRes()
                    Return True
                ElseIf qrstzus = (tempread + Pan + Pin) Then
                    rgNum = "2"
                    Puk = 5
                    Call ModWinRes.checkWinRes()
                    Return True
                ElseIf (qrstzus - Pan + Pin) = tempread Then
                    rgNum = "2"
                    Puk = 5
                    Name1 = KBname1
                    Name2 = KBname2
                    Street = KbStr
                    PLZ = KBplz
                    Ort = KbOrt
                    Email = KBmail
                    NewReg = tempread
                    Call ModWinRes.checkWinRes()
                    Return True
                End If
            End If
            ' Reached when no comparison matched or Puk was already 5 or above.
            rgNum = "0"
        End If
    End Function

    ''' <summary>
    ''' Always returns True. If the form is at least as tall or as wide as the primary screen, it is
    ''' maximized instead of centered.
    ''' </summary>
    Public Function CenterForm(ByVal Frm As System.Windows.Forms.Form)
        'wenn Bildsschirm (Tablet) kleiner ist als Fenster
        With Frm

            If Screen.PrimaryScreen.Bounds.Height <= Frm.Height Or Screen.PrimaryScreen.Bounds.Width <= Frm.Width Then
                .WindowState = FormWindowState.Maximized
                Return True
            End If

            ' Full screen bounds are used, not the working area. For example, a 1920×1080 screen
            ' with an 800×600 form gives Top 240 and Left 560.
            .Top = (Screen.PrimaryScreen.Bounds.Height - Frm.Height) / 2
            .Left = (Screen.PrimaryScreen.Bounds.Width - Frm.Width) / 2

            Return True
        End With
    End Function

    ''' <summary>
    ''' The attribute keeps the JIT from inlining or optimizing this method and DeleteTXT.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or
     System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub CreateTXT()
        Dim lanCnt As Integer = 0

        LanClose = OrtEigBooks & "\Lan.Txt"
        ' Waits while another Lan.Txt exists. After 50000 loop passes the file is deleted, which
        ' normally ends the wait.
        Do While File.Exists(LanClose) = True
            lanCnt += 1
            If lanCnt = 50000 Then
                Kill(LanClose)
            End If
        Loop
        ' FileMode.Create replaces any file present, and SetLength fixes the marker at 10 bytes.
        Dim Filestream1 As New FileStream(LanClose, FileMode.Create)
        Filestream1.SetLength(10)
        Filestream1.Close()
    End Sub

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or
     System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub DeleteTXT()
        ' Removes the marker created by CreateTXT. It does nothing if LanClose does not point to
        ' an existing file.
        If File.Exists(LanClose) = True Then
            Kill(LanClose)
        End If
    End Sub
#End Region

End Module
