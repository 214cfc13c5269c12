<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFestschr
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.RBalways = New System.Windows.Forms.RadioButton()
        Me.RBask = New System.Windows.Forms.RadioButton()
        Me.RBnotmoreask = New System.Windows.Forms.RadioButton()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.lblUeberschr = New System.Windows.Forms.Label()
        Me.ButHelp = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RBalways
        '
        Me.RBalways.AutoSize = True
        Me.RBalways.Location = New System.Drawing.Point(45, 38)
        Me.RBalways.Name = "RBalways"
        Me.RBalways.Size = New System.Drawing.Size(72, 17)
        Me.RBalways.TabIndex = 0
        Me.RBalways.TabStop = True
        Me.RBalways.Text = "RBalways"
        Me.RBalways.UseVisualStyleBackColor = True
        '
        'RBask
        '
        Me.RBask.AutoSize = True
        Me.RBask.Location = New System.Drawing.Point(45, 61)
        Me.RBask.Name = "RBask"
        Me.RBask.Size = New System.Drawing.Size(57, 17)
        Me.RBask.TabIndex = 1
        Me.RBask.TabStop = True
        Me.RBask.Text = "RBask"
        Me.RBask.UseVisualStyleBackColor = True
        '
        'RBnotmoreask
        '
        Me.RBnotmoreask.AutoSize = True
        Me.RBnotmoreask.Location = New System.Drawing.Point(45, 84)
        Me.RBnotmoreask.Name = "RBnotmoreask"
        Me.RBnotmoreask.Size = New System.Drawing.Size(95, 17)
        Me.RBnotmoreask.TabIndex = 2
        Me.RBnotmoreask.TabStop = True
        Me.RBnotmoreask.Text = "RBnotmoreask"
        Me.RBnotmoreask.UseVisualStyleBackColor = True
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButSave.Location = New System.Drawing.Point(216, 121)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(96, 27)
        Me.ButSave.TabIndex = 3
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'lblUeberschr
        '
        Me.lblUeberschr.AutoSize = True
        Me.lblUeberschr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUeberschr.Location = New System.Drawing.Point(42, 19)
        Me.lblUeberschr.Name = "lblUeberschr"
        Me.lblUeberschr.Size = New System.Drawing.Size(55, 16)
        Me.lblUeberschr.TabIndex = 4
        Me.lblUeberschr.Text = "Label1"
        '
        'ButHelp
        '
        Me.ButHelp.BackColor = System.Drawing.Color.Gray
        Me.ButHelp.ForeColor = System.Drawing.Color.White
        Me.ButHelp.Location = New System.Drawing.Point(57, 121)
        Me.ButHelp.Name = "ButHelp"
        Me.ButHelp.Size = New System.Drawing.Size(96, 27)
        Me.ButHelp.TabIndex = 5
        Me.ButHelp.Text = "ButHelp"
        Me.ButHelp.UseVisualStyleBackColor = False
        '
        'FrmFestschr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 160)
        Me.Controls.Add(Me.ButHelp)
        Me.Controls.Add(Me.lblUeberschr)
        Me.Controls.Add(Me.ButSave)
        Me.Controls.Add(Me.RBnotmoreask)
        Me.Controls.Add(Me.RBask)
        Me.Controls.Add(Me.RBalways)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmFestschr"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmFestschr"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RBalways As RadioButton
    Friend WithEvents RBask As RadioButton
    Friend WithEvents RBnotmoreask As RadioButton
    Friend WithEvents ButSave As Button
    Friend WithEvents lblUeberschr As Label
    Friend WithEvents ButHelp As Button
End Class
