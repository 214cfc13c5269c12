Partial Class Frm01Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm01Main))
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.LblBooktitel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmdAnna = New System.Windows.Forms.Button()
        Me.CmdSuch = New System.Windows.Forms.Button()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdDel = New System.Windows.Forms.Button()
        Me.CmdEdit = New System.Windows.Forms.Button()
        Me.CmdNew = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.keyDatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyLockData = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyImport2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.KeyExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.keyZubehoer = New System.Windows.Forms.ToolStripMenuItem()
        Me.keyLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyDeu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyEng = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyItal = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeySerb = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyThai = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyFrench = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeySpain = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyTurk = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyNorge = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeySweden = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyRus = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyNether = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyArabic = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyLanguChina = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyKorea = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyLanguJapan = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyCurr = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyStand = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyEuro = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyDollar = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyBth = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyEngland = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeySwiss = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyAussi = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyDanmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyRuss = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyTurkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyJapan = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyChina = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyOhne = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyFarbe = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyFarbbox = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyOrigFarbe = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyBezMWSt = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckDa = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDein = New System.Windows.Forms.ToolStripMenuItem()
        Me.CDaus = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarnKeinGeld = New System.Windows.Forms.ToolStripMenuItem()
        Me.KGein = New System.Windows.Forms.ToolStripMenuItem()
        Me.KGaus = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrigSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.Voll = New System.Windows.Forms.ToolStripMenuItem()
        Me.Org = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyAdresse = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyPasswort = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyNetzwerk = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyCalc = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyTeamViewerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Buecher = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyNeuesB = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyBuchT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.KeyBuchL = New System.Windows.Forms.ToolStripMenuItem()
        Me.Extras = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Keywww = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyRegSchlEin = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblDatum = New System.Windows.Forms.Label()
        Me.LblName1und2 = New System.Windows.Forms.Label()
        Me.LblAdresse = New System.Windows.Forms.Label()
        Me.LblBestand = New System.Windows.Forms.Label()
        Me.LblDB = New System.Windows.Forms.Label()
        Me.G1 = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hlpCHMlocal = New System.Windows.Forms.HelpProvider()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.KeyBuchw = New System.Windows.Forms.ToolStripMenuItem()
        Me.Data1 = New System.Data.DataSet()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LblWait = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblCanImport = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmdImport = New System.Windows.Forms.Button()
        Me.LblFullPfad = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdWeiter1 = New System.Windows.Forms.Button()
        Me.ReSize2 = New LarcomAndYoung.Windows.Forms.ReSize(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TbMail = New System.Windows.Forms.TextBox()
        Me.LblMail = New System.Windows.Forms.Label()
        Me.TbORT = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblOrt = New System.Windows.Forms.Label()
        Me.TbPLZ = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Lblplz = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblStreet = New System.Windows.Forms.Label()
        Me.TbStreet = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblName2 = New System.Windows.Forms.Label()
        Me.TbName2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblName1 = New System.Windows.Forms.Label()
        Me.TbName1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmdWeiter2 = New System.Windows.Forms.Button()
        Me.TbTitel = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TbDBname = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CmdMakeDB = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.TxtLfNr = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DT1 = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CmdSave = New System.Windows.Forms.Button()
        Me.TxtBeschreibung = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtKateg = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtVat = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtEingang = New System.Windows.Forms.TextBox()
        Me.TxtAusgang = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.Lid = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.g2 = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pfad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Freigabe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GPLanguage = New System.Windows.Forms.GroupBox()
        Me.LblFGS = New System.Windows.Forms.Label()
        Me.CBLanguage = New System.Windows.Forms.ComboBox()
        Me.LblWelcome = New System.Windows.Forms.Label()
        Me.ButLangSave = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.Data1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.g2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPLanguage.SuspendLayout()
        Me.SuspendLayout()
        'CmdClose
        Me.CmdClose.BackColor = System.Drawing.Color.Silver
        Me.CmdClose.Location = New System.Drawing.Point(875, 495)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(110, 30)
        Me.CmdClose.TabIndex = 0
        Me.CmdClose.Tag = "j002"
        Me.CmdClose.Text = "CmdClose"
        Me.CmdClose.UseVisualStyleBackColor = False
        'LblBooktitel
        Me.LblBooktitel.AutoSize = True
        Me.LblBooktitel.BackColor = System.Drawing.Color.Transparent
        Me.LblBooktitel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblBooktitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBooktitel.ForeColor = System.Drawing.Color.Red
        Me.LblBooktitel.Location = New System.Drawing.Point(403, -2)
        Me.LblBooktitel.Name = "LblBooktitel"
        Me.LblBooktitel.Size = New System.Drawing.Size(209, 39)
        Me.LblBooktitel.TabIndex = 1
        Me.LblBooktitel.Text = "LblBooktitel"
        Me.LblBooktitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblBooktitel.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(450, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 39)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Visible = False
        'CmdAnna
        Me.CmdAnna.BackColor = System.Drawing.Color.Silver
        Me.CmdAnna.Enabled = False
        Me.CmdAnna.Location = New System.Drawing.Point(22, 495)
        Me.CmdAnna.Name = "CmdAnna"
        Me.CmdAnna.Size = New System.Drawing.Size(110, 30)
        Me.CmdAnna.TabIndex = 9
        Me.CmdAnna.Tag = "07"
        Me.CmdAnna.Text = "CmdAnna"
        Me.CmdAnna.UseVisualStyleBackColor = False
        'CmdSuch
        Me.CmdSuch.BackColor = System.Drawing.Color.Silver
        Me.CmdSuch.Enabled = False
        Me.CmdSuch.Location = New System.Drawing.Point(138, 495)
        Me.CmdSuch.Name = "CmdSuch"
        Me.CmdSuch.Size = New System.Drawing.Size(110, 30)
        Me.CmdSuch.TabIndex = 8
        Me.CmdSuch.Tag = "b006"
        Me.CmdSuch.Text = "CmdSuch"
        Me.CmdSuch.UseVisualStyleBackColor = False
        'CmdPrint
        Me.CmdPrint.BackColor = System.Drawing.Color.Silver
        Me.CmdPrint.Location = New System.Drawing.Point(734, 495)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(110, 30)
        Me.CmdPrint.TabIndex = 6
        Me.CmdPrint.Tag = "R4"
        Me.CmdPrint.Text = "CmdPrint"
        Me.CmdPrint.UseVisualStyleBackColor = False
        Me.CmdPrint.Visible = False
        'CmdDel
        Me.CmdDel.BackColor = System.Drawing.Color.Silver
        Me.CmdDel.Location = New System.Drawing.Point(618, 495)
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.Size = New System.Drawing.Size(110, 30)
        Me.CmdDel.TabIndex = 5
        Me.CmdDel.Tag = "b005"
        Me.CmdDel.Text = "CmdDel"
        Me.CmdDel.UseVisualStyleBackColor = False
        Me.CmdDel.Visible = False
        'CmdEdit
        Me.CmdEdit.BackColor = System.Drawing.Color.Silver
        Me.CmdEdit.Location = New System.Drawing.Point(502, 495)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(110, 30)
        Me.CmdEdit.TabIndex = 3
        Me.CmdEdit.Tag = "b003"
        Me.CmdEdit.Text = "CmdEdit"
        Me.CmdEdit.UseVisualStyleBackColor = False
        Me.CmdEdit.Visible = False
        'CmdNew
        Me.CmdNew.BackColor = System.Drawing.Color.Silver
        Me.CmdNew.Location = New System.Drawing.Point(387, 495)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(110, 30)
        Me.CmdNew.TabIndex = 2
        Me.CmdNew.Tag = "b001"
        Me.CmdNew.Text = "CmdNew"
        Me.CmdNew.UseVisualStyleBackColor = False
        'CmdCancel
        Me.CmdCancel.BackColor = System.Drawing.Color.Silver
        Me.CmdCancel.Location = New System.Drawing.Point(502, 495)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(110, 30)
        Me.CmdCancel.TabIndex = 4
        Me.CmdCancel.Tag = "b004"
        Me.CmdCancel.Text = "CmdCancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        Me.CmdCancel.Visible = False
        'MenuStrip1
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.keyDatei, Me.keyZubehoer, Me.Buecher, Me.Extras})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(205, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        'keyDatei
        Me.keyDatei.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.keyDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyLockData, Me.KeyExport, Me.KeyImport, Me.KeyImport2, Me.ToolStripSeparator1, Me.KeyExit})
        Me.keyDatei.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.keyDatei.Name = "keyDatei"
        Me.keyDatei.Size = New System.Drawing.Size(44, 20)
        Me.keyDatei.Tag = ""
        Me.keyDatei.Text = "Datei"
        'KeyLockData
        Me.KeyLockData.Name = "KeyLockData"
        Me.KeyLockData.Size = New System.Drawing.Size(139, 22)
        Me.KeyLockData.Text = "KeyLockData"
        'KeyExport
        Me.KeyExport.Enabled = False
        Me.KeyExport.Name = "KeyExport"
        Me.KeyExport.Size = New System.Drawing.Size(139, 22)
        Me.KeyExport.Tag = ""
        Me.KeyExport.Text = "KeyExport"
        'KeyImport
        Me.KeyImport.Name = "KeyImport"
        Me.KeyImport.Size = New System.Drawing.Size(139, 22)
        Me.KeyImport.Text = "KeyImport"
        'KeyImport2
        Me.KeyImport2.Name = "KeyImport2"
        Me.KeyImport2.Size = New System.Drawing.Size(139, 22)
        Me.KeyImport2.Text = "KeyImport2"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        'KeyExit
        Me.KeyExit.Name = "KeyExit"
        Me.KeyExit.Size = New System.Drawing.Size(139, 22)
        Me.KeyExit.Tag = ""
        Me.KeyExit.Text = "KeyExit"
        'keyZubehoer
        Me.keyZubehoer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.keyLanguage, Me.KeyCurr, Me.KeyFarbe, Me.KeyBezMWSt, Me.CheckDa, Me.WarnKeinGeld, Me.OrigSize, Me.KeyAdresse, Me.KeyBackup, Me.KeyPasswort, Me.KeyNetzwerk, Me.KeyCalc, Me.KeyTeamViewerToolStripMenuItem})
        Me.keyZubehoer.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.keyZubehoer.Name = "keyZubehoer"
        Me.keyZubehoer.Size = New System.Drawing.Size(65, 20)
        Me.keyZubehoer.Text = "Zubehoer"
        'keyLanguage
        Me.keyLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyDeu, Me.KeyEng, Me.KeyItal, Me.KeySerb, Me.KeyThai, Me.KeyFrench, Me.KeySpain, Me.KeyPort, Me.KeyTurk, Me.KeyNorge, Me.KeySweden, Me.KeyRus, Me.KeyNether, Me.KeyArabic, Me.KeyLanguChina, Me.KeyKorea, Me.KeyLanguJapan})
        Me.keyLanguage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.keyLanguage.Name = "keyLanguage"
        Me.keyLanguage.Size = New System.Drawing.Size(180, 22)
        Me.keyLanguage.Text = "Language Switcher"
        'KeyDeu
        Me.KeyDeu.Image = My.Resources.Resources.deutschland
        Me.KeyDeu.Name = "KeyDeu"
        Me.KeyDeu.Size = New System.Drawing.Size(180, 22)
        Me.KeyDeu.Text = "German"
        'KeyEng
        Me.KeyEng.Name = "KeyEng"
        Me.KeyEng.Size = New System.Drawing.Size(180, 22)
        Me.KeyEng.Text = "English"
        'KeyItal
        Me.KeyItal.Image = My.Resources.Resources.italien
        Me.KeyItal.Name = "KeyItal"
        Me.KeyItal.Size = New System.Drawing.Size(180, 22)
        Me.KeyItal.Text = "Italy"
        'KeySerb
        Me.KeySerb.Image = My.Resources.Resources.serbien
        Me.KeySerb.Name = "KeySerb"
        Me.KeySerb.Size = New System.Drawing.Size(180, 22)
        Me.KeySerb.Text = "Serbia"
        'KeyThai
        Me.KeyThai.Image = My.Resources.Resources.thailand
        Me.KeyThai.Name = "KeyThai"
        Me.KeyThai.Size = New System.Drawing.Size(180, 22)
        Me.KeyThai.Text = "Thai"
        'KeyFrench
        Me.KeyFrench.Image = My.Resources.Resources.frankreich
        Me.KeyFrench.Name = "KeyFrench"
        Me.KeyFrench.Size = New System.Drawing.Size(180, 22)
        Me.KeyFrench.Text = "French"
        'KeySpain
        Me.KeySpain.Name = "KeySpain"
        Me.KeySpain.Size = New System.Drawing.Size(180, 22)
        Me.KeySpain.Text = "Spain"
        'KeyPort
        Me.KeyPort.Name = "KeyPort"
        Me.KeyPort.Size = New System.Drawing.Size(180, 22)
        Me.KeyPort.Text = "Portugal"
        'KeyTurk
        Me.KeyTurk.Image = My.Resources.Resources.tuerkei
        Me.KeyTurk.Name = "KeyTurk"
        Me.KeyTurk.Size = New System.Drawing.Size(180, 22)
        Me.KeyTurk.Text = "Turkey"
        'KeyNorge
        Me.KeyNorge.Image = My.Resources.Resources.norwegen
        Me.KeyNorge.Name = "KeyNorge"
        Me.KeyNorge.Size = New System.Drawing.Size(180, 22)
        Me.KeyNorge.Text = "Norway"
        'KeySweden
        Me.KeySweden.Image = My.Resources.Resources.schweden
        Me.KeySweden.Name = "KeySweden"
        Me.KeySweden.Size = New System.Drawing.Size(180, 22)
        Me.KeySweden.Text = "Sweden"
        'KeyRus
        Me.KeyRus.Image = My.Resources.Resources.russland
        Me.KeyRus.Name = "KeyRus"
        Me.KeyRus.Size = New System.Drawing.Size(180, 22)
        Me.KeyRus.Text = "Russia"
        'KeyNether
        Me.KeyNether.Image = My.Resources.Resources.niederlande
        Me.KeyNether.Name = "KeyNether"
        Me.KeyNether.Size = New System.Drawing.Size(180, 22)
        Me.KeyNether.Text = "Netherland"
        'KeyArabic
        Me.KeyArabic.Image = My.Resources.Resources.saudi_arabien
        Me.KeyArabic.Name = "KeyArabic"
        Me.KeyArabic.Size = New System.Drawing.Size(180, 22)
        Me.KeyArabic.Text = "Arabic"
        'KeyLanguChina
        Me.KeyLanguChina.Image = My.Resources.Resources.china
        Me.KeyLanguChina.Name = "KeyLanguChina"
        Me.KeyLanguChina.Size = New System.Drawing.Size(180, 22)
        Me.KeyLanguChina.Text = "China"
        'KeyKorea
        Me.KeyKorea.Image = My.Resources.Resources.suedkorea
        Me.KeyKorea.Name = "KeyKorea"
        Me.KeyKorea.Size = New System.Drawing.Size(180, 22)
        Me.KeyKorea.Text = "Korea"
        'KeyLanguJapan
        Me.KeyLanguJapan.Image = My.Resources.Resources.japan
        Me.KeyLanguJapan.Name = "KeyLanguJapan"
        Me.KeyLanguJapan.Size = New System.Drawing.Size(180, 22)
        Me.KeyLanguJapan.Text = "Japan"
        'KeyCurr
        Me.KeyCurr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyStand, Me.KeyEuro, Me.KeyDollar, Me.KeyBth, Me.KeyEngland, Me.KeySwiss, Me.KeyAussi, Me.KeyDanmark, Me.KeyRuss, Me.KeyTurkey, Me.KeyJapan, Me.KeyChina, Me.KeyOhne})
        Me.KeyCurr.Name = "KeyCurr"
        Me.KeyCurr.Size = New System.Drawing.Size(180, 22)
        Me.KeyCurr.Tag = "curr"
        Me.KeyCurr.Text = "KeyCurr"
        'KeyStand
        Me.KeyStand.Name = "KeyStand"
        Me.KeyStand.Size = New System.Drawing.Size(135, 22)
        Me.KeyStand.Tag = "20"
        Me.KeyStand.Text = "KeyStand"
        'KeyEuro
        Me.KeyEuro.Name = "KeyEuro"
        Me.KeyEuro.Size = New System.Drawing.Size(135, 22)
        Me.KeyEuro.Tag = ""
        Me.KeyEuro.Text = "KeyEuro"
        'KeyDollar
        Me.KeyDollar.Name = "KeyDollar"
        Me.KeyDollar.Size = New System.Drawing.Size(135, 22)
        Me.KeyDollar.Tag = ""
        Me.KeyDollar.Text = "KeyDollar"
        'KeyBth
        Me.KeyBth.Name = "KeyBth"
        Me.KeyBth.Size = New System.Drawing.Size(135, 22)
        Me.KeyBth.Tag = ""
        Me.KeyBth.Text = "KeyBth"
        'KeyEngland
        Me.KeyEngland.Name = "KeyEngland"
        Me.KeyEngland.Size = New System.Drawing.Size(135, 22)
        Me.KeyEngland.Tag = ""
        Me.KeyEngland.Text = "KeyEngland"
        'KeySwiss
        Me.KeySwiss.Name = "KeySwiss"
        Me.KeySwiss.Size = New System.Drawing.Size(135, 22)
        Me.KeySwiss.Tag = ""
        Me.KeySwiss.Text = "KeySwiss"
        'KeyAussi
        Me.KeyAussi.Name = "KeyAussi"
        Me.KeyAussi.Size = New System.Drawing.Size(135, 22)
        Me.KeyAussi.Tag = ""
        Me.KeyAussi.Text = "KeyAussi"
        'KeyDanmark
        Me.KeyDanmark.Name = "KeyDanmark"
        Me.KeyDanmark.Size = New System.Drawing.Size(135, 22)
        Me.KeyDanmark.Tag = ""
        Me.KeyDanmark.Text = "KeyDanmark"
        'KeyRuss
        Me.KeyRuss.Name = "KeyRuss"
        Me.KeyRuss.Size = New System.Drawing.Size(135, 22)
        Me.KeyRuss.Text = "KeyRuss"
        Me.KeyRuss.ToolTipText = "28"
        'KeyTurkey
        Me.KeyTurkey.Name = "KeyTurkey"
        Me.KeyTurkey.Size = New System.Drawing.Size(135, 22)
        Me.KeyTurkey.Tag = "29"
        Me.KeyTurkey.Text = "KeyTurkey"
        'KeyJapan
        Me.KeyJapan.Name = "KeyJapan"
        Me.KeyJapan.Size = New System.Drawing.Size(135, 22)
        Me.KeyJapan.Tag = ""
        Me.KeyJapan.Text = "KeyJapan"
        'KeyChina
        Me.KeyChina.Name = "KeyChina"
        Me.KeyChina.Size = New System.Drawing.Size(135, 22)
        Me.KeyChina.Tag = ""
        Me.KeyChina.Text = "KeyChina"
        'KeyOhne
        Me.KeyOhne.Name = "KeyOhne"
        Me.KeyOhne.Size = New System.Drawing.Size(135, 22)
        Me.KeyOhne.Tag = "CurN"
        Me.KeyOhne.Text = "KeyOhne"
        'KeyFarbe
        Me.KeyFarbe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyFarbbox, Me.KeyOrigFarbe})
        Me.KeyFarbe.Name = "KeyFarbe"
        Me.KeyFarbe.Size = New System.Drawing.Size(180, 22)
        Me.KeyFarbe.Text = "KeyFarbe"
        'KeyFarbbox
        Me.KeyFarbbox.Name = "KeyFarbbox"
        Me.KeyFarbbox.Size = New System.Drawing.Size(138, 22)
        Me.KeyFarbbox.Text = "KeyFarbbox"
        'KeyOrigFarbe
        Me.KeyOrigFarbe.Name = "KeyOrigFarbe"
        Me.KeyOrigFarbe.Size = New System.Drawing.Size(138, 22)
        Me.KeyOrigFarbe.Text = "KeyOrigFarbe"
        'KeyBezMWSt
        Me.KeyBezMWSt.Name = "KeyBezMWSt"
        Me.KeyBezMWSt.Size = New System.Drawing.Size(180, 22)
        Me.KeyBezMWSt.Text = "KeyBezMWSt"
        'CheckDa
        Me.CheckDa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CDein, Me.CDaus})
        Me.CheckDa.Name = "CheckDa"
        Me.CheckDa.Size = New System.Drawing.Size(180, 22)
        Me.CheckDa.Tag = ""
        Me.CheckDa.Text = "checkDa"
        'CDein
        Me.CDein.Enabled = False
        Me.CDein.Name = "CDein"
        Me.CDein.Size = New System.Drawing.Size(106, 22)
        Me.CDein.Tag = ""
        Me.CDein.Text = "CDein"
        'CDaus
        Me.CDaus.Enabled = False
        Me.CDaus.Name = "CDaus"
        Me.CDaus.Size = New System.Drawing.Size(106, 22)
        Me.CDaus.Tag = ""
        Me.CDaus.Text = "CDaus"
        'WarnKeinGeld
        Me.WarnKeinGeld.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KGein, Me.KGaus})
        Me.WarnKeinGeld.Name = "WarnKeinGeld"
        Me.WarnKeinGeld.Size = New System.Drawing.Size(180, 22)
        Me.WarnKeinGeld.Tag = "64"
        Me.WarnKeinGeld.Text = "WarnKeinGeld"
        'KGein
        Me.KGein.Enabled = False
        Me.KGein.Name = "KGein"
        Me.KGein.Size = New System.Drawing.Size(106, 22)
        Me.KGein.Tag = ""
        Me.KGein.Text = "KGein"
        'KGaus
        Me.KGaus.Enabled = False
        Me.KGaus.Name = "KGaus"
        Me.KGaus.Size = New System.Drawing.Size(106, 22)
        Me.KGaus.Tag = ""
        Me.KGaus.Text = "KGaus"
        'OrigSize
        Me.OrigSize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Voll, Me.Org})
        Me.OrigSize.Name = "OrigSize"
        Me.OrigSize.Size = New System.Drawing.Size(180, 22)
        Me.OrigSize.Tag = "63"
        Me.OrigSize.Text = "OrigSize"
        'Voll
        Me.Voll.Name = "Voll"
        Me.Voll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Voll.Size = New System.Drawing.Size(129, 22)
        Me.Voll.Tag = ""
        Me.Voll.Text = "voll"
        'Org
        Me.Org.Name = "Org"
        Me.Org.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.Org.Size = New System.Drawing.Size(129, 22)
        Me.Org.Tag = "67"
        Me.Org.Text = "org"
        'KeyAdresse
        Me.KeyAdresse.Name = "KeyAdresse"
        Me.KeyAdresse.Size = New System.Drawing.Size(180, 22)
        Me.KeyAdresse.Tag = ""
        Me.KeyAdresse.Text = "KeyAdresse"
        'KeyBackup
        Me.KeyBackup.Name = "KeyBackup"
        Me.KeyBackup.Size = New System.Drawing.Size(180, 22)
        Me.KeyBackup.Tag = ""
        Me.KeyBackup.Text = "KeyBackup"
        'KeyPasswort
        Me.KeyPasswort.Enabled = False
        Me.KeyPasswort.Name = "KeyPasswort"
        Me.KeyPasswort.Size = New System.Drawing.Size(180, 22)
        Me.KeyPasswort.Tag = ""
        Me.KeyPasswort.Text = "KeyPasswort"
        'KeyNetzwerk
        Me.KeyNetzwerk.Enabled = False
        Me.KeyNetzwerk.Name = "KeyNetzwerk"
        Me.KeyNetzwerk.Size = New System.Drawing.Size(180, 22)
        Me.KeyNetzwerk.Text = "KeyNetzwerk"
        'KeyCalc
        Me.KeyCalc.Name = "KeyCalc"
        Me.KeyCalc.Size = New System.Drawing.Size(180, 22)
        Me.KeyCalc.Tag = ""
        Me.KeyCalc.Text = "keyCalc"
        'KeyTeamViewerToolStripMenuItem
        Me.KeyTeamViewerToolStripMenuItem.Name = "KeyTeamViewerToolStripMenuItem"
        Me.KeyTeamViewerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.KeyTeamViewerToolStripMenuItem.Text = "keyTeamViewer"
        'Buecher
        Me.Buecher.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyNeuesB, Me.KeyBuchT, Me.ToolStripSeparator2, Me.KeyBuchL})
        Me.Buecher.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Buecher.Name = "Buecher"
        Me.Buecher.Size = New System.Drawing.Size(59, 20)
        Me.Buecher.Text = "Buecher"
        'KeyNeuesB
        Me.KeyNeuesB.Enabled = False
        Me.KeyNeuesB.Name = "KeyNeuesB"
        Me.KeyNeuesB.Size = New System.Drawing.Size(130, 22)
        Me.KeyNeuesB.Text = "KeyNeuesB"
        'KeyBuchT
        Me.KeyBuchT.Enabled = False
        Me.KeyBuchT.Name = "KeyBuchT"
        Me.KeyBuchT.Size = New System.Drawing.Size(130, 22)
        Me.KeyBuchT.Text = "KeyBuchT"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(127, 6)
        'KeyBuchL
        Me.KeyBuchL.Name = "KeyBuchL"
        Me.KeyBuchL.Size = New System.Drawing.Size(130, 22)
        Me.KeyBuchL.Text = "KeyBuchL"
        'Extras
        Me.Extras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyHelp, Me.Keywww, Me.KeyMail, Me.KeyRegister, Me.KeyRegSchlEin, Me.KeyUpdate})
        Me.Extras.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Extras.Name = "Extras"
        Me.Extras.Size = New System.Drawing.Size(25, 20)
        Me.Extras.Text = "?"
        'KeyHelp
        Me.KeyHelp.Name = "KeyHelp"
        Me.KeyHelp.Size = New System.Drawing.Size(148, 22)
        Me.KeyHelp.Text = "KeyHelp"
        'Keywww
        Me.Keywww.Name = "Keywww"
        Me.Keywww.Size = New System.Drawing.Size(148, 22)
        Me.Keywww.Text = "Keywww"
        'KeyMail
        Me.KeyMail.Name = "KeyMail"
        Me.KeyMail.Size = New System.Drawing.Size(148, 22)
        Me.KeyMail.Text = "keyMail"
        'KeyRegister
        Me.KeyRegister.Name = "KeyRegister"
        Me.KeyRegister.Size = New System.Drawing.Size(148, 22)
        Me.KeyRegister.Text = "KeyRegister"
        'KeyRegSchlEin
        Me.KeyRegSchlEin.Name = "KeyRegSchlEin"
        Me.KeyRegSchlEin.Size = New System.Drawing.Size(148, 22)
        Me.KeyRegSchlEin.Text = "KeyRegSchlEin"
        'KeyUpdate
        Me.KeyUpdate.Name = "KeyUpdate"
        Me.KeyUpdate.Size = New System.Drawing.Size(148, 22)
        Me.KeyUpdate.Text = "Update"
        'LblDatum
        Me.LblDatum.AutoSize = True
        Me.LblDatum.Location = New System.Drawing.Point(949, 40)
        Me.LblDatum.Name = "LblDatum"
        Me.LblDatum.Size = New System.Drawing.Size(52, 13)
        Me.LblDatum.TabIndex = 13
        Me.LblDatum.Text = "LblDatum"
        Me.LblDatum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LblName1und2
        Me.LblName1und2.AutoSize = True
        Me.LblName1und2.BackColor = System.Drawing.Color.Transparent
        Me.LblName1und2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblName1und2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName1und2.ForeColor = System.Drawing.Color.Maroon
        Me.LblName1und2.Location = New System.Drawing.Point(12, 34)
        Me.LblName1und2.Name = "LblName1und2"
        Me.LblName1und2.Size = New System.Drawing.Size(79, 13)
        Me.LblName1und2.TabIndex = 15
        Me.LblName1und2.Text = "LblName1und2"
        'LblAdresse
        Me.LblAdresse.AutoSize = True
        Me.LblAdresse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblAdresse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAdresse.ForeColor = System.Drawing.Color.Maroon
        Me.LblAdresse.Location = New System.Drawing.Point(12, 48)
        Me.LblAdresse.Name = "LblAdresse"
        Me.LblAdresse.Size = New System.Drawing.Size(59, 13)
        Me.LblAdresse.TabIndex = 16
        Me.LblAdresse.Text = "LblAdresse"
        'LblBestand
        Me.LblBestand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblBestand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBestand.ForeColor = System.Drawing.Color.Green
        Me.LblBestand.Location = New System.Drawing.Point(759, 471)
        Me.LblBestand.Name = "LblBestand"
        Me.LblBestand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblBestand.Size = New System.Drawing.Size(238, 20)
        Me.LblBestand.TabIndex = 17
        Me.LblBestand.Text = "Bestand:  1.539,10 $"
        Me.LblBestand.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LblDB
        Me.LblDB.AutoSize = True
        Me.LblDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblDB.Location = New System.Drawing.Point(499, 46)
        Me.LblDB.Name = "LblDB"
        Me.LblDB.Size = New System.Drawing.Size(36, 13)
        Me.LblDB.TabIndex = 18
        Me.LblDB.Text = "LblDB"
        Me.LblDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblDB.Visible = False
        'G1
        Me.G1.AllowUserToAddRows = False
        Me.G1.AllowUserToDeleteRows = False
        Me.G1.AllowUserToResizeRows = False
        Me.G1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.G1.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.G1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.G1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.G1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.G1.DefaultCellStyle = DataGridViewCellStyle2
        Me.G1.Location = New System.Drawing.Point(13, 66)
        Me.G1.MultiSelect = False
        Me.G1.Name = "G1"
        Me.G1.ReadOnly = True
        Me.G1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.G1.RowHeadersVisible = False
        Me.G1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.G1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.G1.ShowEditingIcon = False
        Me.G1.Size = New System.Drawing.Size(984, 399)
        Me.G1.TabIndex = 50
        'Column0
        Me.Column0.DataPropertyName = "ID"
        Me.Column0.HeaderText = "Column0"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column1
        Me.Column1.DataPropertyName = "DatumB"
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column2
        Me.Column2.DataPropertyName = "lfdNr"
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column3
        Me.Column3.DataPropertyName = "text"
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        'Column4
        Me.Column4.DataPropertyName = "Text2"
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column5
        Me.Column5.DataPropertyName = "tax"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column6
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column7
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column8
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Column9
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column9.HeaderText = "Column9"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'hlpCHMlocal
        Me.hlpCHMlocal.HelpNamespace = ""
        Me.hlpCHMlocal.Tag = "1001"
        'MenuStrip2
        Me.MenuStrip2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip2.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.hlpCHMlocal.SetHelpString(Me.MenuStrip2, "")
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KeyBuchw})
        Me.MenuStrip2.Location = New System.Drawing.Point(796, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.hlpCHMlocal.SetShowHelp(Me.MenuStrip2, False)
        Me.MenuStrip2.Size = New System.Drawing.Size(202, 24)
        Me.MenuStrip2.TabIndex = 51
        Me.MenuStrip2.Text = "MenuStrip2"
        'KeyBuchw
        Me.KeyBuchw.Enabled = False
        Me.KeyBuchw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBuchw.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.KeyBuchw.Name = "KeyBuchw"
        Me.KeyBuchw.Size = New System.Drawing.Size(70, 20)
        Me.KeyBuchw.Text = "KeyBuchw"
        'Data1
        Me.Data1.DataSetName = "Data1"
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(254, 510)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(123, 14)
        Me.ProgressBar1.TabIndex = 20
        Me.ProgressBar1.Visible = False
        'LblWait
        Me.LblWait.BackColor = System.Drawing.Color.Transparent
        Me.LblWait.Location = New System.Drawing.Point(255, 495)
        Me.LblWait.Name = "LblWait"
        Me.LblWait.Size = New System.Drawing.Size(121, 15)
        Me.LblWait.TabIndex = 21
        Me.LblWait.Tag = ""
        Me.LblWait.Text = "Label3"
        Me.LblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblWait.Visible = False
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Khaki
        Me.GroupBox1.Controls.Add(Me.LblCanImport)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CmdImport)
        Me.GroupBox1.Controls.Add(Me.LblFullPfad)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CmdWeiter1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 537)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 300)
        Me.GroupBox1.TabIndex = 52
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Tag = ""
        Me.GroupBox1.Text = "Neues Buch anlegen # 1"
        Me.GroupBox1.Visible = False
        'LblCanImport
        Me.LblCanImport.Location = New System.Drawing.Point(23, 125)
        Me.LblCanImport.Name = "LblCanImport"
        Me.LblCanImport.Size = New System.Drawing.Size(329, 82)
        Me.LblCanImport.TabIndex = 6
        Me.LblCanImport.Tag = ""
        Me.LblCanImport.Text = "LblCanImport"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(-283, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 4
        'CmdImport
        Me.CmdImport.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmdImport.Location = New System.Drawing.Point(23, 235)
        Me.CmdImport.Name = "CmdImport"
        Me.CmdImport.Size = New System.Drawing.Size(164, 46)
        Me.CmdImport.TabIndex = 3
        Me.CmdImport.Tag = ""
        Me.CmdImport.Text = "CmdImport"
        Me.CmdImport.UseVisualStyleBackColor = False
        'LblFullPfad
        Me.LblFullPfad.Location = New System.Drawing.Point(20, 67)
        Me.LblFullPfad.Name = "LblFullPfad"
        Me.LblFullPfad.Size = New System.Drawing.Size(332, 69)
        Me.LblFullPfad.TabIndex = 2
        Me.LblFullPfad.Text = "LblFullPfad"
        Me.LblFullPfad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label3
        Me.Label3.Location = New System.Drawing.Point(20, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(332, 21)
        Me.Label3.TabIndex = 1
        Me.Label3.Tag = ""
        Me.Label3.Text = "Es befinden sich keine Buecher in dem Verszeichnis:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'CmdWeiter1
        Me.CmdWeiter1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmdWeiter1.Location = New System.Drawing.Point(199, 235)
        Me.CmdWeiter1.Name = "CmdWeiter1"
        Me.CmdWeiter1.Size = New System.Drawing.Size(164, 46)
        Me.CmdWeiter1.TabIndex = 0
        Me.CmdWeiter1.Tag = ""
        Me.CmdWeiter1.Text = "CmdWeiter1"
        Me.CmdWeiter1.UseVisualStyleBackColor = False
        'ReSize2
        Me.ReSize2.About = Nothing
        Me.ReSize2.AutoCenterFormOnLoad = True
        Me.ReSize2.Enabled = True
        Me.ReSize2.HostContainer = Me
        Me.ReSize2.InitialHostContainerHeight = 537.0R
        Me.ReSize2.InitialHostContainerWidth = 1008.0R
        Me.ReSize2.Tag = Nothing
        'GroupBox4
        Me.GroupBox4.BackColor = System.Drawing.Color.Orange
        Me.GroupBox4.Controls.Add(Me.TbTitel)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.TbDBname)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.CmdMakeDB)
        Me.GroupBox4.Location = New System.Drawing.Point(240, 530)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(380, 300)
        Me.GroupBox4.TabIndex = 54
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Tag = ""
        Me.GroupBox4.Text = "Neues Buch anlegen # 4"
        Me.GroupBox4.Visible = False
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.Color.Khaki
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.TbMail)
        Me.GroupBox2.Controls.Add(Me.LblMail)
        Me.GroupBox2.Controls.Add(Me.TbORT)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.LblOrt)
        Me.GroupBox2.Controls.Add(Me.TbPLZ)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Lblplz)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.LblStreet)
        Me.GroupBox2.Controls.Add(Me.TbStreet)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.LblName2)
        Me.GroupBox2.Controls.Add(Me.TbName2)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.LblName1)
        Me.GroupBox2.Controls.Add(Me.TbName1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.CmdWeiter2)
        Me.GroupBox2.Location = New System.Drawing.Point(194, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 315)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = ""
        Me.GroupBox2.Text = "Neues Buch anlegen # 2"
        Me.GroupBox2.Visible = False
        'Label1
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(94, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 11)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "*"
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.Color.Goldenrod
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Red
        Me.GroupBox3.Location = New System.Drawing.Point(8, 226)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(356, 73)
        Me.GroupBox3.TabIndex = 26
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GroupBox3"
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Orange
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(332, 46)
        Me.Label6.TabIndex = 7
        Me.Label6.Tag = ""
        Me.Label6.Text = "Label6"
        'TbMail
        Me.TbMail.Location = New System.Drawing.Point(116, 108)
        Me.TbMail.MaxLength = 100
        Me.TbMail.Name = "TbMail"
        Me.TbMail.Size = New System.Drawing.Size(192, 20)
        Me.TbMail.TabIndex = 2
        'LblMail
        Me.LblMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMail.Location = New System.Drawing.Point(23, 106)
        Me.LblMail.Name = "LblMail"
        Me.LblMail.Size = New System.Drawing.Size(61, 20)
        Me.LblMail.TabIndex = 23
        Me.LblMail.Tag = "L8"
        Me.LblMail.Text = "mail"
        Me.LblMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TbORT
        Me.TbORT.Location = New System.Drawing.Point(116, 159)
        Me.TbORT.MaxLength = 20
        Me.TbORT.Name = "TbORT"
        Me.TbORT.Size = New System.Drawing.Size(167, 20)
        Me.TbORT.TabIndex = 4
        'Label17
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(94, 159)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 11)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "*"
        'LblOrt
        Me.LblOrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOrt.Location = New System.Drawing.Point(23, 157)
        Me.LblOrt.Name = "LblOrt"
        Me.LblOrt.Size = New System.Drawing.Size(61, 20)
        Me.LblOrt.TabIndex = 20
        Me.LblOrt.Tag = "L7"
        Me.LblOrt.Text = "ort"
        Me.LblOrt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TbPLZ
        Me.TbPLZ.Location = New System.Drawing.Point(116, 188)
        Me.TbPLZ.MaxLength = 10
        Me.TbPLZ.Name = "TbPLZ"
        Me.TbPLZ.Size = New System.Drawing.Size(58, 20)
        Me.TbPLZ.TabIndex = 5
        'Label16
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(94, 188)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 11)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "*"
        'Lblplz
        Me.Lblplz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblplz.Location = New System.Drawing.Point(23, 187)
        Me.Lblplz.Name = "Lblplz"
        Me.Lblplz.Size = New System.Drawing.Size(61, 20)
        Me.Lblplz.TabIndex = 17
        Me.Lblplz.Tag = "L6"
        Me.Lblplz.Text = "plz"
        Me.Lblplz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label13
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(94, 132)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 11)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "*"
        'LblStreet
        Me.LblStreet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblStreet.Location = New System.Drawing.Point(23, 133)
        Me.LblStreet.Name = "LblStreet"
        Me.LblStreet.Size = New System.Drawing.Size(61, 20)
        Me.LblStreet.TabIndex = 15
        Me.LblStreet.Tag = "L5"
        Me.LblStreet.Text = "strasse"
        Me.LblStreet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TbStreet
        Me.TbStreet.Location = New System.Drawing.Point(116, 134)
        Me.TbStreet.MaxLength = 30
        Me.TbStreet.Name = "TbStreet"
        Me.TbStreet.Size = New System.Drawing.Size(192, 20)
        Me.TbStreet.TabIndex = 3
        'Label11
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(94, 79)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 11)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "*"
        'LblName2
        Me.LblName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName2.Location = New System.Drawing.Point(23, 80)
        Me.LblName2.Name = "LblName2"
        Me.LblName2.Size = New System.Drawing.Size(61, 20)
        Me.LblName2.TabIndex = 12
        Me.LblName2.Tag = "L4"
        Me.LblName2.Text = "Name 2"
        Me.LblName2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TbName2
        Me.TbName2.Location = New System.Drawing.Point(116, 81)
        Me.TbName2.MaxLength = 30
        Me.TbName2.Name = "TbName2"
        Me.TbName2.Size = New System.Drawing.Size(192, 20)
        Me.TbName2.TabIndex = 1
        'Label10
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(94, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 11)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "*"
        'LblName1
        Me.LblName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName1.Location = New System.Drawing.Point(23, 54)
        Me.LblName1.Name = "LblName1"
        Me.LblName1.Size = New System.Drawing.Size(61, 20)
        Me.LblName1.TabIndex = 9
        Me.LblName1.Tag = "L3"
        Me.LblName1.Text = "Name 1"
        Me.LblName1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TbName1
        Me.TbName1.Location = New System.Drawing.Point(116, 53)
        Me.TbName1.MaxLength = 30
        Me.TbName1.Name = "TbName1"
        Me.TbName1.Size = New System.Drawing.Size(192, 20)
        Me.TbName1.TabIndex = 0
        'Label8
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(6, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 11)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "*"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(-283, 139)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 13)
        Me.Label7.TabIndex = 4
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(349, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Tag = "L55"
        Me.Label9.Text = "Die mit einem Stern gekennzeichneten Felder müssen ausgefüllt werden."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CmdWeiter2
        Me.CmdWeiter2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmdWeiter2.Location = New System.Drawing.Point(244, 188)
        Me.CmdWeiter2.Name = "CmdWeiter2"
        Me.CmdWeiter2.Size = New System.Drawing.Size(128, 31)
        Me.CmdWeiter2.TabIndex = 6
        Me.CmdWeiter2.Tag = ""
        Me.CmdWeiter2.Text = "CmdWeiter2"
        Me.CmdWeiter2.UseVisualStyleBackColor = False
        'TbTitel
        Me.TbTitel.Location = New System.Drawing.Point(93, 145)
        Me.TbTitel.MaxLength = 25
        Me.TbTitel.Name = "TbTitel"
        Me.TbTitel.Size = New System.Drawing.Size(192, 20)
        Me.TbTitel.TabIndex = 8
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(239, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = ".Cdb"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'TbDBname
        Me.TbDBname.Location = New System.Drawing.Point(93, 80)
        Me.TbDBname.MaxLength = 15
        Me.TbDBname.Name = "TbDBname"
        Me.TbDBname.Size = New System.Drawing.Size(133, 20)
        Me.TbDBname.TabIndex = 7
        'Label30
        Me.Label30.Location = New System.Drawing.Point(26, 109)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(329, 21)
        Me.Label30.TabIndex = 6
        Me.Label30.Tag = ""
        Me.Label30.Text = "Buchtitel"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(-283, 139)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(0, 13)
        Me.Label31.TabIndex = 4
        'Label32
        Me.Label32.Location = New System.Drawing.Point(20, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(332, 25)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Label32"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Label33
        Me.Label33.BackColor = System.Drawing.Color.Red
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label33.Location = New System.Drawing.Point(20, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(332, 21)
        Me.Label33.TabIndex = 1
        Me.Label33.Tag = ""
        Me.Label33.Text = "Datenbank wird erstellt"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'CmdMakeDB
        Me.CmdMakeDB.AutoSize = True
        Me.CmdMakeDB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmdMakeDB.Location = New System.Drawing.Point(224, 250)
        Me.CmdMakeDB.Name = "CmdMakeDB"
        Me.CmdMakeDB.Size = New System.Drawing.Size(128, 31)
        Me.CmdMakeDB.TabIndex = 9
        Me.CmdMakeDB.Tag = ""
        Me.CmdMakeDB.Text = "CmdMakeDB"
        Me.CmdMakeDB.UseVisualStyleBackColor = False
        'List1
        Me.List1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(22, 113)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(233, 238)
        Me.List1.TabIndex = 61
        Me.List1.TabStop = False
        Me.List1.Visible = False
        'TxtLfNr
        Me.TxtLfNr.Location = New System.Drawing.Point(97, 471)
        Me.TxtLfNr.Name = "TxtLfNr"
        Me.TxtLfNr.Size = New System.Drawing.Size(60, 20)
        Me.TxtLfNr.TabIndex = 59
        Me.TxtLfNr.Visible = False
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(94, 455)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 57
        Me.Label14.Tag = ""
        Me.Label14.Text = "Label14"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        'DT1
        Me.DT1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DT1.Location = New System.Drawing.Point(12, 471)
        Me.DT1.Name = "DT1"
        Me.DT1.Size = New System.Drawing.Size(78, 20)
        Me.DT1.TabIndex = 58
        Me.DT1.Visible = False
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 455)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 59
        Me.Label15.Tag = ""
        Me.Label15.Text = "Label15"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Visible = False
        'CmdSave
        Me.CmdSave.BackColor = System.Drawing.Color.Silver
        Me.CmdSave.Location = New System.Drawing.Point(387, 495)
        Me.CmdSave.Name = "CmdSave"
        Me.CmdSave.Size = New System.Drawing.Size(110, 30)
        Me.CmdSave.TabIndex = 1
        Me.CmdSave.Tag = "j002"
        Me.CmdSave.Text = "CmdSave"
        Me.CmdSave.UseVisualStyleBackColor = False
        Me.CmdSave.Visible = False
        'TxtBeschreibung
        Me.TxtBeschreibung.Location = New System.Drawing.Point(163, 471)
        Me.TxtBeschreibung.MaxLength = 50
        Me.TxtBeschreibung.Name = "TxtBeschreibung"
        Me.TxtBeschreibung.Size = New System.Drawing.Size(233, 20)
        Me.TxtBeschreibung.TabIndex = 60
        Me.TxtBeschreibung.Visible = False
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(160, 455)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Tag = ""
        Me.Label18.Text = "TxtBeschreibung"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label18.Visible = False
        'TxtKateg
        Me.TxtKateg.Location = New System.Drawing.Point(402, 471)
        Me.TxtKateg.MaxLength = 50
        Me.TxtKateg.Name = "TxtKateg"
        Me.TxtKateg.Size = New System.Drawing.Size(129, 20)
        Me.TxtKateg.TabIndex = 62
        Me.TxtKateg.Visible = False
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(399, 455)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 64
        Me.Label19.Tag = ""
        Me.Label19.Text = "TxtKateg"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label19.Visible = False
        'TxtVat
        Me.TxtVat.Location = New System.Drawing.Point(537, 471)
        Me.TxtVat.Name = "TxtVat"
        Me.TxtVat.Size = New System.Drawing.Size(35, 20)
        Me.TxtVat.TabIndex = 64
        Me.TxtVat.Visible = False
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(537, 455)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 66
        Me.Label20.Tag = ""
        Me.Label20.Text = "TxtVat"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Visible = False
        'TxtEingang
        Me.TxtEingang.Location = New System.Drawing.Point(626, 471)
        Me.TxtEingang.Name = "TxtEingang"
        Me.TxtEingang.Size = New System.Drawing.Size(110, 20)
        Me.TxtEingang.TabIndex = 65
        Me.TxtEingang.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtEingang.Visible = False
        'TxtAusgang
        Me.TxtAusgang.Location = New System.Drawing.Point(759, 471)
        Me.TxtAusgang.Name = "TxtAusgang"
        Me.TxtAusgang.Size = New System.Drawing.Size(110, 20)
        Me.TxtAusgang.TabIndex = 66
        Me.TxtAusgang.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtAusgang.Visible = False
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(683, 455)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 13)
        Me.Label21.TabIndex = 69
        Me.Label21.Tag = ""
        Me.Label21.Text = "TxtEingang"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Visible = False
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(813, 455)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 70
        Me.Label22.Tag = ""
        Me.Label22.Text = "TxtAusgang"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.Visible = False
        'List2
        Me.List2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List2.FormattingEnabled = True
        Me.List2.Location = New System.Drawing.Point(664, 113)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(129, 238)
        Me.List2.TabIndex = 63
        Me.List2.TabStop = False
        Me.List2.Visible = False
        'Lid
        Me.Lid.Location = New System.Drawing.Point(875, 479)
        Me.Lid.Name = "Lid"
        Me.Lid.Size = New System.Drawing.Size(19, 13)
        Me.Lid.TabIndex = 71
        Me.Lid.Visible = False
        'g2
        Me.g2.AllowUserToAddRows = False
        Me.g2.AllowUserToDeleteRows = False
        Me.g2.AllowUserToResizeColumns = False
        Me.g2.AllowUserToResizeRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.g2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.g2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.g2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Pfad, Me.Column11, Me.Column12, Me.Freigabe})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.g2.DefaultCellStyle = DataGridViewCellStyle9
        Me.g2.Location = New System.Drawing.Point(639, 376)
        Me.g2.MultiSelect = False
        Me.g2.Name = "g2"
        Me.g2.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.g2.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.g2.RowHeadersVisible = False
        Me.g2.RowTemplate.Height = 23
        Me.g2.ShowEditingIcon = False
        Me.g2.Size = New System.Drawing.Size(351, 47)
        Me.g2.TabIndex = 72
        Me.g2.Visible = False
        'Column10
        Me.Column10.HeaderText = "ID"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Visible = False
        Me.Column10.Width = 43
        'Pfad
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Pfad.DefaultCellStyle = DataGridViewCellStyle11
        Me.Pfad.HeaderText = "Pfad"
        Me.Pfad.Name = "Pfad"
        Me.Pfad.ReadOnly = True
        Me.Pfad.Width = 5
        'Column11
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column11.HeaderText = "Name"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 5
        'Column12
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column12.HeaderText = "Rest"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 5
        'Freigabe
        Me.Freigabe.HeaderText = "Freigabe"
        Me.Freigabe.Name = "Freigabe"
        Me.Freigabe.ReadOnly = True
        Me.Freigabe.Visible = False
        Me.Freigabe.Width = 73
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(370, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(297, 303)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        'WebBrowser1
        Me.WebBrowser1.Location = New System.Drawing.Point(759, 869)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(92, 61)
        Me.WebBrowser1.TabIndex = 73
        Me.WebBrowser1.Visible = False
        'GPLanguage
        Me.GPLanguage.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GPLanguage.Controls.Add(Me.LblFGS)
        Me.GPLanguage.Controls.Add(Me.CBLanguage)
        Me.GPLanguage.Controls.Add(Me.LblWelcome)
        Me.GPLanguage.Controls.Add(Me.ButLangSave)
        Me.GPLanguage.ForeColor = System.Drawing.Color.White
        Me.GPLanguage.Location = New System.Drawing.Point(639, 530)
        Me.GPLanguage.Name = "GPLanguage"
        Me.GPLanguage.Size = New System.Drawing.Size(380, 315)
        Me.GPLanguage.TabIndex = 74
        Me.GPLanguage.TabStop = False
        Me.GPLanguage.Text = "Select Language"
        Me.GPLanguage.Visible = False
        'LblFGS
        Me.LblFGS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFGS.ForeColor = System.Drawing.Color.White
        Me.LblFGS.Location = New System.Drawing.Point(20, 46)
        Me.LblFGS.Name = "LblFGS"
        Me.LblFGS.Size = New System.Drawing.Size(346, 31)
        Me.LblFGS.TabIndex = 4
        Me.LblFGS.Tag = ""
        Me.LblFGS.Text = "Label5"
        Me.LblFGS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'CBLanguage
        Me.CBLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBLanguage.FormattingEnabled = True
        Me.CBLanguage.Location = New System.Drawing.Point(109, 86)
        Me.CBLanguage.Name = "CBLanguage"
        Me.CBLanguage.Size = New System.Drawing.Size(163, 28)
        Me.CBLanguage.TabIndex = 3
        'LblWelcome
        Me.LblWelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWelcome.ForeColor = System.Drawing.Color.White
        Me.LblWelcome.Location = New System.Drawing.Point(16, 20)
        Me.LblWelcome.Name = "LblWelcome"
        Me.LblWelcome.Size = New System.Drawing.Size(346, 31)
        Me.LblWelcome.TabIndex = 2
        Me.LblWelcome.Tag = ""
        Me.LblWelcome.Text = "LblWelcome"
        Me.LblWelcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ButLangSave
        Me.ButLangSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButLangSave.ForeColor = System.Drawing.Color.Black
        Me.ButLangSave.Location = New System.Drawing.Point(246, 254)
        Me.ButLangSave.Name = "ButLangSave"
        Me.ButLangSave.Size = New System.Drawing.Size(115, 29)
        Me.ButLangSave.TabIndex = 1
        Me.ButLangSave.Text = "ButLangSave"
        Me.ButLangSave.UseVisualStyleBackColor = False
        'Frm01Main
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(203, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 537)
        Me.Controls.Add(Me.GPLanguage)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.g2)
        Me.Controls.Add(Me.Lid)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtAusgang)
        Me.Controls.Add(Me.TxtEingang)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtVat)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtKateg)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtBeschreibung)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DT1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtLfNr)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip2)
        Me.Controls.Add(Me.LblWait)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LblDB)
        Me.Controls.Add(Me.LblBestand)
        Me.Controls.Add(Me.LblAdresse)
        Me.Controls.Add(Me.LblName1und2)
        Me.Controls.Add(Me.LblDatum)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdNew)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.CmdDel)
        Me.Controls.Add(Me.CmdPrint)
        Me.Controls.Add(Me.CmdSuch)
        Me.Controls.Add(Me.CmdAnna)
        Me.Controls.Add(Me.LblBooktitel)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmdSave)
        Me.Controls.Add(Me.G1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Frm01Main"
        Me.hlpCHMlocal.SetShowHelp(Me, True)
        Me.ShowIcon = False
        Me.Text = "Frm01Main"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.G1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        CType(Me.Data1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.g2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPLanguage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
