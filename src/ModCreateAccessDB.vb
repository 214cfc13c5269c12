' Creates a new Jet/Access database file at a given path with one table, MyData, and then copies
' the rows of the SQLite table cb2 into it along with a running balance. CreatedNewDB builds the
' file through ADOX over an ADODB connection, stores the path in Mydatabase6 and closes its
' connection before calling FillAccessDB. FillAccessDB reads cb2 through SQLconn1 into sqDS, then
' opens conn6 on that same path and inserts one row per record. Mydatabase6 must therefore be set
' before FillAccessDB runs. Both routines report errors by message box instead of raising them.
#Disable Warning BC42105 ' Die Funktion setzt nicht auf allen Codepfaden einen Wert zurück.
Imports System.Data.OleDb
Imports System.Data.SQLite

Module ModCreateAccessDB
    ''' <summary>
    ''' Shared by Create and Open so that both address the same file.
    ''' </summary>
    Dim strCat As String
    Dim DB_Conn As ADODB.Connection
    Public conn6 As New OleDbConnection
    ''' <summary>
    ''' Written by CreatedNewDB and read by FillAccessDB to build conn6's connection string.
    ''' </summary>
    Public Mydatabase6 As String

    Public Function CreatedNewDB(ByVal sDestDBPath As String) As Boolean
        CreatedNewDB = False
        On Error GoTo ErrHandler

        Dim AccessDB As New ADOX.Catalog, TmpADOXTbl As ADOX.Table

        strCat = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & sDestDBPath & ";"
        Mydatabase6 = sDestDBPath
        AccessDB.Create(strCat)

        AccessDB = Nothing

        DB_Conn = New ADODB.Connection
        DB_Conn.Open(strCat)

        ' The catalog is rebuilt on an open connection so the table is appended to the file just
        ' created.
        AccessDB = New ADOX.Catalog
        AccessDB.ActiveConnection = DB_Conn

        TmpADOXTbl = New ADOX.Table

        With TmpADOXTbl
            ' Column order matters: FillAccessDB inserts with a positional VALUES list of eleven
            ' items, one per column appended here.
            .Name = "MyData"
            .ParentCatalog = AccessDB

            'id
            .Columns.Append("id", ADOX.DataTypeEnum.adInteger, 0)
            .Columns("id").Properties("Nullable").Value = True
            'sDatum
            .Columns.Append(GetCaption(idLang, "l119"), ADOX.DataTypeEnum.adDate, 0)
            'sNUM
            .Columns.Append("#", ADOX.DataTypeEnum.adVarWChar, 20)
            .Columns("#").Properties("Nullable").Value = True
            'sTXT
            .Columns.Append(GetCaption(idLang, "41"), ADOX.DataTypeEnum.adVarWChar, 100)
            ' Caption-named columns are looked up again by the same GetCaption call, so each call
            ' must return the same text as the one used for Append.
            .Columns(GetCaption(idLang, "41")).Properties("Nullable").Value = True
            'sCat
            .Columns.Append(GetCaption(idLang, "54"), ADOX.DataTypeEnum.adVarWChar, 100)
            .Columns(GetCaption(idLang, "54")).Properties("Nullable").Value = True
            'sTax
            .Columns.Append("%", ADOX.DataTypeEnum.adDouble, 0)
            .Columns("%").Properties("Nullable").Value = True
            'sTaxPrice
            .Columns.Append(GetCaption(idLang, "F5"), ADOX.DataTypeEnum.adDouble, 0)
            .Columns(GetCaption(idLang, "F5")).Properties("Nullable").Value = True
            'sGeldIn
            .Columns.Append(GetCaption(idLang, "Lagin"), ADOX.DataTypeEnum.adDouble, 0)
            .Columns(GetCaption(idLang, "Lagin")).Properties("Nullable").Value = True
            'sGeldOut
            .Columns.Append(GetCaption(idLang, "44"), ADOX.DataTypeEnum.adDouble, 0)
            .Columns(GetCaption(idLang, "44")).Properties("Nullable").Value = True
            'Saldo
            .Columns.Append(GetCaption(idLang, "45"), ADOX.DataTypeEnum.adDouble, 0)
            .Columns(GetCaption(idLang, "45")).Properties("Nullable").Value = True
            'cdb1 Dailyblock
            .Columns.Append(GetCaption(idLang, "DBlock"), ADOX.DataTypeEnum.adVarWChar, 100)
            .Columns(GetCaption(idLang, "DBlock")).Properties("Nullable").Value = True

        End With

        AccessDB.Tables.Append(TmpADOXTbl)

        DB_Conn.Close()

        ' release memory
        TmpADOXTbl = Nothing
        AccessDB = Nothing
        DB_Conn = Nothing

        ' The connection is closed before this call, and FillAccessDB reopens the file through
        ' conn6. FillAccessDB handles its own errors, so True is returned even if the copy fails.
        FillAccessDB()
        CreatedNewDB = True
        Exit Function
