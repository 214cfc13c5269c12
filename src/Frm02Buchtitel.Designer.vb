<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm02Buchtitel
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
        Me.TxtBoxBuchtitel = New System.Windows.Forms.TextBox()
        Me.LblBTitel = New System.Windows.Forms.Label()
        Me.ButAbbr = New System.Windows.Forms.Button()
        Me.ButSpeichern = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtBoxBuchtitel
        '
        Me.TxtBoxBuchtitel.Location = New System.Drawing.Point(81, 48)
        Me.TxtBoxBuchtitel.MaxLength = 25
        Me.TxtBoxBuchtitel.Name = "TxtBoxBuchtitel"
        Me.TxtBoxBuchtitel.Size = New System.Drawing.Size(183, 20)
        Me.TxtBoxBuchtitel.TabIndex = 0
        Me.TxtBoxBuchtitel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LblBTitel
        '
        Me.LblBTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBTitel.ForeColor = System.Drawing.Color.White
        Me.LblBTitel.Location = New System.Drawing.Point(84, 11)
        Me.LblBTitel.Name = "LblBTitel"
        Me.LblBTitel.Size = New System.Drawing.Size(179, 25)
        Me.LblBTitel.TabIndex = 1
        Me.LblBTitel.Tag = "L22"
        Me.LblBTitel.Text = "LblBTitel"
        Me.LblBTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButAbbr
        '
        Me.ButAbbr.BackColor = System.Drawing.Color.Silver
        Me.ButAbbr.Location = New System.Drawing.Point(25, 89)
        Me.ButAbbr.Name = "ButAbbr"
        Me.ButAbbr.Size = New System.Drawing.Size(121, 32)
        Me.ButAbbr.TabIndex = 2
        Me.ButAbbr.Tag = "b004"
        Me.ButAbbr.Text = "ButAbbr"
        Me.ButAbbr.UseVisualStyleBackColor = False
        '
        'ButSpeichern
        '
        Me.ButSpeichern.BackColor = System.Drawing.Color.Silver
        Me.ButSpeichern.Location = New System.Drawing.Point(176, 89)
        Me.ButSpeichern.Name = "ButSpeichern"
        Me.ButSpeichern.Size = New System.Drawing.Size(121, 32)
        Me.ButSpeichern.TabIndex = 3
        Me.ButSpeichern.Tag = "b002"
        Me.ButSpeichern.Text = "ButSpeichern"
        Me.ButSpeichern.UseVisualStyleBackColor = False
        '
        'Frm02Buchtitel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(325, 138)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButSpeichern)
        Me.Controls.Add(Me.ButAbbr)
        Me.Controls.Add(Me.LblBTitel)
        Me.Controls.Add(Me.TxtBoxBuchtitel)
        Me.Name = "Frm02Buchtitel"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm02Buchtitel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtBoxMWST As System.Windows.Forms.TextBox
    Friend WithEvents LblTitel As System.Windows.Forms.Label
    Friend WithEvents ButSave As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents TxtBoxBuchtitel As System.Windows.Forms.TextBox
    Friend WithEvents LblBTitel As System.Windows.Forms.Label
    Friend WithEvents ButAbbr As System.Windows.Forms.Button
    Friend WithEvents ButSpeichern As System.Windows.Forms.Button
End Class
