''' <summary>
''' Shows a localized dialog that either opens a support web page, launches a remote-support
''' executable or just closes. Captions come from ModFunctions.GetCaption for the current language,
''' and both launch buttons put their target into the shared ModFunctions.httpBef, start it, then
''' close the form.
''' </summary>
Public Class FrmTeamViewer

    Private Sub FrmTeamViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = ModFunctions.GetCaption(ModFunctions.idLang, "72")
        Me.Label1.Text = "TALDATEC " & Me.Text
        Me.Label2.Text = ModFunctions.GetCaption(ModFunctions.idLang, "73")
        Me.ButSupport.Text = ModFunctions.GetCaption(ModFunctions.idLang, "74")
        ' The Start button reuses the window caption (key "72"), so both show the same text.
        Me.ButStart.Text = Me.Text
        Me.ButCancel.Text = ModFunctions.GetCaption(ModFunctions.idLang, "b004")
    End Sub

    Private Sub ButSupport_Click(sender As Object, e As EventArgs) Handles ButSupport.Click
        ' Only "de" gets the German page; any other language gets the English one.
        If ModFunctions.idLang = "de" Then
            ModFunctions.httpBef = "https://www.taldatec.example/de/support.html"
        Else
            ModFunctions.httpBef = "https://www.taldatec.example/en/support.html"
        End If
        System.Diagnostics.Process.Start(ModFunctions.httpBef)
        Me.Close()
    End Sub

    Private Sub ButStart_Click(sender As Object, e As EventArgs) Handles ButStart.Click
        ModFunctions.httpBef = "AnyDesk.exe"
        ' The bare file name is resolved at start time; if it cannot be started, Process.Start
        ' throws before Close runs, so the form stays open.
        System.Diagnostics.Process.Start(ModFunctions.httpBef)
        Me.Close()
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        Me.Close()
    End Sub
End Class