ErrHandler:
        If Err.Number <> 0 Then
            MsgBox("Error Creating Database." & Chr(13) & CStr(Err.Number) & Chr(13) & Err.Description)
            TmpADOXTbl = Nothing
            AccessDB = Nothing
            ' A connection still open would keep the file locked.
            If DB_Conn IsNot Nothing AndAlso DB_Conn.State = 1 Then DB_Conn.Close()
            DB_Conn = Nothing
        Else
            Exit Function
        End If
        ' Reached only after an error, returning the False set at entry.
        Return CreatedNewDB
    End Function
    Public Sub FillAccessDB()
        Dim TaxPrice As Double
        Dim idIn As Integer
        Dim sDatum As String
        Dim sNUM As String
        Dim sTXT As String
        Dim sCat As String
        Dim dblTax As Double
        Dim sTax As String
        Dim sId As String
        Dim sTaxPrice As String
        Dim sGeldIn As String
        Dim sGeldOut As String
        Dim dSaldo As Double = 0.0
        Dim Endsaldo As String
        Dim cdb1 As String

        On Error GoTo ErrHandler

        idIn = 0
        ' Fill adds rows to an existing Txt table, so rows left from an earlier run are cleared
        ' first when sqDT refers to it.
        sqDT.Rows.Clear()

        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ' This ordering sets both the id numbering and the sequence in which the running balance
        ' builds up.
        sqDA = New SQLiteDataAdapter("select * from cb2 order by DatumB,sNUM,sTXT", SQLconn1)

        sqDA.Fill(sqDS, "Txt")
        SQLconn1.Close()

        conn6.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Mydatabase6 & ";"
        Cmd.Connection = conn6
        conn6.Open()


        sqDT = sqDS.Tables("Txt")

        Frm01Main.ProgressBar1.Minimum = 1
        ' idIn runs from 1 to the row count, so Minimum 1 and Maximum count+1 keep every Value in
        ' range.
        Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count + 1
        Frm01Main.ProgressBar1.Visible = True

        For i = 0 To sqDT.Rows.Count - 1
            sqRow = sqDT.Rows.Item(i)
            idIn = idIn + 1
            Frm01Main.ProgressBar1.Value = idIn
            ' id is a fresh 1-based sequence number, not a key taken from cb2.
            sId = idIn
            sDatum = StringToDate(CStr(sqRow.Item("DatumB")))
            sNUM = sqRow.Item("lfdNr")
            sTXT = sqRow.Item("Beschreibung")
            sCat = sqRow.Item("Categorie")
            dblTax = 0.0
            TaxPrice = 0.0
            dblTax = IIf(Not IsDBNull(sqRow.Item("tax")), sqRow.Item("tax"), 0)
            sTax = CStr(dblTax)
            ' Amounts include tax, so the tax share is gross/(100+rate)*rate. For example, GeldIN
            ' 119 at rate 19 gives 119/119*19 = 19.00. Outgoing tax is negative. A row with
            ' neither amount above zero leaves the balance and tax at 0.
            If sqRow.Item("GeldIN") > 0 Then
                ' Einnahme
                If dblTax > 0 Then TaxPrice = ((sqRow.Item("GeldIN") / (100 + sqRow.Item("tax"))) * sqRow.Item("tax"))
                dSaldo += sqRow.Item("GeldIN")
            Else
                If sqRow.Item("GeldOut") > 0 Then
                    ' Ausgabe 
                    If dblTax > 0 Then TaxPrice = -((sqRow.Item("GeldOut") / (100 + sqRow.Item("tax"))) * sqRow.Item("tax"))
                    dSaldo -= sqRow.Item("GeldOut")
                End If
            End If
            sTaxPrice = Format(TaxPrice, "#0.00")
            sGeldIn = Format(sqRow.Item("GeldIn"), "#0.00")
            sGeldOut = Format(sqRow.Item("GeldOut"), "#0.00")
            ' Holds the balance after this row, converted to text.
            Endsaldo = dSaldo
            ' A null cdb1 is stored as "0".
            cdb1 = IIf(Not IsDBNull(sqRow.Item("cdb1")), sqRow.Item("cdb1"), 0)
            ' Every value is inlined as a quoted literal in column order, and apostrophes in the
            ' text fields are doubled so they cannot end a literal early.
            Cmd.CommandText = "Insert Into MyData values (" & sId & ",'" & sDatum & "','" & Replace(sNUM, "'", "''") & "','" & Replace(sTXT, "'", "''") & "','" & Replace(sCat, "'", "''") & "','" & sTax & "','" & sTaxPrice & "','" &
                sGeldIn & "','" & sGeldOut & "','" & Endsaldo & "','" & Replace(cdb1, "'", "''") & "')"
            Cmd.ExecuteNonQuery()
        Next
        Frm01Main.ProgressBar1.Visible = False
        conn6.Close()
        conn6.Dispose()

        Exit Sub
ErrHandler:
        ' Hides the progress bar and closes conn6 so the file is not left open after a failed
        ' copy.
        If Err.Number <> 0 Then
            MsgBox("Error Creating Database." & Chr(13) & CStr(Err.Number) & Chr(13) & Err.Description)
            Frm01Main.ProgressBar1.Visible = False
            conn6.Close()
            conn6.Dispose()
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub


End Module
