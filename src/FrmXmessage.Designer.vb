<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmXmessage
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblMsg1 = New System.Windows.Forms.Label()
        Me.LblMsg2 = New System.Windows.Forms.Label()
        Me.LblMsg3 = New System.Windows.Forms.Label()
        Me.ButLeft = New System.Windows.Forms.Button()
        Me.ButMitte = New System.Windows.Forms.Button()
        Me.ButRight = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblMsg1
        '
        Me.LblMsg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.LblMsg1.ForeColor = System.Drawing.Color.White
        Me.LblMsg1.Location = New System.Drawing.Point(12, 12)
        Me.LblMsg1.Name = "LblMsg1"
        Me.LblMsg1.Size = New System.Drawing.Size(416, 30)
        Me.LblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMsg2
        '
        Me.LblMsg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblMsg2.ForeColor = System.Drawing.Color.White
        Me.LblMsg2.Location = New System.Drawing.Point(12, 46)
        Me.LblMsg2.Name = "LblMsg2"
        Me.LblMsg2.Size = New System.Drawing.Size(416, 50)
        Me.LblMsg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMsg3
        '
        Me.LblMsg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.LblMsg3.ForeColor = System.Drawing.Color.White
        Me.LblMsg3.Location = New System.Drawing.Point(12, 100)
        Me.LblMsg3.Name = "LblMsg3"
        Me.LblMsg3.Size = New System.Drawing.Size(416, 50)
        Me.LblMsg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButLeft
        '
        Me.ButLeft.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButLeft.Location = New System.Drawing.Point(24, 160)
        Me.ButLeft.Name = "ButLeft"
        Me.ButLeft.Size = New System.Drawing.Size(120, 32)
        Me.ButLeft.TabIndex = 0
        Me.ButLeft.UseVisualStyleBackColor = False
        '
        'ButMitte
        '
        Me.ButMitte.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButMitte.Location = New System.Drawing.Point(160, 160)
        Me.ButMitte.Name = "ButMitte"
        Me.ButMitte.Size = New System.Drawing.Size(120, 32)
        Me.ButMitte.TabIndex = 1
        Me.ButMitte.UseVisualStyleBackColor = False
        Me.ButMitte.Visible = False
        '
        'ButRight
        '
        Me.ButRight.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButRight.Location = New System.Drawing.Point(296, 160)
        Me.ButRight.Name = "ButRight"
        Me.ButRight.Size = New System.Drawing.Size(120, 32)
        Me.ButRight.TabIndex = 2
        Me.ButRight.UseVisualStyleBackColor = False
        '
        'FrmXmessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.LblMsg1)
        Me.Controls.Add(Me.LblMsg2)
        Me.Controls.Add(Me.LblMsg3)
        Me.Controls.Add(Me.ButLeft)
        Me.Controls.Add(Me.ButMitte)
        Me.Controls.Add(Me.ButRight)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmXmessage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblMsg1 As System.Windows.Forms.Label
    Friend WithEvents LblMsg2 As System.Windows.Forms.Label
    Friend WithEvents LblMsg3 As System.Windows.Forms.Label
    Friend WithEvents ButLeft As System.Windows.Forms.Button
    Friend WithEvents ButMitte As System.Windows.Forms.Button
    Friend WithEvents ButRight As System.Windows.Forms.Button
End Class
