' Stand-in for the LarcomAndYoung.Windows.Forms.ReSize component (a third-party control that is
' not served here). It keeps the members the designers set: it remembers every control's bounds
' when the host form loads, scales them with the host's client size, and centres the form on load.
Namespace Global.LarcomAndYoung.Windows.Forms
    Public Class ReSize
        Inherits System.ComponentModel.Component

        Private WithEvents Host As Form
        Private ReadOnly Original As New Dictionary(Of Control, Rectangle)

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

        Private Sub Host_Load(sender As Object, e As EventArgs) Handles Host.Load
            Remember(Host)
            If AutoCenterFormOnLoad Then
                Dim b As Rectangle = Screen.FromControl(Host).WorkingArea
                Host.Location = New Point(b.X + (b.Width - Host.Width) \ 2, b.Y + (b.Height - Host.Height) \ 2)
            End If
        End Sub

        Private Sub Remember(parent As Control)
            For Each c As Control In parent.Controls
                Original(c) = c.Bounds
                Remember(c)
            Next
        End Sub

        Private Sub Host_Resize(sender As Object, e As EventArgs) Handles Host.Resize
            If Not Enabled Or Original.Count = 0 Or InitialHostContainerWidth <= 0 Or InitialHostContainerHeight <= 0 Then Exit Sub
            If Host.WindowState = FormWindowState.Minimized Then Exit Sub
            Dim sx As Double = Host.ClientSize.Width / InitialHostContainerWidth
            Dim sy As Double = Host.ClientSize.Height / InitialHostContainerHeight
            For Each pair In Original
                Dim r As Rectangle = pair.Value
                pair.Key.SetBounds(CInt(r.X * sx), CInt(r.Y * sy), CInt(r.Width * sx), CInt(r.Height * sy))
            Next
        End Sub
    End Class
End Namespace
