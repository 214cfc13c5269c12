''' <summary>
''' Builds an income and outgoing report over the cb2 table for the date range in DTPstart and
''' DTPend, all shown in the one grid DGV1. SetDGV1 shows one row per value of the field chosen by
''' the two option buttons (FieldGroup). Clicking a row header runs SetDGV2, which lists the single
''' entries of that value, now labelled by the other field (FieldGroup2). Each fill first calls
''' GetSum1 or GetSum2 to set SumIN and SumOut, which the percentage and bar columns divide by, and
''' it sets Grid so ResizeCol picks that view's column widths. Changing either date runs
''' OptBeschreibung's Click handler, which clears SuchTxt and rebuilds the summary, and ButPrint
''' passes SuchTxt on to Frm06AuswH through PrintWas.
''' </summary>
Public Class Frm06Auswertung
    ''' <summary>
    ''' Totals of the whole current range (GetSum1) or of the chosen group only (GetSum2), used as
    ''' denominators for the percentage column.
    ''' </summary>
    Public SumOut As Double
    Public SumIN As Double
    ''' <summary>
    ''' Set to 1 by SetDGV1 and 2 by SetDGV2; ResizeCol does nothing for any other value.
    ''' </summary>
    Public Grid As Double 'Which Grid is open?
    ''' <summary>
    ''' Spliced as text into the SQL of both fills and GetSum2, so it may only hold a column name;
    ''' only "cb2.Beschreibung" or "cb2.Categorie" are assigned here.
    ''' </summary>
    Public FieldGroup As String 'Field to ' Group
    ''' <summary>
    ''' Always the other of the two columns, shown as the text column of the entry list in SetDGV2.
    ''' </summary>
    Public FieldGroup2 As String
    Public SuchTxt As String
    ''' <summary>
    ''' Strings from GetGlobalDate of the pickers, refreshed at the start of each SetDGV; BETWEEN
    ''' takes both ends inclusive.
    ''' </summary>
    Public Dstart As String
    Public Dend As String
    Private Sub Frm06Auswertung_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = GetCaption(idLang, "38")
        Me.BackColor = Color.FromArgb(Fensterfarbe)

        ' The pickers start from DateStart and DateEnd, and SetDGV1 at the end builds the first
        ' summary from them.
        DTPstart.Value = DateStart
        DTPend.Value = DateEnd


        LblVon.Text = GetCaption(idLang, "l136")
        LblBis.Text = GetCaption(idLang, "to")

        GBVonBis.Text = GetCaption(idLang, "F2")
        GBsort.Text = GetCaption(idLang, "F11")
        ButPrint.Text = GetCaption(idLang, "R4")
        ButClose.Text = GetCaption(idLang, "j002")

        OptBeschreibung.Text = GetCaption(idLang, "41")
        OptCategorie.Text = GetCaption(idLang, "54")
        OptBeschreibung.Checked = True
        ' Set directly as well, so the first SetDGV1 groups by cb2.Beschreibung.
        FieldGroup = "cb2.Beschreibung"
        'Sort - Feld
        LblText.Text = GetCaption(idLang, "F12")
        ' The icon sits 10 pixels right of LblText, whose width follows its caption, so it is
        ' moved again after every caption change.
        PictureBox1.Location = New Point(LblText.Location.X + LblText.Width + 10, LblText.Location.Y)
        PictureBox1.Visible = True
        Me.Height = FensterH
        Me.Width = FensterW
        SuchTxt = ""
        SetDGV1()

    End Sub

    ''' <summary>
    ''' Returns to the summary view; when the user clicks, CheckedChanged has already updated
    ''' FieldGroup before this runs.
    ''' </summary>
    Private Sub OptBeschreibung_Click(sender As Object, e As EventArgs) Handles OptBeschreibung.Click
        SuchTxt = ""
        LblText.Text = GetCaption(idLang, "F12")
        PictureBox1.Location = New Point(LblText.Location.X + LblText.Width + 10, LblText.Location.Y)
        PictureBox1.Visible = True
        SetDGV1()
    End Sub

    Private Sub OptCategorie_Click(sender As Object, e As EventArgs) Handles OptCategorie.Click
        SuchTxt = ""
        LblText.Text = GetCaption(idLang, "F12")
        PictureBox1.Location = New Point(LblText.Location.X + LblText.Width + 10, LblText.Location.Y)
        PictureBox1.Visible = True
        SetDGV1()
    End Sub

    ''' <summary>
    ''' One handler on OptBeschreibung covers both options, because checking OptCategorie unchecks
    ''' it, and it swaps FieldGroup and FieldGroup2 as a pair.
    ''' </summary>
    Private Sub OptBeschreibung_CheckedChanged(sender As Object, e As EventArgs) Handles OptBeschreibung.CheckedChanged
        If OptBeschreibung.Checked = True Then
            FieldGroup = "cb2.Beschreibung"
            FieldGroup2 = "cb2.Categorie"
        Else
            FieldGroup = "cb2.Categorie"
            FieldGroup2 = "cb2.Beschreibung"
        End If
    End Sub

    Private Sub DTPstart_ValueChanged(sender As Object, e As EventArgs) Handles DTPstart.ValueChanged
        ' Any date change goes back to the summary, dropping a chosen group.
        OptBeschreibung.PerformClick()
    End Sub

    Private Sub DTPend_ValueChanged(sender As Object, e As EventArgs) Handles DTPend.ValueChanged
        OptBeschreibung.PerformClick()
    End Sub

    ''' <summary>
    ''' Aggregates always return one row, so Read needs no check; SUM over no matching rows gives
    ''' NULL, which becomes 0. It uses the shared sqlite_Cmd and sqlR and needs Dstart and Dend set
    ''' beforehand.
    ''' </summary>
    Public Sub GetSum1()
        sqlite_Cmd = SQLconn1.CreateCommand
        sqlite_Cmd.CommandText = "select sum([GeldIN]) as sumin,sum(GeldOut) as sumout from cb2 where DatumB between  @dstart and @dend"
        sqlite_Cmd.Parameters.AddWithValue("@dstart", Dstart)
        sqlite_Cmd.Parameters.AddWithValue("@dend", Dend)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlR = sqlite_Cmd.ExecuteReader()

        sqlR.Read()
        SumIN = IIf(IsDBNull(sqlR.Item("sumin")), 0, sqlR.Item("sumin"))
        SumOut = IIf(IsDBNull(sqlR.Item("sumout")), 0, sqlR.Item("sumout"))

        sqlR.Close()
        SQLconn1.Close()


    End Sub

    ''' <summary>
    ''' Fills DGV1 with one row per FieldGroup value: header captions, totals, grouped query, then
    ''' the per-row percentage, bar and amounts.
    ''' </summary>
    Public Sub SetDGV1()
        Dim dRow As DataRow
        Dim Spalte As Integer
        Dim i As Integer
        Dim Pr As Double
        Dim prstr As String
        Grid = 1
        Dim KopfText As String

        Dstart = GetGlobalDate(DTPstart.Value)
        Dend = GetGlobalDate(DTPend.Value)
        ' Column 2 is labelled after the grouping field, the reverse of SetDGV2, which shows the
        ' other field there.
        If FieldGroup = "cb2.Categorie" Then
            KopfText = GetCaption(idLang, "54")
        Else
            KopfText = GetCaption(idLang, "41")
        End If

        With DGV1
            .ClearSelection()
            .Columns(0).HeaderText = GetCaption(idLang, "G25")
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderText = ""
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderText = KopfText
            .Columns(3).HeaderText = "%"
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).HeaderText = GetCaption(idLang, "R19")
            .Columns(5).HeaderText = GetCaption(idLang, "Lagin")
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).HeaderText = GetCaption(idLang, "44")
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        ' Must run after Dstart and Dend are set and before the loop, which divides by SumIN and
        ' SumOut.
        GetSum1()

        sqDS = New DataSet()
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        ' A column name cannot be a parameter, so FieldGroup is concatenated while the dates stay
        ' parameters; the alias `text` is read back below as dRow("text"). Groups with the most
        ' income come first, ties broken by outgoing.
        sqDA = New SQLite.SQLiteDataAdapter("SELECT " & FieldGroup & " as `text`, Count(" & FieldGroup & ") AS CountOftext,Sum(cb2.[GeldIN]) AS SumOfin, Sum(cb2.GeldOut) AS SumOfout from cb2 where DatumB between @dstart and @dend GROUP BY " & FieldGroup & " ORDER BY  Sum(cb2.[GeldIN]) DESC , Sum(cb2.GeldOut) DESC", SQLconn1)
        sqDA.SelectCommand.Parameters.AddWithValue("@dstart", Dstart)
        sqDA.SelectCommand.Parameters.AddWithValue("@dend", Dend)
        sqDA.Fill(sqDS, "Ausw1")
        SQLconn1.Close()

        sqDT = sqDS.Tables("Ausw1")
        Frm01Main.ProgressBar1.Minimum = 0
        ' One step per result row, so the bar is full when the loop ends.
        Frm01Main.ProgressBar1.Maximum = sqDT.Rows.Count
        Frm01Main.ProgressBar1.Value = 0
        Frm01Main.ProgressBar1.Visible = True

        DGV1.Rows.Clear()
        Spalte = -1
        With DGV1
            For id As Integer = 0 To sqDT.Rows.Count - 1
                ' Sets the same value on each pass; it makes Rows(id) exist before its cells are
                ' written.
                .RowCount = sqDT.Rows.Count
                dRow = sqDT.Rows(id)

                ' Pure income rows are a share of SumIN, pure outgoing rows of SumOut, mixed rows
                ' use their net against the larger side's total. Example: in 300, out 100, SumIN
                ' 1000 gives (300-100)*100/1000 = 20; equal amounts give 0 and a blank cell.
                If dRow("SumOfin") > 0 And dRow("SumOfout") = 0 Then
                    Pr = dRow("SumOfin") * 100 / SumIN
                ElseIf dRow("SumOfin") = 0 And dRow("SumOfout") > 0 Then
                    Pr = dRow("SumOfout") * 100 / SumOut
                Else
                    If dRow("SumOfin") > dRow("SumOfout") Then
                        Pr = (dRow("SumOfin") - dRow("SumOfout")) * 100 / SumIN
                    ElseIf dRow("SumOfin") < dRow("SumOfout") Then
                        Pr = (dRow("SumOfout") - dRow("SumOfin")) * 100 / SumOut
                    Else
                        Pr = 0
                    End If
                End If
                prstr = ""
                ' The Integer loop variable rounds Pr for the bound, so 24.6 draws 25 bars and 0.4
                ' draws none.
                For i = 1 To Pr
                    prstr = prstr & "|"
                Next
                ' Spalte is the column index. It is reset to -1 after each row, so the write order
                ' must match columns 0 to 6.
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = dRow("CountOftext")
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = "x"
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = dRow("text")
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = IIf(Pr = 0, "", Format(Pr, "0.00"))
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = prstr
                ' The bar is dark red when outgoing exceeds income, otherwise dark green.
                .Rows(id).Cells(Spalte).Style.ForeColor = IIf(dRow("SumOfout") > dRow("SumOfin"), Color.DarkRed, Color.DarkGreen)
                Spalte = Spalte + 1
                ' Zero amounts stay empty; others get thousands separators, two decimals and the
                ' Curr suffix.
                .Rows(id).Cells(Spalte).Value = IIf(dRow("SumOfin") = 0, "", Format(dRow("SumOfin"), "#,##0.00 " + Curr))
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = IIf(dRow("SumOfout") = 0, "", Format(dRow("SumOfout"), "#,##0.00 " + Curr))
                Spalte = -1
                Frm01Main.ProgressBar1.Value = Frm01Main.ProgressBar1.Value + 1
            Next
        End With

        ' Column widths depend on whether the grid scrolls, which can change with the new row
        ' count.
        ResizeCol()
        Frm01Main.ProgressBar1.Visible = False
    End Sub

    Private Sub Frm06Auswertung_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ResizeCol()
    End Sub

    Private Sub GBVonBis_Enter(sender As Object, e As EventArgs) Handles GBVonBis.Enter

    End Sub

    ''' <summary>
    ''' Splits the usable width by fixed percentages per layout; example: Breite 1000 gives column 2
    ''' 300 pixels in layout 1.
    ''' </summary>
    Public Sub ResizeCol()
        Dim Breite As Integer
        ' If the grid's second child control is visible, 21 pixels are taken off before the split.
        If DGV1.Controls.Item(1).Visible = True Then
            Breite = DGV1.Width - 21 'Standard scrollbar - width
        Else
            Breite = DGV1.Width
        End If

        If Grid = 1 Then
            With DGV1
                .RowHeadersVisible = True
                ' These shares sum to 97 percent, leaving room for the row headers shown in this
                ' layout.
                .Columns(0).Width = 6 * Breite / 100
                .Columns(1).Width = 3 * Breite / 100
                .Columns(2).Width = 30 * Breite / 100
                .Columns(3).Width = 5 * Breite / 100
                .Columns(4).Width = 29 * Breite / 100
                .Columns(5).Width = 12 * Breite / 100
                .Columns(6).Width = 12 * Breite / 100
                ' Marking selected Row and the Row-Header-cell Not the whole row
                .RowHeadersDefaultCellStyle.BackColor = Color.Cyan
            End With

        ElseIf Grid = 2 Then
            With DGV1
                .RowHeadersVisible = False
                ' Row headers are hidden here and the shares sum to 100 percent; hidden headers
                ' also mean no drill-down starts from this list.
                .Columns(0).Width = 10 * Breite / 100
                .Columns(1).Width = 7 * Breite / 100
                .Columns(2).Width = 27 * Breite / 100
                .Columns(3).Width = 5 * Breite / 100
                .Columns(4).Width = 29 * Breite / 100
                .Columns(5).Width = 11 * Breite / 100
                .Columns(6).Width = 11 * Breite / 100

            End With
        End If
    End Sub

    Private Sub DGV1_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV1.RowHeaderMouseClick
        If e.RowIndex >= 0 Then

            ' Cell 2 holds the group value written from dRow("text") by SetDGV1.
            SuchTxt = CStr(DGV1.Rows(e.RowIndex).Cells(2).Value)
            PictureBox1.Visible = False
            LblText.Text = GetCaption(idLang, "F11") & "  " & SuchTxt
            SetDGV2()
        End If
    End Sub

    ' Mono raises only MouseClick for a click on a row header; it is handed on to the handler above.
    Private Sub DGV1_MouseClick(sender As Object, e As MouseEventArgs) Handles DGV1.MouseClick
        Dim ziel As DataGridView.HitTestInfo = DGV1.HitTest(e.X, e.Y)
        ' ColumnIndex -1 marks the header column; the row comes from the hit test.
        If ziel.Type = DataGridViewHitTestType.RowHeader Then DGV1_RowHeaderMouseClick(sender, New DataGridViewCellMouseEventArgs(-1, ziel.RowIndex, e.X, e.Y, e))
    End Sub

    ''' <summary>
    ''' Like GetSum1 but limited to rows whose FieldGroup equals SuchTxt, so SetDGV2 percentages are
    ''' shares within that group.
    ''' </summary>
    Public Sub GetSum2()
        sqlite_Cmd = SQLconn1.CreateCommand
        sqlite_Cmd.CommandText = "select sum([GeldIN]) as sumin,sum(GeldOut) as sumout from cb2 where DatumB between  @dstart and @dend and " & FieldGroup & "=@such"
        sqlite_Cmd.Parameters.AddWithValue("@dstart", Dstart)
        sqlite_Cmd.Parameters.AddWithValue("@dend", Dend)
        sqlite_Cmd.Parameters.AddWithValue("@such", SuchTxt)
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()
        sqlR = sqlite_Cmd.ExecuteReader()

        sqlR.Read()
        SumIN = IIf(IsDBNull(sqlR.Item("sumin")), 0, sqlR.Item("sumin"))
        SumOut = IIf(IsDBNull(sqlR.Item("sumout")), 0, sqlR.Item("sumout"))

        sqlR.Close()
        SQLconn1.Close()


    End Sub
    ''' <summary>
    ''' Lists the single entries of the chosen group; the grid is hidden while it is rebuilt and
    ''' shown again at the end.
    ''' </summary>
    Public Sub SetDGV2()
        Dim dRow As DataRow
        Dim i As Integer
        Dim Pr As Double
        Dim prstr As String
        Grid = 2
        Dim Datum As String
        Dim KopfText As String

        Dstart = GetGlobalDate(DTPstart.Value)
        Dend = GetGlobalDate(DTPend.Value)
        If FieldGroup = "cb2.Categorie" Then
            KopfText = GetCaption(idLang, "41")
        Else
            KopfText = GetCaption(idLang, "54")
        End If

        With DGV1
            .Visible = False
            .ClearSelection()
            .Columns(0).HeaderText = GetCaption(idLang, "l119")
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderText = GetCaption(idLang, "40")
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).HeaderText = KopfText
            .Columns(3).HeaderText = "%"
            .Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).HeaderText = GetCaption(idLang, "R19")
            .Columns(5).HeaderText = GetCaption(idLang, "Lagin")
            .Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).HeaderText = GetCaption(idLang, "44")
            .Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With

        GetSum2()

        sqDS = New DataSet()
        SQLconn1.SetPassword(DbPw)
        SQLconn1.Open()

        ' Entries come in date order, then by sNUM and sTXT.
        sqDA = New SQLite.SQLiteDataAdapter("SELECT DatumB, lfdNr, " & FieldGroup2 & " as `text`, GeldIN, GeldOut from cb2 where DatumB between @dstart and @dend and  " & FieldGroup & " = @such ORDER BY  DatumB,sNUM,sTXT", SQLconn1)
        sqDA.SelectCommand.Parameters.AddWithValue("@dstart", Dstart)
        sqDA.SelectCommand.Parameters.AddWithValue("@dend", Dend)
        sqDA.SelectCommand.Parameters.AddWithValue("@such", SuchTxt)

        sqDA.Fill(sqDS, "Ausw2")
        SQLconn1.Close()

        sqDT = sqDS.Tables("Ausw2")

        DGV1.Rows.Clear()
        Dim Spalte As Integer
        Spalte = -1
        With DGV1
            For id As Integer = 0 To sqDT.Rows.Count - 1
                .RowCount = sqDT.Rows.Count
                dRow = sqDT.Rows(id)

                ' Income rows are a share of the group's income, otherwise outgoing rows of its
                ' outgoing. Example: GeldIN 50 with SumIN 200 gives 25.
                If dRow("GeldIN") > 0 Then
                    Pr = dRow("GeldIN") * 100 / SumIN
                Else
                    If dRow("GeldOut") = 0 Then
                        Pr = 0
                    Else
                        Pr = dRow("GeldOut") * 100 / SumOut
                    End If
                End If

                prstr = ""
                For i = 1 To Pr
                    prstr = prstr & "|"
                Next
                Spalte = Spalte + 1
                ' DatumB is converted by StringToDate for display.
                Datum = StringToDate(dRow("DatumB"))
                .Rows(id).Cells(Spalte).Value = Datum
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = dRow("lfdNr")
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = dRow("text")
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = IIf(Pr = 0, "", Format(Pr, "0.00"))
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = prstr
                .Rows(id).Cells(Spalte).Style.ForeColor = IIf(dRow("GeldOut") > dRow("GeldIN"), Color.DarkRed, Color.DarkGreen)
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = IIf(dRow("GeldIN") = 0, "", Format(dRow("GeldIN"), "#,##0.00 " + Curr))
                Spalte = Spalte + 1
                .Rows(id).Cells(Spalte).Value = IIf(dRow("GeldOut") = 0, "", Format(dRow("GeldOut"), "#,##0.00 " + Curr))
                Spalte = -1
            Next
        End With
        DGV1.Visible = True
        ' Applies the layout 2 widths now that Grid is 2 and the rows are in.
        ResizeCol()
    End Sub

    Private Sub ButPrint_Click(sender As Object, e As EventArgs) Handles ButPrint.Click
        ' An empty grid shows a message dialog instead of printing.
        If DGV1.RowCount = 0 Then
            msg1 = ""
            msg2 = GetCaption(idLang, "MS23")
            msg3 = ""
            msgButRight = GetCaption(idLang, "j002")
            FrmXmessage.ButRight.Visible = True
            FrmXmessage.ButLeft.Visible = False
            FrmXmessage.BackColor = Color.Red
            FrmXmessage.ShowDialog()
        Else

            ' An empty SuchTxt means the summary view was shown.
            PrintWas = SuchTxt
            Frm06AuswH.ShowDialog()
            ' The viewer's LocalReport is disposed once the print dialog has closed.
            Frm06AuswH.ReportViewer1.LocalReport.Dispose()
        End If
    End Sub

    Private Sub ButClose_Click(sender As Object, e As EventArgs) Handles ButClose.Click
        Me.Close()
    End Sub
End Class
