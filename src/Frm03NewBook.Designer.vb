<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm03NewBook
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButClose = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.TBnewBookName = New System.Windows.Forms.TextBox()
        Me.LblDBname = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButClose
        '
        Me.ButClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButClose.Location = New System.Drawing.Point(45, 77)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(138, 30)
        Me.ButClose.TabIndex = 2
        Me.ButClose.Tag = "j002"
        Me.ButClose.Text = "butBeenden"
        Me.ButClose.UseVisualStyleBackColor = False
        '
        'ButOK
        '
        Me.ButOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButOK.Location = New System.Drawing.Point(325, 77)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(138, 30)
        Me.ButOK.TabIndex = 1
        Me.ButOK.Tag = "b002"
        Me.ButOK.Text = "ok"
        Me.ButOK.UseVisualStyleBackColor = False
        '
        'TBnewBookName
        '
        Me.TBnewBookName.Location = New System.Drawing.Point(163, 39)
        Me.TBnewBookName.MaxLength = 15
        Me.TBnewBookName.Name = "TBnewBookName"
        Me.TBnewBookName.Size = New System.Drawing.Size(136, 20)
        Me.TBnewBookName.TabIndex = 0
        '
        'LblDBname
        '
        Me.LblDBname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDBname.Location = New System.Drawing.Point(12, 9)
        Me.LblDBname.Name = "LblDBname"
        Me.LblDBname.Size = New System.Drawing.Size(485, 27)
        Me.LblDBname.TabIndex = 9
        Me.LblDBname.Tag = "L18"
        Me.LblDBname.Text = "LblDBname"
        Me.LblDBname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(305, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = ".Cdb"
        '
        'Frm03NewBook
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(509, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TBnewBookName)
        Me.Controls.Add(Me.LblDBname)
        Me.Controls.Add(Me.ButClose)
        Me.Controls.Add(Me.ButOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm03NewBook"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm03NewBook"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButClose As Button
    Friend WithEvents ButOK As Button
    Friend WithEvents TBnewBookName As TextBox
    Friend WithEvents LblDBname As Label
    Friend WithEvents Label1 As Label
End Class
