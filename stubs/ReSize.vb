' Stand-in for the LarcomAndYoung.Windows.Forms.ReSize component (a third-party control that is
' not served here). It keeps the members the designers set: from the moment the host form gets its
' window, each change of the host's client size moves and scales the host's controls (and those in
' its group boxes and panels) by the same ratio, and the form is centred on load. Anchored or docked
' controls are left to their own layout.
Namespace Global.LarcomAndYoung.Windows.Forms
    Public Class ReSize
        Inherits System.ComponentModel.Component

        Private WithEvents Host As Form
        Private Letzte As Size

        Public Property About As Object
        Public Property AutoCenterFormOnLoad As Boolean
        Public Property Enabled As Boolean = True
        Public Property InitialHostContainerHeight As Double
        Public Property InitialHostContainerWidth As Double
        Public Property Tag As Object

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property HostContainer As Control
            Get
                Return Host
            End Get
            Set(value As Control)
                Host = TryCast(value, Form)
            End Set
        End Property

        Private Sub Host_HandleCreated(sender As Object, e As EventArgs) Handles Host.HandleCreated
            Letzte = Host.ClientSize
        End Sub

        Private Sub Host_Load(sender As Object, e As EventArgs) Handles Host.Load
            If AutoCenterFormOnLoad Then
                Dim b As Rectangle = Screen.FromControl(Host).WorkingArea
                Host.Location = New Point(b.X + (b.Width - Host.Width) \ 2, b.Y + (b.Height - Host.Height) \ 2)
            End If
        End Sub

        Private Sub Host_Resize(sender As Object, e As EventArgs) Handles Host.Resize
            Dim neu As Size = Host.ClientSize
            If Not Enabled Or Letzte.Width = 0 Or Letzte.Height = 0 Or neu.Width = 0 Or neu.Height = 0 Then Exit Sub
            Skalieren(Host, neu.Width / Letzte.Width, neu.Height / Letzte.Height)
            Letzte = neu
        End Sub

        Private Sub Skalieren(parent As Control, sx As Double, sy As Double)
            For Each c As Control In parent.Controls
                If c.Dock <> DockStyle.None Or c.Anchor <> (AnchorStyles.Top Or AnchorStyles.Left) Then Continue For
                c.SetBounds(CInt(c.Left * sx), CInt(c.Top * sy), CInt(c.Width * sx), CInt(c.Height * sy))
                If TypeOf c Is GroupBox OrElse TypeOf c Is Panel Then Skalieren(c, sx, sy)
            Next
        End Sub
    End Class
End Namespace
