<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm05Export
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
        Me.LblUeberschr = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBtext = New System.Windows.Forms.RadioButton()
        Me.RBaccess = New System.Windows.Forms.RadioButton()
        Me.RBex1Spalte = New System.Windows.Forms.RadioButton()
        Me.RBex2Spalten = New System.Windows.Forms.RadioButton()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtStart = New System.Windows.Forms.TextBox()
        Me.TxtEnd = New System.Windows.Forms.TextBox()
        Me.ButtHelp = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblUeberschr
        '
        Me.LblUeberschr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUeberschr.Location = New System.Drawing.Point(5, 9)
        Me.LblUeberschr.Name = "LblUeberschr"
        Me.LblUeberschr.Size = New System.Drawing.Size(453, 20)
        Me.LblUeberschr.TabIndex = 0
        Me.LblUeberschr.Text = "LblUeberschr"
        Me.LblUeberschr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtext)
        Me.GroupBox1.Controls.Add(Me.RBaccess)
        Me.GroupBox1.Controls.Add(Me.RBex1Spalte)
        Me.GroupBox1.Controls.Add(Me.RBex2Spalten)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 76)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(294, 127)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'RBtext
        '
        Me.RBtext.AutoSize = True
        Me.RBtext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtext.Location = New System.Drawing.Point(22, 95)
        Me.RBtext.Name = "RBtext"
        Me.RBtext.Size = New System.Drawing.Size(65, 20)
        Me.RBtext.TabIndex = 3
        Me.RBtext.Text = "RBtext"
        Me.RBtext.UseVisualStyleBackColor = True
        '
        'RBaccess
        '
        Me.RBaccess.AutoSize = True
        Me.RBaccess.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBaccess.Location = New System.Drawing.Point(22, 67)
        Me.RBaccess.Name = "RBaccess"
        Me.RBaccess.Size = New System.Drawing.Size(89, 20)
        Me.RBaccess.TabIndex = 2
        Me.RBaccess.Text = "RBaccess"
        Me.RBaccess.UseVisualStyleBackColor = True
        '
        'RBex1Spalte
        '
        Me.RBex1Spalte.AutoSize = True
        Me.RBex1Spalte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBex1Spalte.Location = New System.Drawing.Point(22, 41)
        Me.RBex1Spalte.Name = "RBex1Spalte"
        Me.RBex1Spalte.Size = New System.Drawing.Size(105, 20)
        Me.RBex1Spalte.TabIndex = 1
        Me.RBex1Spalte.Text = "RBex1Spalte"
        Me.RBex1Spalte.UseVisualStyleBackColor = True
        '
        'RBex2Spalten
        '
        Me.RBex2Spalten.AutoSize = True
        Me.RBex2Spalten.Checked = True
        Me.RBex2Spalten.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBex2Spalten.Location = New System.Drawing.Point(22, 15)
        Me.RBex2Spalten.Name = "RBex2Spalten"
        Me.RBex2Spalten.Size = New System.Drawing.Size(112, 20)
        Me.RBex2Spalten.TabIndex = 0
        Me.RBex2Spalten.TabStop = True
        Me.RBex2Spalten.Text = "RBex2Spalten"
        Me.RBex2Spalten.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButCancel.Location = New System.Drawing.Point(326, 168)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(132, 32)
        Me.ButCancel.TabIndex = 11
        Me.ButCancel.Tag = ""
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButSave.Location = New System.Drawing.Point(326, 132)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(132, 32)
        Me.ButSave.TabIndex = 10
        Me.ButSave.Tag = ""
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(14, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 20)
        Me.Label3.TabIndex = 15
        Me.Label3.Tag = "l136"
        Me.Label3.Text = "Label3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(248, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Tag = "to"
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtStart
        '
        Me.TxtStart.Enabled = False
        Me.TxtStart.Location = New System.Drawing.Point(69, 50)
        Me.TxtStart.Name = "TxtStart"
        Me.TxtStart.Size = New System.Drawing.Size(116, 20)
        Me.TxtStart.TabIndex = 16
        '
        'TxtEnd
        '
        Me.TxtEnd.Enabled = False
        Me.TxtEnd.Location = New System.Drawing.Point(316, 51)
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.Size = New System.Drawing.Size(116, 20)
        Me.TxtEnd.TabIndex = 17
        '
        'ButtHelp
        '
        Me.ButtHelp.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ButtHelp.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ButtHelp.Location = New System.Drawing.Point(362, 94)
        Me.ButtHelp.Name = "ButtHelp"
        Me.ButtHelp.Size = New System.Drawing.Size(96, 32)
        Me.ButtHelp.TabIndex = 18
        Me.ButtHelp.Tag = ""
        Me.ButtHelp.Text = "help"
        Me.ButtHelp.UseVisualStyleBackColor = False
        '
        'Frm05Export
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(470, 213)
        Me.Controls.Add(Me.ButtHelp)
        Me.Controls.Add(Me.TxtEnd)
        Me.Controls.Add(Me.TxtStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LblUeberschr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm05Export"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm05Export"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblUeberschr As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBex1Spalte As System.Windows.Forms.RadioButton
    Friend WithEvents RBex2Spalten As System.Windows.Forms.RadioButton
    Friend WithEvents RBtext As System.Windows.Forms.RadioButton
    Friend WithEvents RBaccess As System.Windows.Forms.RadioButton
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtStart As System.Windows.Forms.TextBox
    Friend WithEvents TxtEnd As System.Windows.Forms.TextBox
    Friend WithEvents ButtHelp As System.Windows.Forms.Button
End Class
