''' <summary>
''' Sets culture-dependent values and the language table, then loads the owner record of the cash
''' book into shared variables. Main1 runs first and points the second connection at the language
''' file; MainDB points the first connection at the chosen book. Besitzer then reads the settings,
''' reloads the language, and unpacks column and window strings. Each call opens and closes its
''' connection itself.
''' </summary>
Module ModOpenDB
    Private workWidth As Integer, workHeight As Integer
    Public Sub Main1()
        Dim Deci As Double
        ' Zero formatted as "0.00" gives "0,00" under German settings, so character 2 is the
        ' culture's decimal separator.
        DeziTrenn = Mid(Format(Deci, "0.00"), 2, 1)    'Dezimaltrennzeichen
        ' A language set before this call is kept; otherwise "de" is taken from "de-DE".
        If strLang = "" Then
            strLang = Left(System.Globalization.CultureInfo.CurrentCulture.Name, 2)
        End If
        strFlag = Right(System.Globalization.CultureInfo.CurrentCulture.Name, 2)
        Curr = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol
        aVers = "7.5.2"
        aktVersion = "Version: " & aVers
        SQLconn2.ConnectionString = "Data Source=" & OrtEigDat & "Common\FGSlang.dll"
        ' Codes outside this list fall back to English.
        If strLang = "de" Or strLang = "en" Or strLang = "th" Or strLang = "it" Or strLang = "fr" Or
            strLang = "es" Or strLang = "pt" Or strLang = "tr" Or strLang = "no" Or strLang = "sv" Or
            strLang = "sr" Or strLang = "ru" Then
            strLang = strLang
        Else
            strLang = "en"
        End If
        idLang = strLang
        FillLangu()
    End Sub
    Public Sub MainDB()
        SQLconn1.ConnectionString = "Data Source=" & Mydatabase1
    End Sub
    Public Sub FillLangu()      'Sprachauswahl fuellen
        ' A second column holds the previously loaded language, so rows and that column are
        ' dropped before reloading.
        If LT.Columns.Count > 1 Then
            LT.Clear()
            LT.Columns.RemoveAt(1)
        End If
        SQLconn2.SetPassword(DbPw)
        SQLconn2.Open()
        ' The language code names the column; brackets quote it and any "]" is doubled.
        LA = New SQLite.SQLiteDataAdapter("Select id, [" & Replace(Mid(idLang, 1, 2), "]", "]]") & "] from Sprache", SQLconn2)
        Dim knoten(1) As DataColumn
        knoten(0) = LT.Columns("id")
        LT.PrimaryKey = knoten
        If LT.Columns.Count = 0 Then
            LT.Columns.Add("id", GetType(String))
            LT.Columns.Add(idLang, GetType(String))
        End If
        LA.Fill(DataLangu, "Lang")
        SQLconn2.Close()
    End Sub
    Public Sub Hilfedatei()     'Hilfedatei suchen
        If idLang = "de" Then
            MyHelpFile = "Help\KBhilfeG.chm"
        Else
            MyHelpFile = "Help\KBhilfeE.chm"
        End If
    End Sub
    Public Sub Besitzer()
        sqlite_Cmd = SQLconn1.CreateCommand()
        sqlite_Cmd.CommandText = "SELECT * FROM besitzer"
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlR = sqlite_Cmd.ExecuteReader
        sqlR.Read()
        Curr = sqlR("Waehrung")
        MWStBez = sqlR("MWStBez")
        Name1 = sqlR("Name1")
        Name2 = sqlR("Name2")
        Street = sqlR("street")
        PLZ = sqlR("plz")
        Ort = sqlR("ort")
        Email = IIf(IsDBNull(sqlR("email")), "", sqlR("email"))
        pws = IIf(IsDBNull(sqlR("PWS")), "", sqlR("PWS"))
        KBR = IIf(IsDBNull(sqlR("register")), "", sqlR("register"))     '2nd db
        Booktitel = sqlR("Kind")
        ' The stored language overrides the one from Main1, so the language table and help file
        ' follow it.
        idLang = sqlR("idlang")
        FillLangu()
        Hilfedatei()
        ' An empty tax label takes the current language's caption for key F5.
        MWStBez = IIf(sqlR("MWStBez") = "", GetCaption(idLang, "F5"), sqlR("MWStBez"))
        MoneyCheck = sqlR("keinGeld")
        DateCheck = sqlR("checkDate")
        BackupPlatz = sqlR("Backuppfad")
        SpaltenM = sqlR("SpaltenMain")
        FensterGr = sqlR("Fenstergr")
        Fensterfarbe = IIf(IsDBNull(sqlR("Bes1")), "-3486792", sqlR("Bes1"))
        Fest = IIf(IsDBNull(sqlR("Bes2")), 0, sqlR("Bes2"))
        sqlR.Close()
        SQLconn1.Close()
        ' Column settings come in 3-character pieces from character 3 on: 3-5, 6-8, up to 24-26,
        ' then the last three.
        SpaM1 = Mid(SpaltenM, 3, 3)
        SpaM2 = Mid(SpaltenM, 6, 3)
        SpaM3 = Mid(SpaltenM, 9, 3)
        SpaM4 = Mid(SpaltenM, 12, 3)
        SpaM5 = Mid(SpaltenM, 15, 3)
        SpaM6 = Mid(SpaltenM, 18, 3)
        SpaM7 = Mid(SpaltenM, 21, 3)
        SpaM8 = Mid(SpaltenM, 24, 3)
        SpaM9 = Right(SpaltenM, 3)
        Dim getResolution As Rectangle = Screen.PrimaryScreen.WorkingArea
        workWidth = getResolution.Width
        workHeight = getResolution.Height
        ' A 14-character size holds the height in characters 2-7 and the width in the last six; a
        ' wrong length or a size beyond the working area resets FensterGr to 2.
        If Len(FensterGr) = 14 Then
            FensterH = Mid(FensterGr, 2, 6)
            FensterW = Right(FensterGr, 6)
            If FensterH > workHeight Or FensterW > workWidth Then
                FensterGr = 2
            End If
        Else
            FensterGr = 2
        End If
        FillLangu()
    End Sub
End Module
