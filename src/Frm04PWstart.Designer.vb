<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm04PWstart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm04PWstart))
        Me.ButSave = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.TBPW = New System.Windows.Forms.TextBox()
        Me.LblPW = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LblUeberschr = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButSave
        '
        Me.ButSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButSave.Location = New System.Drawing.Point(37, 84)
        Me.ButSave.Name = "ButSave"
        Me.ButSave.Size = New System.Drawing.Size(109, 32)
        Me.ButSave.TabIndex = 1
        Me.ButSave.Tag = "b017"
        Me.ButSave.Text = "ButSave"
        Me.ButSave.UseVisualStyleBackColor = False
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButCancel.Location = New System.Drawing.Point(223, 84)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(109, 32)
        Me.ButCancel.TabIndex = 2
        Me.ButCancel.Tag = "j002"
        Me.ButCancel.Text = "ButCancel"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'TBPW
        '
        Me.TBPW.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBPW.Location = New System.Drawing.Point(175, 47)
        Me.TBPW.MaxLength = 20
        Me.TBPW.Name = "TBPW"
        Me.TBPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPW.Size = New System.Drawing.Size(157, 31)
        Me.TBPW.TabIndex = 0
        Me.TBPW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TBPW.UseSystemPasswordChar = True
        '
        'LblPW
        '
        Me.LblPW.Location = New System.Drawing.Point(34, 57)
        Me.LblPW.Name = "LblPW"
        Me.LblPW.Size = New System.Drawing.Size(126, 16)
        Me.LblPW.TabIndex = 3
        Me.LblPW.Tag = "g103"
        Me.LblPW.Text = "LblPW"
        Me.LblPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(373, 45)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Blue
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(62, 44)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'LblUeberschr
        '
        Me.LblUeberschr.BackColor = System.Drawing.Color.Blue
        Me.LblUeberschr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblUeberschr.ForeColor = System.Drawing.Color.Yellow
        Me.LblUeberschr.Location = New System.Drawing.Point(59, 9)
        Me.LblUeberschr.Name = "LblUeberschr"
        Me.LblUeberschr.Size = New System.Drawing.Size(314, 22)
        Me.LblUeberschr.TabIndex = 6
        Me.LblUeberschr.Tag = "L99"
        Me.LblUeberschr.Text = "Passwortschutz"
        Me.LblUeberschr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frm04PWstart
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(371, 128)
        Me.Controls.Add(Me.LblUeberschr)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblPW)
        Me.Controls.Add(Me.TBPW)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Frm04PWstart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm04NewPW"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents TBPW As System.Windows.Forms.TextBox
    Friend WithEvents LblPW As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LblUeberschr As System.Windows.Forms.Label
End Class
