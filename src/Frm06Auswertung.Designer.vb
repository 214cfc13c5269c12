<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm06Auswertung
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GBVonBis = New System.Windows.Forms.GroupBox()
        Me.LblBis = New System.Windows.Forms.Label()
        Me.LblVon = New System.Windows.Forms.Label()
        Me.DTPend = New System.Windows.Forms.DateTimePicker()
        Me.DTPstart = New System.Windows.Forms.DateTimePicker()
        Me.GBsort = New System.Windows.Forms.GroupBox()
        Me.OptCategorie = New System.Windows.Forms.RadioButton()
        Me.OptBeschreibung = New System.Windows.Forms.RadioButton()
        Me.ButClose = New System.Windows.Forms.Button()
        Me.ButPrint = New System.Windows.Forms.Button()
        Me.ReSize2 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.LblText = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GBVonBis.SuspendLayout()
        Me.GBsort.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GBVonBis
        '
        Me.GBVonBis.Controls.Add(Me.LblBis)
        Me.GBVonBis.Controls.Add(Me.LblVon)
        Me.GBVonBis.Controls.Add(Me.DTPend)
        Me.GBVonBis.Controls.Add(Me.DTPstart)
        Me.GBVonBis.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GBVonBis.Location = New System.Drawing.Point(11, 7)
        Me.GBVonBis.Name = "GBVonBis"
        Me.GBVonBis.Size = New System.Drawing.Size(313, 39)
        Me.GBVonBis.TabIndex = 0
        Me.GBVonBis.TabStop = False
        Me.GBVonBis.Text = "GBVonBis"
        '
        'LblBis
        '
        Me.LblBis.Location = New System.Drawing.Point(149, 12)
        Me.LblBis.Name = "LblBis"
        Me.LblBis.Size = New System.Drawing.Size(41, 20)
        Me.LblBis.TabIndex = 17
        Me.LblBis.Tag = ""
        Me.LblBis.Text = "LblBis"
        Me.LblBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblVon
        '
        Me.LblVon.Location = New System.Drawing.Point(1, 12)
        Me.LblVon.Name = "LblVon"
        Me.LblVon.Size = New System.Drawing.Size(41, 20)
        Me.LblVon.TabIndex = 16
        Me.LblVon.Tag = ""
        Me.LblVon.Text = "LblVon"
        Me.LblVon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DTPend
        '
        Me.DTPend.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPend.Location = New System.Drawing.Point(196, 15)
        Me.DTPend.Name = "DTPend"
        Me.DTPend.Size = New System.Drawing.Size(92, 20)
        Me.DTPend.TabIndex = 1
        '
        'DTPstart
        '
        Me.DTPstart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPstart.Location = New System.Drawing.Point(48, 15)
        Me.DTPstart.Name = "DTPstart"
        Me.DTPstart.Size = New System.Drawing.Size(92, 20)
        Me.DTPstart.TabIndex = 0
        '
        'GBsort
        '
        Me.GBsort.Controls.Add(Me.OptCategorie)
        Me.GBsort.Controls.Add(Me.OptBeschreibung)
        Me.GBsort.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GBsort.Location = New System.Drawing.Point(330, 7)
        Me.GBsort.Name = "GBsort"
        Me.GBsort.Size = New System.Drawing.Size(390, 39)
        Me.GBsort.TabIndex = 1
        Me.GBsort.TabStop = False
        Me.GBsort.Text = "GBsort"
        '
        'OptCategorie
        '
        Me.OptCategorie.AutoSize = True
        Me.OptCategorie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCategorie.Location = New System.Drawing.Point(216, 15)
        Me.OptCategorie.Name = "OptCategorie"
        Me.OptCategorie.Size = New System.Drawing.Size(118, 20)
        Me.OptCategorie.TabIndex = 1
        Me.OptCategorie.TabStop = True
        Me.OptCategorie.Text = "OptCategorie"
        Me.OptCategorie.UseVisualStyleBackColor = True
        '
        'OptBeschreibung
        '
        Me.OptBeschreibung.AutoSize = True
        Me.OptBeschreibung.Checked = True
        Me.OptBeschreibung.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptBeschreibung.Location = New System.Drawing.Point(31, 15)
        Me.OptBeschreibung.Name = "OptBeschreibung"
        Me.OptBeschreibung.Size = New System.Drawing.Size(145, 20)
        Me.OptBeschreibung.TabIndex = 0
        Me.OptBeschreibung.TabStop = True
        Me.OptBeschreibung.Text = "OptBeschreibung"
        Me.OptBeschreibung.UseVisualStyleBackColor = True
        '
        'ButClose
        '
        Me.ButClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButClose.Location = New System.Drawing.Point(869, 10)
        Me.ButClose.Name = "ButClose"
        Me.ButClose.Size = New System.Drawing.Size(132, 39)
        Me.ButClose.TabIndex = 3
        Me.ButClose.Text = "ButClose"
        Me.ButClose.UseVisualStyleBackColor = False
        '
        'ButPrint
        '
        Me.ButPrint.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButPrint.Location = New System.Drawing.Point(731, 10)
        Me.ButPrint.Name = "ButPrint"
        Me.ButPrint.Size = New System.Drawing.Size(132, 39)
        Me.ButPrint.TabIndex = 2
        Me.ButPrint.Text = "ButPrint"
        Me.ButPrint.UseVisualStyleBackColor = False
        '
        'ReSize2
        '
        Me.ReSize2.About = Nothing
        Me.ReSize2.AutoCenterFormOnLoad = True
        Me.ReSize2.Enabled = True
        Me.ReSize2.HostContainer = Me
        Me.ReSize2.InitialHostContainerHeight = 537.0R
        Me.ReSize2.InitialHostContainerWidth = 1008.0R
        Me.ReSize2.Tag = Nothing
        '
        'LblText
        '
        Me.LblText.AutoSize = True
        Me.LblText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblText.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LblText.Location = New System.Drawing.Point(3, 50)
        Me.LblText.Name = "LblText"
        Me.LblText.Size = New System.Drawing.Size(49, 13)
        Me.LblText.TabIndex = 6
        Me.LblText.Text = "LblText"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToOrderColumns = True
        Me.DGV1.AllowUserToResizeColumns = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.DGV1.BackgroundColor = System.Drawing.Color.White
        Me.DGV1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8})
        Me.DGV1.EnableHeadersVisualStyles = False
        Me.DGV1.Location = New System.Drawing.Point(6, 67)
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DGV1.RowHeadersWidth = 30
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV1.ShowEditingIcon = False
        Me.DGV1.Size = New System.Drawing.Size(995, 466)
        Me.DGV1.TabIndex = 4
        '
        'Column2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Column7
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Cyan
        Me.PictureBox1.Location = New System.Drawing.Point(317, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 16)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Frm06Auswertung
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(1008, 537)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblText)
        Me.Controls.Add(Me.ButPrint)
        Me.Controls.Add(Me.ButClose)
        Me.Controls.Add(Me.GBsort)
        Me.Controls.Add(Me.GBVonBis)
        Me.Controls.Add(Me.DGV1)
        Me.Name = "Frm06Auswertung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Frm06Auswertung"
        Me.GBVonBis.ResumeLayout(False)
        Me.GBsort.ResumeLayout(False)
        Me.GBsort.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GBVonBis As GroupBox
    Friend WithEvents GBsort As GroupBox
    Friend WithEvents ButClose As Button
    Friend WithEvents ButPrint As Button
    Friend WithEvents DTPend As DateTimePicker
    Friend WithEvents DTPstart As DateTimePicker
    Friend WithEvents LblBis As Label
    Friend WithEvents LblVon As Label
    Friend WithEvents ReSize2 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents LblText As Label
    Friend WithEvents OptCategorie As RadioButton
    Friend WithEvents OptBeschreibung As RadioButton
    Friend WithEvents DGV1 As DataGridView
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As PictureBox
End Class
