<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm00aPrintauswahl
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
        Me.LblVon = New System.Windows.Forms.Label()
        Me.DTPstart = New System.Windows.Forms.DateTimePicker()
        Me.LblBis = New System.Windows.Forms.Label()
        Me.DTPend = New System.Windows.Forms.DateTimePicker()
        Me.LblDruckdatum = New System.Windows.Forms.Label()
        Me.DTPprintdate = New System.Windows.Forms.DateTimePicker()
        Me.GBwas = New System.Windows.Forms.GroupBox()
        Me.RBKassenbuch = New System.Windows.Forms.RadioButton()
        Me.RBSteuer = New System.Windows.Forms.RadioButton()
        Me.ButPrint = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.GBwas.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblVon
        '
        Me.LblVon.Location = New System.Drawing.Point(20, 22)
        Me.LblVon.Name = "LblVon"
        Me.LblVon.Size = New System.Drawing.Size(110, 20)
        Me.LblVon.Tag = "l136"
        '
        'DTPstart
        '
        Me.DTPstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPstart.Location = New System.Drawing.Point(140, 20)
        Me.DTPstart.Name = "DTPstart"
        Me.DTPstart.Size = New System.Drawing.Size(120, 20)
        Me.DTPstart.TabIndex = 0
        '
        'LblBis
        '
        Me.LblBis.Location = New System.Drawing.Point(20, 52)
        Me.LblBis.Name = "LblBis"
        Me.LblBis.Size = New System.Drawing.Size(110, 20)
        Me.LblBis.Tag = "to"
        '
        'DTPend
        '
        Me.DTPend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPend.Location = New System.Drawing.Point(140, 50)
        Me.DTPend.Name = "DTPend"
        Me.DTPend.Size = New System.Drawing.Size(120, 20)
        Me.DTPend.TabIndex = 1
        '
        'LblDruckdatum
        '
        Me.LblDruckdatum.Location = New System.Drawing.Point(20, 82)
        Me.LblDruckdatum.Name = "LblDruckdatum"
        Me.LblDruckdatum.Size = New System.Drawing.Size(110, 20)
        Me.LblDruckdatum.Tag = "pr01"
        '
        'DTPprintdate
        '
        Me.DTPprintdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPprintdate.Location = New System.Drawing.Point(140, 80)
        Me.DTPprintdate.Name = "DTPprintdate"
        Me.DTPprintdate.Size = New System.Drawing.Size(120, 20)
        Me.DTPprintdate.TabIndex = 2
        '
        'GBwas
        '
        Me.GBwas.Controls.Add(Me.RBKassenbuch)
        Me.GBwas.Controls.Add(Me.RBSteuer)
        Me.GBwas.Location = New System.Drawing.Point(20, 112)
        Me.GBwas.Name = "GBwas"
        Me.GBwas.Size = New System.Drawing.Size(300, 76)
        Me.GBwas.TabStop = False
        '
        'RBKassenbuch
        '
        Me.RBKassenbuch.Checked = True
        Me.RBKassenbuch.Location = New System.Drawing.Point(12, 18)
        Me.RBKassenbuch.Name = "RBKassenbuch"
        Me.RBKassenbuch.Size = New System.Drawing.Size(280, 22)
        Me.RBKassenbuch.Tag = "pr02"
        '
        'RBSteuer
        '
        Me.RBSteuer.Location = New System.Drawing.Point(12, 44)
        Me.RBSteuer.Name = "RBSteuer"
        Me.RBSteuer.Size = New System.Drawing.Size(280, 22)
        Me.RBSteuer.Tag = "pr03"
        '
        'ButPrint
        '
        Me.ButPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButPrint.Location = New System.Drawing.Point(20, 200)
        Me.ButPrint.Name = "ButPrint"
        Me.ButPrint.Size = New System.Drawing.Size(109, 32)
        Me.ButPrint.TabIndex = 3
        Me.ButPrint.Tag = "R4"
        Me.ButPrint.UseVisualStyleBackColor = False
        '
        'ButCancel
        '
        Me.ButCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButCancel.Location = New System.Drawing.Point(211, 200)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(109, 32)
        Me.ButCancel.TabIndex = 4
        Me.ButCancel.Tag = "b004"
        Me.ButCancel.UseVisualStyleBackColor = False
        '
        'Frm00aPrintauswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AcceptButton = Me.ButPrint
        Me.ClientSize = New System.Drawing.Size(340, 250)
        Me.Controls.Add(Me.LblVon)
        Me.Controls.Add(Me.DTPstart)
        Me.Controls.Add(Me.LblBis)
        Me.Controls.Add(Me.DTPend)
        Me.Controls.Add(Me.LblDruckdatum)
        Me.Controls.Add(Me.DTPprintdate)
        Me.Controls.Add(Me.GBwas)
        Me.Controls.Add(Me.ButPrint)
        Me.Controls.Add(Me.ButCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm00aPrintauswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GBwas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LblVon As System.Windows.Forms.Label
    Friend WithEvents DTPstart As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblBis As System.Windows.Forms.Label
    Friend WithEvents DTPend As System.Windows.Forms.DateTimePicker
    Friend WithEvents LblDruckdatum As System.Windows.Forms.Label
    Friend WithEvents DTPprintdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GBwas As System.Windows.Forms.GroupBox
    Friend WithEvents RBKassenbuch As System.Windows.Forms.RadioButton
    Friend WithEvents RBSteuer As System.Windows.Forms.RadioButton
    Friend WithEvents ButPrint As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
End Class
