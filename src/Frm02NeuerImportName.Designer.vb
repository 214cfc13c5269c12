<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm02NeuerImportName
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
        Me.TxtBoxneuerDBname = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtBoxneuerDBname
        '
        Me.TxtBoxneuerDBname.Location = New System.Drawing.Point(66, 45)
        Me.TxtBoxneuerDBname.MaxLength = 15
        Me.TxtBoxneuerDBname.Name = "TxtBoxneuerDBname"
        Me.TxtBoxneuerDBname.Size = New System.Drawing.Size(246, 20)
        Me.TxtBoxneuerDBname.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Tag = "55"
        Me.Label1.Text = "Datenbankname schon vorhanden"
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButSave.Location = New System.Drawing.Point(224, 80)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(128, 22)
        Me.ButSave.TabIndex = 2
        Me.ButSave.Tag = "b002"
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButCancel.Location = New System.Drawing.Point(42, 80)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(128, 22)
        Me.ButCancel.TabIndex = 3
        Me.ButCancel.Tag = "j002"
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'Frm02NeuerImportName
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(381, 113)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButSave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtBoxneuerDBname)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm02NeuerImportName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm02NeuerImportName"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtBoxneuerDBname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
End Class
