<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm04DBrenameDelete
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ButEnd = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.ButEdit = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBoxDB = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(19, 320)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(246, 22)
        Me.TextBox1.TabIndex = 1
        '
        'ButEnd
        '
        Me.ButEnd.Location = New System.Drawing.Point(278, 285)
        Me.ButEnd.Name = "ButEnd"
        Me.ButEnd.Size = New System.Drawing.Size(110, 35)
        Me.ButEnd.TabIndex = 2
        Me.ButEnd.Tag = "j002"
        Me.ButEnd.Text = "ButEnd"
        Me.ButEnd.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.Location = New System.Drawing.Point(278, 190)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(110, 35)
        Me.ButDelete.TabIndex = 3
        Me.ButDelete.Tag = "b005"
        Me.ButDelete.Text = "ButDelete"
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.Location = New System.Drawing.Point(278, 149)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(110, 35)
        Me.ButCancel.TabIndex = 4
        Me.ButCancel.Tag = "b004"
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'ButSave
        '
        Me.ButSave.Location = New System.Drawing.Point(278, 108)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(110, 35)
        Me.ButSave.TabIndex = 5
        Me.ButSave.Tag = "b002"
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = True
        '
        'ButEdit
        '
        Me.ButEdit.Location = New System.Drawing.Point(278, 67)
        Me.ButEdit.Name = "ButEdit"
        Me.ButEdit.Size = New System.Drawing.Size(110, 35)
        Me.ButEdit.TabIndex = 6
        Me.ButEdit.Tag = "b003"
        Me.ButEdit.Text = "ButEdit"
        Me.ButEdit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(369, 35)
        Me.Label1.TabIndex = 7
        Me.Label1.Tag = "L23"
        Me.Label1.Text = "Datenbanken löschen oder umbenennen."
        '
        'ListBoxDB
        '
        Me.ListBoxDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxDB.FormattingEnabled = True
        Me.ListBoxDB.ItemHeight = 16
        Me.ListBoxDB.Location = New System.Drawing.Point(17, 69)
        Me.ListBoxDB.Name = "ListBoxDB"
        Me.ListBoxDB.Size = New System.Drawing.Size(233, 228)
        Me.ListBoxDB.TabIndex = 8
        '
        'Frm04DBrenameDelete
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(397, 359)
        Me.Controls.Add(Me.ListBoxDB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButEdit)
        Me.Controls.Add(Me.ButSave)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButDelete)
        Me.Controls.Add(Me.ButEnd)
        Me.Controls.Add(Me.TextBox1)
        Me.Name = "Frm04DBrenameDelete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm04DBrenameDelete"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ButEnd As Button
    Friend WithEvents ButDelete As Button
    Friend WithEvents ButCancel As Button
    Friend WithEvents ButSave As Button
    Friend WithEvents ButEdit As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents ListBoxDB As ListBox
End Class
