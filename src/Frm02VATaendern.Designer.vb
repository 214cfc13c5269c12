<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm02VATaendern
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.TxtBoxMWST = New System.Windows.Forms.TextBox()
        Me.LblMWST = New System.Windows.Forms.Label()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtBoxMWST
        '
        Me.TxtBoxMWST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtBoxMWST.Location = New System.Drawing.Point(79, 42)
        Me.TxtBoxMWST.MaxLength = 5
        Me.TxtBoxMWST.Name = "TxtBoxMWST"
        Me.TxtBoxMWST.Size = New System.Drawing.Size(74, 22)
        Me.TxtBoxMWST.TabIndex = 0
        '
        'LblMWST
        '
        Me.LblMWST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMWST.ForeColor = System.Drawing.Color.White
        Me.LblMWST.Location = New System.Drawing.Point(33, 14)
        Me.LblMWST.Name = "LblMWST"
        Me.LblMWST.Size = New System.Drawing.Size(172, 13)
        Me.LblMWST.TabIndex = 1
        Me.LblMWST.Tag = "F14"
        Me.LblMWST.Text = "LblMWST"
        Me.LblMWST.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButSave.Location = New System.Drawing.Point(125, 79)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(98, 22)
        Me.ButSave.TabIndex = 2
        Me.ButSave.Tag = "b002"
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButCancel.Location = New System.Drawing.Point(12, 79)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(98, 22)
        Me.ButCancel.TabIndex = 3
        Me.ButCancel.Tag = "b004"
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'Frm02VATaendern
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(239, 113)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButSave)
        Me.Controls.Add(Me.LblMWST)
        Me.Controls.Add(Me.TxtBoxMWST)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Frm02VATaendern"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm02VATaendern"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtBoxMWST As System.Windows.Forms.TextBox
    Friend WithEvents LblMWST As System.Windows.Forms.Label
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
End Class
