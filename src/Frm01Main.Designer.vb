<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm01Main
    Inherits System.Windows.Forms.Form

    Private SumRest As String
    Private LastNr As String
    Private LastDay As String
    Private a As Integer
    Private b As Integer
    Private c As Integer
    Private d As Integer
    Private e As Integer
    Private g As Integer
    Private h As Integer
    Private f As Integer
    Private k As Integer
    Private j As Integer
    Private l As Integer
    Private m As Integer
    Private ANZ As Integer

    Private components As System.ComponentModel.IContainer

    Friend WithEvents ReSize1 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents LblBooktitel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
    Friend WithEvents CmdNew As System.Windows.Forms.Button
    Friend WithEvents CmdEdit As System.Windows.Forms.Button
    Friend WithEvents CmdDel As System.Windows.Forms.Button
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents CmdSuch As System.Windows.Forms.Button
    Friend WithEvents CmdAnna As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents keyDatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents keyZubehoer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Buecher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Extras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KeyExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents keyLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyDeu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyEng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyItal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeySerb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyThai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyFrench As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeySpain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyTurk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyNorge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeySweden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyRus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyCurr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyStand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyEuro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyDollar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyBth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyEngland As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeySwiss As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyAussi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyDanmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyRuss As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyTurkey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyJapan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyChina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyOhne As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckDa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDein As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CDaus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WarnKeinGeld As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KGein As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KGaus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrigSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Voll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Org As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyAdresse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyPasswort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyNeuesB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyBuchT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KeyBuchL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyRegSchlEin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblDatum As System.Windows.Forms.Label
    Friend WithEvents LblAdresse As System.Windows.Forms.Label
    Friend WithEvents LblName1und2 As System.Windows.Forms.Label
    Friend WithEvents LblBestand As System.Windows.Forms.Label
    Friend WithEvents LblDB As System.Windows.Forms.Label
    Friend WithEvents G1 As System.Windows.Forms.DataGridView
    Friend WithEvents hlpCHMlocal As System.Windows.Forms.HelpProvider
    Friend WithEvents Data1 As System.Data.DataSet
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LblWait As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents KeyBuchw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdWeiter1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmdImport As System.Windows.Forms.Button
    Friend WithEvents LblFullPfad As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblCanImport As System.Windows.Forms.Label
    Friend WithEvents ReSize2 As LarcomAndYoung.Windows.Forms.ReSize
    Friend WithEvents KeyNether As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents CmdMakeDB As System.Windows.Forms.Button
    Friend WithEvents TbTitel As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TbDBname As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TbMail As System.Windows.Forms.TextBox
    Friend WithEvents LblMail As System.Windows.Forms.Label
    Friend WithEvents TbORT As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LblOrt As System.Windows.Forms.Label
    Friend WithEvents TbPLZ As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Lblplz As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblStreet As System.Windows.Forms.Label
    Friend WithEvents TbStreet As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblName2 As System.Windows.Forms.Label
    Friend WithEvents TbName2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblName1 As System.Windows.Forms.Label
    Friend WithEvents TbName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CmdWeiter2 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtLfNr As System.Windows.Forms.TextBox
    Friend WithEvents DT1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CmdSave As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtBeschreibung As System.Windows.Forms.TextBox
    Friend WithEvents TxtKateg As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtVat As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtEingang As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TxtAusgang As System.Windows.Forms.TextBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Lid As System.Windows.Forms.Label
    Friend WithEvents KeyArabic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyLanguChina As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyKorea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyLanguJapan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Keywww As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyBezMWSt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyNetzwerk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KeyImport2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyLockData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents KeyFarbe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyFarbbox As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyOrigFarbe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents g2 As System.Windows.Forms.DataGridView
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pfad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Freigabe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KeyUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyTeamViewerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents GPLanguage As System.Windows.Forms.GroupBox
    Friend WithEvents ButLangSave As System.Windows.Forms.Button
    Friend WithEvents LblWelcome As System.Windows.Forms.Label
    Friend WithEvents CBLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents LblFGS As System.Windows.Forms.Label
End Class
