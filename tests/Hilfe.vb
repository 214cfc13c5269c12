' Helpers of the tests: a fresh data folder for each test, the program's default form instances,
' and a timer that answers the program's modal dialogs.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class Hilfe
    Implements IDisposable

    Protected ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "kb" & Guid.NewGuid().ToString("N")) & "/"

    Protected Sub New()
        Directory.CreateDirectory(Ordner & "Common")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Common", "FGSlang.dll"), Ordner & "Common/FGSlang.dll")
        OrtEigDat = Ordner
        OrtEigBooks = Ordner & "CashBooks"
        OrtEigRes = Ordner & "WinRes"
        strLang = "" : idLang = "en" : Puk = 0 : KBTitel = "" : pws = "" : neuesBuch = 0
        Main1()
    End Sub

    Friend ReadOnly Property Forms As Global.Kassenbuch7x.My.MyProject.MyForms
        Get
            Return Global.Kassenbuch7x.My.MyProject.Forms
        End Get
    End Property

    Friend ReadOnly Property Haupt As Frm01Main
        Get
            Return Forms.Frm01Main
        End Get
    End Property

    ''' <summary>Shows the main window, which runs its Load: the program's start.</summary>
    Protected Sub Starten()
        Dim fehler As Exception = Nothing
        Dim h As Threading.ThreadExceptionEventHandler = Sub(o, e) fehler = If(fehler, e.Exception)
        AddHandler Application.ThreadException, h
        Haupt.Show()
        Application.DoEvents()
        RemoveHandler Application.ThreadException, h
        If fehler IsNot Nothing Then Throw New Exception("Start", fehler)
    End Sub

    ''' <summary>
    ''' While the returned timer runs, each modal dialog that opens is answered: its text is noted in
    ''' Gesehen and the given action (a button's click) closes it.
    ''' </summary>
    Protected Gesehen As New List(Of String)
    Protected Function Antworten(dialog As Func(Of Form), antwort As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f As Form = dialog()
                               If f IsNot Nothing AndAlso f.Visible Then
                                   Gesehen.Add(String.Join("|", Alle(f).Select(Function(c) c.Text)))
                                   ' No second answer while this one runs its own dialogs.
                                   t.Stop()
                                   antwort(f)
                                   t.Start()
                               End If
                           End Sub
        t.Start()
        Return t
    End Function

    Protected Shared Function Alle(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) {k}.Concat(Alle(k)))
    End Function

    ''' <summary>Answers FrmXmessage with its right button (OK).</summary>
    Protected Function MeldungBestaetigen() As Timer
        Return Antworten(Function() Forms.FrmXmessage, Sub(f) Forms.FrmXmessage.ButRight.PerformClick())
    End Function

    ''' <summary>Answers a MsgBox, which Mono shows as its MessageBoxForm; its texts are noted in Gesehen.</summary>
    Protected Function MsgBoxBestaetigen() As Timer
        Return Antworten(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = "MessageBoxForm"),
                         Sub(f)
                             Gesehen.Add(String.Join("|", f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                             f.Close()
                         End Sub)
    End Function

    ''' <summary>Holds a book locked, as another program can, until the result is disposed: writes to it fail.</summary>
    Protected Function Sperren(datei As String) As IDisposable
        Dim c As New System.Data.SQLite.SQLiteConnection("Data Source=" & datei)
        c.SetPassword(DbPw)
        c.Open()
        ' The command is disposed at once: a command left open would keep the lock past Dispose.
        Using cmd = c.CreateCommand()
            cmd.CommandText = "BEGIN EXCLUSIVE"
            cmd.ExecuteNonQuery()
        End Using
        Return c
    End Function

    ''' <summary>Makes a book through the program's own NeueSQLerstellen, as Frm03NewBook does.</summary>
    Protected Function BuchAnlegen(name As String, titel As String, Optional name1 As String = "Anna") As String
        Directory.CreateDirectory(OrtEigBooks)
        wrName1 = name1 : wrName2 = "Muster" : wrStreet = "Weg 1" : wrPLZ = "12345" : wrOrt = "Stadt" : wrEmail = "a@b.c"
        SQLdbName = name & ".Cdb" : ph = "" : neuesBuch = 2
        NeueSQLerstellen()
        Dim datei As String = Mydatabase4
        wrName1 = Nothing : wrName2 = Nothing : wrStreet = Nothing : wrPLZ = Nothing : wrOrt = Nothing : wrEmail = Nothing
        Ausfuehren(datei, "UPDATE Besitzer SET Kind = @p0", titel)
        Return datei
    End Function

    ''' <summary>Runs one statement on an encrypted book.</summary>
    Protected Sub Ausfuehren(datei As String, sql As String, ParamArray werte() As Object)
        Using c As New System.Data.SQLite.SQLiteConnection("Data Source=" & datei)
            c.SetPassword(DbPw)
            c.Open()
            Dim cmd = c.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To werte.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, werte(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Protected Function Lesen(datei As String, sql As String) As Object
        Using c As New System.Data.SQLite.SQLiteConnection("Data Source=" & datei)
            c.SetPassword(DbPw)
            c.Open()
            Dim cmd = c.CreateCommand()
            cmd.CommandText = sql
            Return cmd.ExecuteScalar()
        End Using
    End Function

    '''<summary>Closes the main window; when it asks whether to lock the bookings, the answer is no.</summary>
    Protected Sub Schliessen()
        Using t = Antworten(Function() Forms.FrmXmessage, Sub(f) Forms.FrmXmessage.ButRight.PerformClick())
            Haupt.Close()
        End Using
    End Sub

    '''<summary>Raises a control's KeyUp (or KeyDown), as releasing (or pressing) the key does.</summary>
    Protected Sub Taste(c As Control, taste As Keys, Optional ereignis As String = "OnKeyUp")
        GetType(Control).GetMethod(ereignis, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(taste)})
    End Sub

    '''<summary>Clicks a menu item as its opened menu would.</summary>
    Protected Sub Menue(item As ToolStripItem)
        GetType(ToolStripItem).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Forms.Frm01Main IsNot Nothing AndAlso Forms.Frm01Main.Visible Then Schliessen()
        Forms.Frm01Main = Nothing
        ' A dialog a failed test left open must not reach the next test.
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Visible).ToList()
            f.Dispose()
        Next
        Try
            Directory.Delete(Ordner, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
