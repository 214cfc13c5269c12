<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm04PWchange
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm04PWchange))
        Me.LblPWwiederholen = New System.Windows.Forms.Label()
        Me.TBPWwiederholen = New System.Windows.Forms.TextBox()
        Me.LblUeberschr = New System.Windows.Forms.Label()
        Me.LblNewPW = New System.Windows.Forms.Label()
        Me.TBnewPW = New System.Windows.Forms.TextBox()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButSave = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LblOldPW = New System.Windows.Forms.Label()
        Me.TBoldPW = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblPWwiederholen
        '
        Me.LblPWwiederholen.Location = New System.Drawing.Point(9, 137)
        Me.LblPWwiederholen.Name = "LblPWwiederholen"
        Me.LblPWwiederholen.Size = New System.Drawing.Size(132, 16)
        Me.LblPWwiederholen.TabIndex = 24
        Me.LblPWwiederholen.Tag = "l165"
        Me.LblPWwiederholen.Text = "LblPWwiederholen"
        Me.LblPWwiederholen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBPWwiederholen
        '
        Me.TBPWwiederholen.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBPWwiederholen.Location = New System.Drawing.Point(147, 127)
        Me.TBPWwiederholen.MaxLength = 20
        Me.TBPWwiederholen.Name = "TBPWwiederholen"
        Me.TBPWwiederholen.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPWwiederholen.Size = New System.Drawing.Size(141, 31)
        Me.TBPWwiederholen.TabIndex = 2
        Me.TBPWwiederholen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TBPWwiederholen.UseSystemPasswordChar = True
        '
        'LblUeberschr
        '
        Me.LblUeberschr.BackColor = System.Drawing.Color.Blue
        Me.LblUeberschr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUeberschr.ForeColor = System.Drawing.Color.Yellow
        Me.LblUeberschr.Location = New System.Drawing.Point(59, 9)
        Me.LblUeberschr.Name = "LblUeberschr"
        Me.LblUeberschr.Size = New System.Drawing.Size(338, 22)
        Me.LblUeberschr.TabIndex = 23
        Me.LblUeberschr.Tag = "l161"
        Me.LblUeberschr.Text = "PasswortWechseln"
        Me.LblUeberschr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblNewPW
        '
        Me.LblNewPW.Location = New System.Drawing.Point(9, 99)
        Me.LblNewPW.Name = "LblNewPW"
        Me.LblNewPW.Size = New System.Drawing.Size(132, 16)
        Me.LblNewPW.TabIndex = 20
        Me.LblNewPW.Tag = "l164"
        Me.LblNewPW.Text = "LblNewPW"
        Me.LblNewPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBnewPW
        '
        Me.TBnewPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBnewPW.Location = New System.Drawing.Point(147, 89)
        Me.TBnewPW.MaxLength = 20
        Me.TBnewPW.Name = "TBnewPW"
        Me.TBnewPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBnewPW.Size = New System.Drawing.Size(141, 31)
        Me.TBnewPW.TabIndex = 1
        Me.TBnewPW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TBnewPW.UseSystemPasswordChar = True
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButCancel.Location = New System.Drawing.Point(294, 126)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(92, 32)
        Me.ButCancel.TabIndex = 4
        Me.ButCancel.Tag = "j002"
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButSave.Location = New System.Drawing.Point(294, 88)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(92, 32)
        Me.ButSave.TabIndex = 3
        Me.ButSave.Tag = "b017"
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Blue
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(62, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 22
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(397, 45)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'LblOldPW
        '
        Me.LblOldPW.Location = New System.Drawing.Point(9, 61)
        Me.LblOldPW.Name = "LblOldPW"
        Me.LblOldPW.Size = New System.Drawing.Size(132, 16)
        Me.LblOldPW.TabIndex = 26
        Me.LblOldPW.Tag = "l163"
        Me.LblOldPW.Text = "LblOldPW"
        Me.LblOldPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TBoldPW
        '
        Me.TBoldPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBoldPW.Location = New System.Drawing.Point(147, 51)
        Me.TBoldPW.MaxLength = 20
        Me.TBoldPW.Name = "TBoldPW"
        Me.TBoldPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBoldPW.Size = New System.Drawing.Size(141, 31)
        Me.TBoldPW.TabIndex = 0
        Me.TBoldPW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TBoldPW.UseSystemPasswordChar = True
        '
        'Frm04PWchange
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(394, 167)
        Me.Controls.Add(Me.LblOldPW)
        Me.Controls.Add(Me.TBoldPW)
        Me.Controls.Add(Me.LblPWwiederholen)
        Me.Controls.Add(Me.TBPWwiederholen)
        Me.Controls.Add(Me.LblUeberschr)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblNewPW)
        Me.Controls.Add(Me.TBnewPW)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm04PWchange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm04PWchange"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblPWwiederholen As Label
    Friend WithEvents TBPWwiederholen As TextBox
    Friend WithEvents LblUeberschr As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents LblNewPW As Label
    Friend WithEvents TBnewPW As TextBox
    Friend WithEvents ButCancel As Button
    Friend WithEvents ButSave As Button
    Friend WithEvents LblOldPW As Label
    Friend WithEvents TBoldPW As TextBox
End Class
