Option Strict Off
Imports System.Threading
Imports System.Security.Cryptography


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim ListViewItem1 As System.Windows.Forms.ListViewItem
		Dim ListViewItem2 As System.Windows.Forms.ListViewItem
		Dim ListViewItem3 As System.Windows.Forms.ListViewItem
		Dim ListViewItem4 As System.Windows.Forms.ListViewItem
		Dim ListViewItem5 As System.Windows.Forms.ListViewItem
		Dim ListViewItem6 As System.Windows.Forms.ListViewItem
		Dim ListViewItem7 As System.Windows.Forms.ListViewItem
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		ListViewItem1 = New System.Windows.Forms.ListViewItem("Grundeinstellung")
		ListViewItem2 = New System.Windows.Forms.ListViewItem("Variablen")
		ListViewItem3 = New System.Windows.Forms.ListViewItem("Seiten")
		ListViewItem4 = New System.Windows.Forms.ListViewItem("Grafiken")
		ListViewItem5 = New System.Windows.Forms.ListViewItem("Sounds")
		ListViewItem6 = New System.Windows.Forms.ListViewItem("Archive")
		ListViewItem7 = New System.Windows.Forms.ListViewItem("Rezepte")
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Button7 = New System.Windows.Forms.Button()
		Me.Button4 = New System.Windows.Forms.Button()
		Me.Button3 = New System.Windows.Forms.Button()
		Me.Button27 = New System.Windows.Forms.Button()
		Me.Button26 = New System.Windows.Forms.Button()
		Me.Button5 = New System.Windows.Forms.Button()
		Me.Button6 = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.Button1 = New System.Windows.Forms.Button()
		Me.Panel_Grundeinstellung = New System.Windows.Forms.Panel()
		Me.CheckBox10 = New System.Windows.Forms.CheckBox()
		Me.CheckBox11 = New System.Windows.Forms.CheckBox()
		Me.Label22 = New System.Windows.Forms.Label()
		Me.Label23 = New System.Windows.Forms.Label()
		Me.CheckBox6 = New System.Windows.Forms.CheckBox()
		Me.CheckBox5 = New System.Windows.Forms.CheckBox()
		Me.CheckBox4 = New System.Windows.Forms.CheckBox()
		Me.CheckBox3 = New System.Windows.Forms.CheckBox()
		Me.CheckBox2 = New System.Windows.Forms.CheckBox()
		Me.CheckBox1 = New System.Windows.Forms.CheckBox()
		Me.Label19 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.CheckBox9 = New System.Windows.Forms.CheckBox()
		Me.Label156 = New System.Windows.Forms.Label()
		Me.ComboBox36 = New System.Windows.Forms.ComboBox()
		Me.Label151 = New System.Windows.Forms.Label()
		Me.CheckBox8 = New System.Windows.Forms.CheckBox()
		Me.ComboBox1 = New System.Windows.Forms.ComboBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.PictureBox2 = New System.Windows.Forms.PictureBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel22 = New System.Windows.Forms.Panel()
		Me.Button34 = New System.Windows.Forms.Button()
		Me.TextBox35 = New System.Windows.Forms.TextBox()
		Me.Label62 = New System.Windows.Forms.Label()
		Me.ComboBox12 = New System.Windows.Forms.ComboBox()
		Me.Label64 = New System.Windows.Forms.Label()
		Me.Button19 = New System.Windows.Forms.Button()
		Me.Button9 = New System.Windows.Forms.Button()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Panel5 = New System.Windows.Forms.Panel()
		Me.Button23 = New System.Windows.Forms.Button()
		Me.Button24 = New System.Windows.Forms.Button()
		Me.TextBox11 = New System.Windows.Forms.TextBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Button18 = New System.Windows.Forms.Button()
		Me.Button17 = New System.Windows.Forms.Button()
		Me.Button14 = New System.Windows.Forms.Button()
		Me.Button13 = New System.Windows.Forms.Button()
		Me.Button12 = New System.Windows.Forms.Button()
		Me.Button11 = New System.Windows.Forms.Button()
		Me.Panel23 = New System.Windows.Forms.Panel()
		Me.GraphicsPreview = New System.Windows.Forms.PictureBox()
		Me.TextBox54 = New System.Windows.Forms.TextBox()
		Me.Label136 = New System.Windows.Forms.Label()
		Me.Label137 = New System.Windows.Forms.Label()
		Me.TextBox58 = New System.Windows.Forms.TextBox()
		Me.Panel25 = New System.Windows.Forms.Panel()
		Me.Button8 = New System.Windows.Forms.Button()
		Me.TextBox8 = New System.Windows.Forms.TextBox()
		Me.Label20 = New System.Windows.Forms.Label()
		Me.Label21 = New System.Windows.Forms.Label()
		Me.TextBox9 = New System.Windows.Forms.TextBox()
		Me.Panel24 = New System.Windows.Forms.Panel()
		Me.Label145 = New System.Windows.Forms.Label()
		Me.Label144 = New System.Windows.Forms.Label()
		Me.Button51 = New System.Windows.Forms.Button()
		Me.TextBox63 = New System.Windows.Forms.TextBox()
		Me.Label139 = New System.Windows.Forms.Label()
		Me.Label140 = New System.Windows.Forms.Label()
		Me.TextBox64 = New System.Windows.Forms.TextBox()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Panel4 = New System.Windows.Forms.Panel()
		Me.Button22 = New System.Windows.Forms.Button()
		Me.Button21 = New System.Windows.Forms.Button()
		Me.TextBox10 = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Button20 = New System.Windows.Forms.Button()
		Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
		Me.MenuItem1 = New System.Windows.Forms.MenuItem()
		Me.MenuItem5 = New System.Windows.Forms.MenuItem()
		Me.MenuItem6 = New System.Windows.Forms.MenuItem()
		Me.MenuItem11 = New System.Windows.Forms.MenuItem()
		Me.MenuItem7 = New System.Windows.Forms.MenuItem()
		Me.MenuItem8 = New System.Windows.Forms.MenuItem()
		Me.MenuItem10 = New System.Windows.Forms.MenuItem()
		Me.MenuItem12 = New System.Windows.Forms.MenuItem()
		Me.MenuItem2 = New System.Windows.Forms.MenuItem()
		Me.MenuItem13 = New System.Windows.Forms.MenuItem()
		Me.MenuItem14 = New System.Windows.Forms.MenuItem()
		Me.MenuItem15 = New System.Windows.Forms.MenuItem()
		Me.MenuItem16 = New System.Windows.Forms.MenuItem()
		Me.MenuItem27 = New System.Windows.Forms.MenuItem()
		Me.MenuItem3 = New System.Windows.Forms.MenuItem()
		Me.MenuItem22 = New System.Windows.Forms.MenuItem()
		Me.MenuItem9 = New System.Windows.Forms.MenuItem()
		Me.MenuItem19 = New System.Windows.Forms.MenuItem()
		Me.MenuItem21 = New System.Windows.Forms.MenuItem()
		Me.MenuItem20 = New System.Windows.Forms.MenuItem()
		Me.MenuItem23 = New System.Windows.Forms.MenuItem()
		Me.MenuItem24 = New System.Windows.Forms.MenuItem()
		Me.MenuItem17 = New System.Windows.Forms.MenuItem()
		Me.MenuItem33 = New System.Windows.Forms.MenuItem()
		Me.MenuItem4 = New System.Windows.Forms.MenuItem()
		Me.MenuItem30 = New System.Windows.Forms.MenuItem()
		Me.MenuItem31 = New System.Windows.Forms.MenuItem()
		Me.MenuItem32 = New System.Windows.Forms.MenuItem()
		Me.MenuItem18 = New System.Windows.Forms.MenuItem()
		Me.MenuItem26 = New System.Windows.Forms.MenuItem()
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.SndTimer = New System.Windows.Forms.Timer(Me.components)
		Me.AxMediaPlayer2 = New AxMediaPlayer.AxMediaPlayer()
		Me.AxMediaPlayer1 = New AxMediaPlayer.AxMediaPlayer()
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.Shape01 = New System.Windows.Forms.Label()
		Me.Shape02 = New System.Windows.Forms.Label()
		Me.Shape03 = New System.Windows.Forms.Label()
		Me.Panel_Steuerungen = New System.Windows.Forms.Panel()
		Me.Button10 = New System.Windows.Forms.Button()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.TextBox7 = New System.Windows.Forms.TextBox()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.TextBox6 = New System.Windows.Forms.TextBox()
		Me.Button16 = New System.Windows.Forms.Button()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.TextBox5 = New System.Windows.Forms.TextBox()
		Me.Button15 = New System.Windows.Forms.Button()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label18 = New System.Windows.Forms.Label()
		Me.TextBox4 = New System.Windows.Forms.TextBox()
		Me.TextBox13 = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.TextBox3 = New System.Windows.Forms.TextBox()
		Me.ComboBox3 = New System.Windows.Forms.ComboBox()
		Me.ComboBox2 = New System.Windows.Forms.ComboBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Line5 = New System.Windows.Forms.Label()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.RadioButton2 = New System.Windows.Forms.RadioButton()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.RadioButton3 = New System.Windows.Forms.RadioButton()
		Me.RadioButton8 = New System.Windows.Forms.RadioButton()
		Me.RadioButton4 = New System.Windows.Forms.RadioButton()
		Me.RadioButton7 = New System.Windows.Forms.RadioButton()
		Me.RadioButton5 = New System.Windows.Forms.RadioButton()
		Me.RadioButton6 = New System.Windows.Forms.RadioButton()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
		Me.ListView_General = New System.Windows.Forms.ListView()
		Me.NavRightClick_Panel = New System.Windows.Forms.Panel()
		Me.NavRightClick_Label3 = New System.Windows.Forms.Label()
		Me.NavRightClick_Label5 = New System.Windows.Forms.Label()
		Me.NavRightClick_Label4 = New System.Windows.Forms.Label()
		Me.NavRightClick_Label2 = New System.Windows.Forms.Label()
		Me.NavRightClick_Label1 = New System.Windows.Forms.Label()
		Me.DataGridView_General = New System.Windows.Forms.DataGridView()
		Me.Label_DataGridView = New System.Windows.Forms.Label()
		Me.RegistryPanel = New System.Windows.Forms.Panel()
		Me.Button_Reg_TVPLC = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVPLC = New System.Windows.Forms.PictureBox()
		Me.Button_Reg_Del = New System.Windows.Forms.Button()
		Me.Label_Reg_Info = New System.Windows.Forms.Label()
		Me.Button_Reg_Close = New System.Windows.Forms.Button()
		Me.Button_Reg_ALL = New System.Windows.Forms.Button()
		Me.Button_Reg_TVREZ = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVREZ = New System.Windows.Forms.PictureBox()
		Me.Button_Reg_TVARC = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVARC = New System.Windows.Forms.PictureBox()
		Me.Button_Reg_TVAT = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVAT = New System.Windows.Forms.PictureBox()
		Me.Button_Reg_TVP = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVP = New System.Windows.Forms.PictureBox()
		Me.Button_Reg_TVL = New System.Windows.Forms.Button()
		Me.PictureBox_Reg_TVL = New System.Windows.Forms.PictureBox()
		Me.NavGear = New System.Windows.Forms.ListView()
		Me.TreeView_Steuerungen = New System.Windows.Forms.TreeView()
		Me.Panel_Grundeinstellung.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.Panel22.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.Panel5.SuspendLayout()
		Me.Panel23.SuspendLayout()
		CType(Me.GraphicsPreview, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel25.SuspendLayout()
		Me.Panel24.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel4.SuspendLayout()
		CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel_Steuerungen.SuspendLayout()
		Me.NavRightClick_Panel.SuspendLayout()
		CType(Me.DataGridView_General, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.RegistryPanel.SuspendLayout()
		CType(Me.PictureBox_Reg_TVPLC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox_Reg_TVREZ, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox_Reg_TVARC, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox_Reg_TVAT, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox_Reg_TVP, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox_Reg_TVL, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button7
		'
		Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button7.Enabled = False
		Me.Button7.Location = New System.Drawing.Point(49, 1)
		Me.Button7.Name = "Button7"
		Me.Button7.Size = New System.Drawing.Size(25, 25)
		Me.Button7.TabIndex = 104
		Me.ToolTip1.SetToolTip(Me.Button7, "Kopieren")
		'
		'Button4
		'
		Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button4.Enabled = False
		Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
		Me.Button4.Location = New System.Drawing.Point(97, 1)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(25, 25)
		Me.Button4.TabIndex = 38
		Me.ToolTip1.SetToolTip(Me.Button4, "Speichern unter")
		'
		'Button3
		'
		Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button3.Enabled = False
		Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
		Me.Button3.Location = New System.Drawing.Point(73, 1)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(25, 25)
		Me.Button3.TabIndex = 37
		Me.ToolTip1.SetToolTip(Me.Button3, "Speichern")
		'
		'Button27
		'
		Me.Button27.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button27.Enabled = False
		Me.Button27.Image = CType(resources.GetObject("Button27.Image"), System.Drawing.Image)
		Me.Button27.Location = New System.Drawing.Point(200, 1)
		Me.Button27.Name = "Button27"
		Me.Button27.Size = New System.Drawing.Size(25, 25)
		Me.Button27.TabIndex = 56
		Me.ToolTip1.SetToolTip(Me.Button27, "Löschen")
		'
		'Button26
		'
		Me.Button26.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button26.Enabled = False
		Me.Button26.Image = CType(resources.GetObject("Button26.Image"), System.Drawing.Image)
		Me.Button26.Location = New System.Drawing.Point(176, 1)
		Me.Button26.Name = "Button26"
		Me.Button26.Size = New System.Drawing.Size(25, 25)
		Me.Button26.TabIndex = 55
		Me.ToolTip1.SetToolTip(Me.Button26, "Ausschneiden")
		'
		'Button5
		'
		Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button5.Enabled = False
		Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
		Me.Button5.Location = New System.Drawing.Point(152, 1)
		Me.Button5.Name = "Button5"
		Me.Button5.Size = New System.Drawing.Size(25, 25)
		Me.Button5.TabIndex = 40
		Me.ToolTip1.SetToolTip(Me.Button5, "Einfügen")
		'
		'Button6
		'
		Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button6.Enabled = False
		Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
		Me.Button6.Location = New System.Drawing.Point(128, 1)
		Me.Button6.Name = "Button6"
		Me.Button6.Size = New System.Drawing.Size(25, 25)
		Me.Button6.TabIndex = 39
		Me.ToolTip1.SetToolTip(Me.Button6, "Kopieren")
		'
		'Button2
		'
		Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
		Me.Button2.Location = New System.Drawing.Point(25, 1)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(25, 25)
		Me.Button2.TabIndex = 36
		Me.ToolTip1.SetToolTip(Me.Button2, "Öffnen")
		'
		'Button1
		'
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
		Me.Button1.Location = New System.Drawing.Point(1, 1)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(25, 25)
		Me.Button1.TabIndex = 35
		Me.ToolTip1.SetToolTip(Me.Button1, "Neu")
		'
		'Panel_Grundeinstellung
		'
		Me.Panel_Grundeinstellung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox10)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox11)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label22)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label23)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox6)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox5)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox4)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox3)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox2)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox1)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label19)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label5)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox9)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label156)
		Me.Panel_Grundeinstellung.Controls.Add(Me.ComboBox36)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label151)
		Me.Panel_Grundeinstellung.Controls.Add(Me.CheckBox8)
		Me.Panel_Grundeinstellung.Controls.Add(Me.ComboBox1)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label8)
		Me.Panel_Grundeinstellung.Controls.Add(Me.TextBox2)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label7)
		Me.Panel_Grundeinstellung.Controls.Add(Me.TextBox1)
		Me.Panel_Grundeinstellung.Controls.Add(Me.Label6)
		Me.Panel_Grundeinstellung.Location = New System.Drawing.Point(128, 25)
		Me.Panel_Grundeinstellung.Name = "Panel_Grundeinstellung"
		Me.Panel_Grundeinstellung.Size = New System.Drawing.Size(664, 367)
		Me.Panel_Grundeinstellung.TabIndex = 24
		Me.Panel_Grundeinstellung.Visible = False
		'
		'CheckBox10
		'
		Me.CheckBox10.AutoSize = True
		Me.CheckBox10.BackColor = System.Drawing.Color.Silver
		Me.CheckBox10.Location = New System.Drawing.Point(144, 270)
		Me.CheckBox10.Name = "CheckBox10"
		Me.CheckBox10.Size = New System.Drawing.Size(65, 17)
		Me.CheckBox10.TabIndex = 105
		Me.CheckBox10.Text = "Taskbar"
		Me.CheckBox10.UseVisualStyleBackColor = False
		'
		'CheckBox11
		'
		Me.CheckBox11.AutoSize = True
		Me.CheckBox11.BackColor = System.Drawing.Color.Silver
		Me.CheckBox11.Location = New System.Drawing.Point(144, 293)
		Me.CheckBox11.Name = "CheckBox11"
		Me.CheckBox11.Size = New System.Drawing.Size(92, 17)
		Me.CheckBox11.TabIndex = 106
		Me.CheckBox11.Text = "TaskManager"
		Me.CheckBox11.UseVisualStyleBackColor = False
		'
		'Label22
		'
		Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label22.Location = New System.Drawing.Point(136, 264)
		Me.Label22.Name = "Label22"
		Me.Label22.Size = New System.Drawing.Size(359, 77)
		Me.Label22.TabIndex = 108
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label23
		'
		Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label23.Location = New System.Drawing.Point(16, 264)
		Me.Label23.Name = "Label23"
		Me.Label23.Size = New System.Drawing.Size(120, 20)
		Me.Label23.TabIndex = 107
		Me.Label23.Text = "Windows blockieren:"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CheckBox6
		'
		Me.CheckBox6.AutoSize = True
		Me.CheckBox6.BackColor = System.Drawing.Color.Silver
		Me.CheckBox6.Location = New System.Drawing.Point(238, 228)
		Me.CheckBox6.Name = "CheckBox6"
		Me.CheckBox6.Size = New System.Drawing.Size(45, 17)
		Me.CheckBox6.TabIndex = 104
		Me.CheckBox6.Text = "Win"
		Me.CheckBox6.UseVisualStyleBackColor = False
		'
		'CheckBox5
		'
		Me.CheckBox5.AutoSize = True
		Me.CheckBox5.BackColor = System.Drawing.Color.Silver
		Me.CheckBox5.Location = New System.Drawing.Point(238, 205)
		Me.CheckBox5.Name = "CheckBox5"
		Me.CheckBox5.Size = New System.Drawing.Size(88, 17)
		Me.CheckBox5.TabIndex = 103
		Me.CheckBox5.Text = "Strg+Alt+Entf"
		Me.CheckBox5.UseVisualStyleBackColor = False
		Me.CheckBox5.Visible = False
		'
		'CheckBox4
		'
		Me.CheckBox4.AutoSize = True
		Me.CheckBox4.BackColor = System.Drawing.Color.Silver
		Me.CheckBox4.Location = New System.Drawing.Point(238, 182)
		Me.CheckBox4.Name = "CheckBox4"
		Me.CheckBox4.Size = New System.Drawing.Size(69, 17)
		Me.CheckBox4.TabIndex = 102
		Me.CheckBox4.Text = "Strg+Esc"
		Me.CheckBox4.UseVisualStyleBackColor = False
		'
		'CheckBox3
		'
		Me.CheckBox3.AutoSize = True
		Me.CheckBox3.BackColor = System.Drawing.Color.Silver
		Me.CheckBox3.Location = New System.Drawing.Point(144, 228)
		Me.CheckBox3.Name = "CheckBox3"
		Me.CheckBox3.Size = New System.Drawing.Size(62, 17)
		Me.CheckBox3.TabIndex = 101
		Me.CheckBox3.Text = "Alt+Esc"
		Me.CheckBox3.UseVisualStyleBackColor = False
		'
		'CheckBox2
		'
		Me.CheckBox2.AutoSize = True
		Me.CheckBox2.BackColor = System.Drawing.Color.Silver
		Me.CheckBox2.Location = New System.Drawing.Point(144, 205)
		Me.CheckBox2.Name = "CheckBox2"
		Me.CheckBox2.Size = New System.Drawing.Size(56, 17)
		Me.CheckBox2.TabIndex = 100
		Me.CheckBox2.Text = "Alt+F4"
		Me.CheckBox2.UseVisualStyleBackColor = False
		'
		'CheckBox1
		'
		Me.CheckBox1.AutoSize = True
		Me.CheckBox1.BackColor = System.Drawing.Color.Silver
		Me.CheckBox1.Location = New System.Drawing.Point(144, 182)
		Me.CheckBox1.Name = "CheckBox1"
		Me.CheckBox1.Size = New System.Drawing.Size(63, 17)
		Me.CheckBox1.TabIndex = 99
		Me.CheckBox1.Text = "Alt+Tab"
		Me.CheckBox1.UseVisualStyleBackColor = False
		'
		'Label19
		'
		Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label19.Location = New System.Drawing.Point(136, 176)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(359, 77)
		Me.Label19.TabIndex = 98
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label5
		'
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label5.Location = New System.Drawing.Point(16, 176)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(120, 20)
		Me.Label5.TabIndex = 97
		Me.Label5.Text = "Tastensperre:"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CheckBox9
		'
		Me.CheckBox9.Enabled = False
		Me.CheckBox9.Location = New System.Drawing.Point(144, 150)
		Me.CheckBox9.Name = "CheckBox9"
		Me.CheckBox9.Size = New System.Drawing.Size(96, 16)
		Me.CheckBox9.TabIndex = 96
		Me.CheckBox9.Text = "verwenden"
		'
		'Label156
		'
		Me.Label156.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label156.Location = New System.Drawing.Point(16, 144)
		Me.Label156.Name = "Label156"
		Me.Label156.Size = New System.Drawing.Size(120, 20)
		Me.Label156.TabIndex = 95
		Me.Label156.Text = "Softwaretastatur:"
		Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ComboBox36
		'
		Me.ComboBox36.Location = New System.Drawing.Point(136, 112)
		Me.ComboBox36.Name = "ComboBox36"
		Me.ComboBox36.Size = New System.Drawing.Size(168, 21)
		Me.ComboBox36.TabIndex = 93
		'
		'Label151
		'
		Me.Label151.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label151.Location = New System.Drawing.Point(16, 112)
		Me.Label151.Name = "Label151"
		Me.Label151.Size = New System.Drawing.Size(120, 20)
		Me.Label151.TabIndex = 92
		Me.Label151.Text = "Starten mit Seite:"
		Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'CheckBox8
		'
		Me.CheckBox8.Checked = True
		Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckBox8.Location = New System.Drawing.Point(248, 87)
		Me.CheckBox8.Name = "CheckBox8"
		Me.CheckBox8.Size = New System.Drawing.Size(96, 16)
		Me.CheckBox8.TabIndex = 91
		Me.CheckBox8.Text = "Vollbild"
		'
		'ComboBox1
		'
		Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboBox1.Items.AddRange(New Object() {"800 x 600", "1024 x 768", "1280 x 1024", "1600 x 1200"})
		Me.ComboBox1.Location = New System.Drawing.Point(136, 80)
		Me.ComboBox1.Name = "ComboBox1"
		Me.ComboBox1.Size = New System.Drawing.Size(104, 21)
		Me.ComboBox1.TabIndex = 5
		Me.ComboBox1.Text = "800 x 600"
		'
		'Label8
		'
		Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label8.Location = New System.Drawing.Point(16, 80)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(120, 20)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Auflösung:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox2
		'
		Me.TextBox2.Location = New System.Drawing.Point(136, 48)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(208, 20)
		Me.TextBox2.TabIndex = 3
		'
		'Label7
		'
		Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label7.Location = New System.Drawing.Point(16, 48)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(120, 20)
		Me.Label7.TabIndex = 2
		Me.Label7.Text = "Ersteller:"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox1
		'
		Me.TextBox1.Location = New System.Drawing.Point(136, 16)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(208, 20)
		Me.TextBox1.TabIndex = 1
		'
		'Label6
		'
		Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label6.Location = New System.Drawing.Point(16, 16)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(120, 20)
		Me.Label6.TabIndex = 0
		Me.Label6.Text = "Visualisierungsname:"
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'GroupBox2
		'
		Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox2.Controls.Add(Me.PictureBox2)
		Me.GroupBox2.Controls.Add(Me.PictureBox1)
		Me.GroupBox2.Controls.Add(Me.Panel1)
		Me.GroupBox2.Controls.Add(Me.Panel2)
		Me.GroupBox2.Controls.Add(Me.Panel23)
		Me.GroupBox2.Controls.Add(Me.Panel25)
		Me.GroupBox2.Controls.Add(Me.Panel24)
		Me.GroupBox2.Controls.Add(Me.Panel3)
		Me.GroupBox2.Location = New System.Drawing.Point(0, 400)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(794, 160)
		Me.GroupBox2.TabIndex = 49
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Einstellungen:"
		'
		'PictureBox2
		'
		Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(770, 0)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox2.TabIndex = 6
		Me.PictureBox2.TabStop = False
		'
		'PictureBox1
		'
		Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(770, 0)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
		Me.PictureBox1.TabIndex = 5
		Me.PictureBox1.TabStop = False
		Me.PictureBox1.Visible = False
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.Controls.Add(Me.Panel22)
		Me.Panel1.Controls.Add(Me.Button19)
		Me.Panel1.Controls.Add(Me.Button9)
		Me.Panel1.Location = New System.Drawing.Point(8, 16)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(778, 136)
		Me.Panel1.TabIndex = 118
		Me.Panel1.Visible = False
		'
		'Panel22
		'
		Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel22.Controls.Add(Me.Button34)
		Me.Panel22.Controls.Add(Me.TextBox35)
		Me.Panel22.Controls.Add(Me.Label62)
		Me.Panel22.Controls.Add(Me.ComboBox12)
		Me.Panel22.Controls.Add(Me.Label64)
		Me.Panel22.Location = New System.Drawing.Point(172, 16)
		Me.Panel22.Name = "Panel22"
		Me.Panel22.Size = New System.Drawing.Size(444, 103)
		Me.Panel22.TabIndex = 10
		Me.Panel22.Tag = "Fehlertabelle-Eigenschaften"
		Me.Panel22.Visible = False
		'
		'Button34
		'
		Me.Button34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button34.Location = New System.Drawing.Point(306, 16)
		Me.Button34.Name = "Button34"
		Me.Button34.Size = New System.Drawing.Size(112, 24)
		Me.Button34.TabIndex = 11
		Me.Button34.Text = "Projektierungshilfe"
		'
		'TextBox35
		'
		Me.TextBox35.Location = New System.Drawing.Point(144, 16)
		Me.TextBox35.Name = "TextBox35"
		Me.TextBox35.Size = New System.Drawing.Size(136, 20)
		Me.TextBox35.TabIndex = 8
		'
		'Label62
		'
		Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label62.Location = New System.Drawing.Point(16, 16)
		Me.Label62.Name = "Label62"
		Me.Label62.Size = New System.Drawing.Size(128, 20)
		Me.Label62.TabIndex = 4
		Me.Label62.Text = "Fehler DB:"
		Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ComboBox12
		'
		Me.ComboBox12.Items.AddRange(New Object() {"64", "128", "256", "512", "1024"})
		Me.ComboBox12.Location = New System.Drawing.Point(144, 40)
		Me.ComboBox12.Name = "ComboBox12"
		Me.ComboBox12.Size = New System.Drawing.Size(136, 21)
		Me.ComboBox12.TabIndex = 7
		Me.ComboBox12.Text = "64"
		'
		'Label64
		'
		Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label64.Location = New System.Drawing.Point(16, 40)
		Me.Label64.Name = "Label64"
		Me.Label64.Size = New System.Drawing.Size(128, 20)
		Me.Label64.TabIndex = 2
		Me.Label64.Text = "Maximale Fehleranzahl:"
		Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Button19
		'
		Me.Button19.Location = New System.Drawing.Point(16, 16)
		Me.Button19.Name = "Button19"
		Me.Button19.Size = New System.Drawing.Size(144, 24)
		Me.Button19.TabIndex = 1
		Me.Button19.Text = "Speichern"
		Me.Button19.UseVisualStyleBackColor = True
		'
		'Button9
		'
		Me.Button9.Location = New System.Drawing.Point(16, 46)
		Me.Button9.Name = "Button9"
		Me.Button9.Size = New System.Drawing.Size(144, 24)
		Me.Button9.TabIndex = 0
		Me.Button9.Text = "Abbrechen"
		Me.Button9.UseVisualStyleBackColor = True
		'
		'Panel2
		'
		Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel2.Controls.Add(Me.Panel5)
		Me.Panel2.Controls.Add(Me.Button18)
		Me.Panel2.Controls.Add(Me.Button17)
		Me.Panel2.Controls.Add(Me.Button14)
		Me.Panel2.Controls.Add(Me.Button13)
		Me.Panel2.Controls.Add(Me.Button12)
		Me.Panel2.Controls.Add(Me.Button11)
		Me.Panel2.Location = New System.Drawing.Point(8, 16)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(778, 136)
		Me.Panel2.TabIndex = 119
		Me.Panel2.Visible = False
		'
		'Panel5
		'
		Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel5.Controls.Add(Me.Button23)
		Me.Panel5.Controls.Add(Me.Button24)
		Me.Panel5.Controls.Add(Me.TextBox11)
		Me.Panel5.Controls.Add(Me.Label4)
		Me.Panel5.Location = New System.Drawing.Point(359, 16)
		Me.Panel5.Name = "Panel5"
		Me.Panel5.Size = New System.Drawing.Size(316, 103)
		Me.Panel5.TabIndex = 8
		Me.Panel5.Visible = False
		'
		'Button23
		'
		Me.Button23.Location = New System.Drawing.Point(160, 71)
		Me.Button23.Name = "Button23"
		Me.Button23.Size = New System.Drawing.Size(144, 24)
		Me.Button23.TabIndex = 6
		Me.Button23.Text = "Abbrechen"
		Me.Button23.UseVisualStyleBackColor = True
		'
		'Button24
		'
		Me.Button24.Location = New System.Drawing.Point(10, 71)
		Me.Button24.Name = "Button24"
		Me.Button24.Size = New System.Drawing.Size(144, 24)
		Me.Button24.TabIndex = 5
		Me.Button24.Text = "Speichern"
		Me.Button24.UseVisualStyleBackColor = True
		'
		'TextBox11
		'
		Me.TextBox11.Location = New System.Drawing.Point(84, 11)
		Me.TextBox11.Name = "TextBox11"
		Me.TextBox11.Size = New System.Drawing.Size(220, 20)
		Me.TextBox11.TabIndex = 3
		'
		'Label4
		'
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label4.Location = New System.Drawing.Point(10, 11)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(74, 20)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Dateiname:"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Button18
		'
		Me.Button18.Enabled = False
		Me.Button18.Location = New System.Drawing.Point(182, 106)
		Me.Button18.Name = "Button18"
		Me.Button18.Size = New System.Drawing.Size(160, 24)
		Me.Button18.TabIndex = 5
		Me.Button18.Text = "Fehler Tabelle Bearbeiten"
		Me.Button18.UseVisualStyleBackColor = True
		'
		'Button17
		'
		Me.Button17.Enabled = False
		Me.Button17.Location = New System.Drawing.Point(182, 46)
		Me.Button17.Name = "Button17"
		Me.Button17.Size = New System.Drawing.Size(160, 24)
		Me.Button17.TabIndex = 4
		Me.Button17.Text = "Variablen Tabelle Bearbeiten"
		Me.Button17.UseVisualStyleBackColor = True
		'
		'Button14
		'
		Me.Button14.Location = New System.Drawing.Point(16, 16)
		Me.Button14.Name = "Button14"
		Me.Button14.Size = New System.Drawing.Size(160, 24)
		Me.Button14.TabIndex = 3
		Me.Button14.Text = "SPS Erstellen"
		Me.Button14.UseVisualStyleBackColor = True
		'
		'Button13
		'
		Me.Button13.Enabled = False
		Me.Button13.Location = New System.Drawing.Point(182, 76)
		Me.Button13.Name = "Button13"
		Me.Button13.Size = New System.Drawing.Size(160, 24)
		Me.Button13.TabIndex = 2
		Me.Button13.Text = "Fehler Tabelle Erstellen"
		Me.Button13.UseVisualStyleBackColor = True
		'
		'Button12
		'
		Me.Button12.Enabled = False
		Me.Button12.Location = New System.Drawing.Point(182, 16)
		Me.Button12.Name = "Button12"
		Me.Button12.Size = New System.Drawing.Size(160, 24)
		Me.Button12.TabIndex = 1
		Me.Button12.Text = "Variablen Tabelle Erstellen"
		Me.Button12.UseVisualStyleBackColor = True
		'
		'Button11
		'
		Me.Button11.Enabled = False
		Me.Button11.Location = New System.Drawing.Point(16, 46)
		Me.Button11.Name = "Button11"
		Me.Button11.Size = New System.Drawing.Size(160, 24)
		Me.Button11.TabIndex = 0
		Me.Button11.Text = "SPS Einstellungen"
		Me.Button11.UseVisualStyleBackColor = True
		'
		'Panel23
		'
		Me.Panel23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel23.Controls.Add(Me.GraphicsPreview)
		Me.Panel23.Controls.Add(Me.TextBox54)
		Me.Panel23.Controls.Add(Me.Label136)
		Me.Panel23.Controls.Add(Me.Label137)
		Me.Panel23.Controls.Add(Me.TextBox58)
		Me.Panel23.Location = New System.Drawing.Point(8, 16)
		Me.Panel23.Name = "Panel23"
		Me.Panel23.Size = New System.Drawing.Size(778, 136)
		Me.Panel23.TabIndex = 69
		Me.Panel23.Tag = "Grafiktabelle-Eingabe"
		Me.Panel23.Visible = False
		'
		'GraphicsPreview
		'
		Me.GraphicsPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GraphicsPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.GraphicsPreview.Location = New System.Drawing.Point(618, 16)
		Me.GraphicsPreview.Name = "GraphicsPreview"
		Me.GraphicsPreview.Size = New System.Drawing.Size(160, 120)
		Me.GraphicsPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.GraphicsPreview.TabIndex = 13
		Me.GraphicsPreview.TabStop = False
		'
		'TextBox54
		'
		Me.TextBox54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox54.Location = New System.Drawing.Point(120, 16)
		Me.TextBox54.Name = "TextBox54"
		Me.TextBox54.Size = New System.Drawing.Size(492, 20)
		Me.TextBox54.TabIndex = 8
		'
		'Label136
		'
		Me.Label136.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label136.Location = New System.Drawing.Point(16, 16)
		Me.Label136.Name = "Label136"
		Me.Label136.Size = New System.Drawing.Size(104, 20)
		Me.Label136.TabIndex = 4
		Me.Label136.Text = "Name:"
		Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label137
		'
		Me.Label137.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label137.Location = New System.Drawing.Point(16, 40)
		Me.Label137.Name = "Label137"
		Me.Label137.Size = New System.Drawing.Size(104, 20)
		Me.Label137.TabIndex = 3
		Me.Label137.Text = "Datei:"
		Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox58
		'
		Me.TextBox58.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox58.Location = New System.Drawing.Point(120, 40)
		Me.TextBox58.Name = "TextBox58"
		Me.TextBox58.Size = New System.Drawing.Size(492, 20)
		Me.TextBox58.TabIndex = 0
		'
		'Panel25
		'
		Me.Panel25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel25.Controls.Add(Me.Button8)
		Me.Panel25.Controls.Add(Me.TextBox8)
		Me.Panel25.Controls.Add(Me.Label20)
		Me.Panel25.Controls.Add(Me.Label21)
		Me.Panel25.Controls.Add(Me.TextBox9)
		Me.Panel25.Location = New System.Drawing.Point(8, 16)
		Me.Panel25.Name = "Panel25"
		Me.Panel25.Size = New System.Drawing.Size(778, 136)
		Me.Panel25.TabIndex = 70
		Me.Panel25.Tag = "Soundtabelle-Eingabe"
		Me.Panel25.Visible = False
		'
		'Button8
		'
		Me.Button8.Enabled = False
		Me.Button8.Location = New System.Drawing.Point(16, 65)
		Me.Button8.Name = "Button8"
		Me.Button8.Size = New System.Drawing.Size(104, 20)
		Me.Button8.TabIndex = 14
		Me.Button8.Tag = "stop"
		Me.Button8.Text = "Durchsuchen"
		'
		'TextBox8
		'
		Me.TextBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox8.Location = New System.Drawing.Point(120, 16)
		Me.TextBox8.Name = "TextBox8"
		Me.TextBox8.Size = New System.Drawing.Size(640, 20)
		Me.TextBox8.TabIndex = 8
		'
		'Label20
		'
		Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label20.Location = New System.Drawing.Point(16, 16)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(104, 20)
		Me.Label20.TabIndex = 4
		Me.Label20.Text = "Name:"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label21
		'
		Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label21.Location = New System.Drawing.Point(16, 40)
		Me.Label21.Name = "Label21"
		Me.Label21.Size = New System.Drawing.Size(104, 20)
		Me.Label21.TabIndex = 3
		Me.Label21.Text = "Startbild:"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox9
		'
		Me.TextBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox9.Location = New System.Drawing.Point(120, 40)
		Me.TextBox9.Name = "TextBox9"
		Me.TextBox9.Size = New System.Drawing.Size(640, 20)
		Me.TextBox9.TabIndex = 0
		'
		'Panel24
		'
		Me.Panel24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel24.Controls.Add(Me.Label145)
		Me.Panel24.Controls.Add(Me.Label144)
		Me.Panel24.Controls.Add(Me.Button51)
		Me.Panel24.Controls.Add(Me.TextBox63)
		Me.Panel24.Controls.Add(Me.Label139)
		Me.Panel24.Controls.Add(Me.Label140)
		Me.Panel24.Controls.Add(Me.TextBox64)
		Me.Panel24.Location = New System.Drawing.Point(8, 16)
		Me.Panel24.Name = "Panel24"
		Me.Panel24.Size = New System.Drawing.Size(778, 136)
		Me.Panel24.TabIndex = 68
		Me.Panel24.Tag = "Soundtabelle-Eingabe"
		Me.Panel24.Visible = False
		'
		'Label145
		'
		Me.Label145.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label145.AutoEllipsis = True
		Me.Label145.BackColor = System.Drawing.Color.DarkSeaGreen
		Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label145.Location = New System.Drawing.Point(120, 64)
		Me.Label145.Name = "Label145"
		Me.Label145.Size = New System.Drawing.Size(603, 20)
		Me.Label145.TabIndex = 16
		Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label145.Visible = False
		'
		'Label144
		'
		Me.Label144.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label144.BackColor = System.Drawing.Color.DarkSeaGreen
		Me.Label144.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label144.Location = New System.Drawing.Point(722, 64)
		Me.Label144.Name = "Label144"
		Me.Label144.Size = New System.Drawing.Size(40, 20)
		Me.Label144.TabIndex = 15
		Me.Label144.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label144.Visible = False
		'
		'Button51
		'
		Me.Button51.Enabled = False
		Me.Button51.Location = New System.Drawing.Point(16, 64)
		Me.Button51.Name = "Button51"
		Me.Button51.Size = New System.Drawing.Size(104, 20)
		Me.Button51.TabIndex = 14
		Me.Button51.Tag = "stop"
		Me.Button51.Text = "Abspielen"
		'
		'TextBox63
		'
		Me.TextBox63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox63.Location = New System.Drawing.Point(120, 16)
		Me.TextBox63.Name = "TextBox63"
		Me.TextBox63.Size = New System.Drawing.Size(642, 20)
		Me.TextBox63.TabIndex = 8
		'
		'Label139
		'
		Me.Label139.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label139.Location = New System.Drawing.Point(16, 16)
		Me.Label139.Name = "Label139"
		Me.Label139.Size = New System.Drawing.Size(104, 20)
		Me.Label139.TabIndex = 4
		Me.Label139.Text = "Name:"
		Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label140
		'
		Me.Label140.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label140.Location = New System.Drawing.Point(16, 40)
		Me.Label140.Name = "Label140"
		Me.Label140.Size = New System.Drawing.Size(104, 20)
		Me.Label140.TabIndex = 3
		Me.Label140.Text = "Datei:"
		Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox64
		'
		Me.TextBox64.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox64.Location = New System.Drawing.Point(120, 40)
		Me.TextBox64.Name = "TextBox64"
		Me.TextBox64.Size = New System.Drawing.Size(642, 20)
		Me.TextBox64.TabIndex = 0
		'
		'Panel3
		'
		Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel3.Controls.Add(Me.Panel4)
		Me.Panel3.Controls.Add(Me.Button20)
		Me.Panel3.Location = New System.Drawing.Point(8, 16)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(778, 136)
		Me.Panel3.TabIndex = 120
		Me.Panel3.Visible = False
		'
		'Panel4
		'
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel4.Controls.Add(Me.Button22)
		Me.Panel4.Controls.Add(Me.Button21)
		Me.Panel4.Controls.Add(Me.TextBox10)
		Me.Panel4.Controls.Add(Me.Label1)
		Me.Panel4.Location = New System.Drawing.Point(168, 16)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(318, 103)
		Me.Panel4.TabIndex = 7
		Me.Panel4.Visible = False
		'
		'Button22
		'
		Me.Button22.Location = New System.Drawing.Point(160, 71)
		Me.Button22.Name = "Button22"
		Me.Button22.Size = New System.Drawing.Size(144, 24)
		Me.Button22.TabIndex = 6
		Me.Button22.Text = "Abbrechen"
		Me.Button22.UseVisualStyleBackColor = True
		'
		'Button21
		'
		Me.Button21.Location = New System.Drawing.Point(10, 71)
		Me.Button21.Name = "Button21"
		Me.Button21.Size = New System.Drawing.Size(144, 24)
		Me.Button21.TabIndex = 5
		Me.Button21.Text = "Speichern"
		Me.Button21.UseVisualStyleBackColor = True
		'
		'TextBox10
		'
		Me.TextBox10.Location = New System.Drawing.Point(84, 11)
		Me.TextBox10.Name = "TextBox10"
		Me.TextBox10.Size = New System.Drawing.Size(220, 20)
		Me.TextBox10.TabIndex = 3
		'
		'Label1
		'
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.Location = New System.Drawing.Point(10, 11)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(74, 20)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "Dateiname:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Button20
		'
		Me.Button20.Location = New System.Drawing.Point(16, 16)
		Me.Button20.Name = "Button20"
		Me.Button20.Size = New System.Drawing.Size(144, 24)
		Me.Button20.TabIndex = 1
		Me.Button20.Text = "Neue Seite"
		Me.Button20.UseVisualStyleBackColor = True
		'
		'MainMenu1
		'
		Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem9, Me.MenuItem4})
		'
		'MenuItem1
		'
		Me.MenuItem1.Index = 0
		Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem11, Me.MenuItem7, Me.MenuItem8, Me.MenuItem10, Me.MenuItem12})
		Me.MenuItem1.Text = "&Datei"
		'
		'MenuItem5
		'
		Me.MenuItem5.Index = 0
		Me.MenuItem5.Text = "Neu"
		'
		'MenuItem6
		'
		Me.MenuItem6.Index = 1
		Me.MenuItem6.Text = "Öffnen"
		'
		'MenuItem11
		'
		Me.MenuItem11.Index = 2
		Me.MenuItem11.Text = "-"
		'
		'MenuItem7
		'
		Me.MenuItem7.Enabled = False
		Me.MenuItem7.Index = 3
		Me.MenuItem7.Text = "Speichern"
		'
		'MenuItem8
		'
		Me.MenuItem8.Enabled = False
		Me.MenuItem8.Index = 4
		Me.MenuItem8.Text = "Speichern unter"
		'
		'MenuItem10
		'
		Me.MenuItem10.Index = 5
		Me.MenuItem10.Text = "-"
		'
		'MenuItem12
		'
		Me.MenuItem12.Index = 6
		Me.MenuItem12.Text = "Beenden"
		'
		'MenuItem2
		'
		Me.MenuItem2.Index = 1
		Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem16, Me.MenuItem27})
		Me.MenuItem2.Text = "&Bearbeiten"
		'
		'MenuItem13
		'
		Me.MenuItem13.Enabled = False
		Me.MenuItem13.Index = 0
		Me.MenuItem13.Shortcut = System.Windows.Forms.Shortcut.CtrlX
		Me.MenuItem13.Text = "Ausschneiden"
		'
		'MenuItem14
		'
		Me.MenuItem14.Enabled = False
		Me.MenuItem14.Index = 1
		Me.MenuItem14.Shortcut = System.Windows.Forms.Shortcut.CtrlC
		Me.MenuItem14.Text = "Kopieren"
		'
		'MenuItem15
		'
		Me.MenuItem15.Enabled = False
		Me.MenuItem15.Index = 2
		Me.MenuItem15.Shortcut = System.Windows.Forms.Shortcut.CtrlV
		Me.MenuItem15.Text = "Einfügen"
		'
		'MenuItem16
		'
		Me.MenuItem16.Enabled = False
		Me.MenuItem16.Index = 3
		Me.MenuItem16.Shortcut = System.Windows.Forms.Shortcut.Del
		Me.MenuItem16.Text = "Löschen"
		'
		'MenuItem27
		'
		Me.MenuItem27.Index = 4
		Me.MenuItem27.Text = "-"
		'
		'MenuItem3
		'
		Me.MenuItem3.Index = 2
		Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem22})
		Me.MenuItem3.Text = "&Extras"
		'
		'MenuItem22
		'
		Me.MenuItem22.Index = 0
		Me.MenuItem22.Text = "Dateien Registrieren"
		'
		'MenuItem9
		'
		Me.MenuItem9.Index = 3
		Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem19, Me.MenuItem21, Me.MenuItem20, Me.MenuItem23, Me.MenuItem24, Me.MenuItem17, Me.MenuItem33})
		Me.MenuItem9.Text = "&Fenster"
		'
		'MenuItem19
		'
		Me.MenuItem19.Enabled = False
		Me.MenuItem19.Index = 0
		Me.MenuItem19.Shortcut = System.Windows.Forms.Shortcut.Alt1
		Me.MenuItem19.Text = "Grundeinstellugen"
		'
		'MenuItem21
		'
		Me.MenuItem21.Enabled = False
		Me.MenuItem21.Index = 1
		Me.MenuItem21.Shortcut = System.Windows.Forms.Shortcut.Alt5
		Me.MenuItem21.Text = "Variablen"
		'
		'MenuItem20
		'
		Me.MenuItem20.Enabled = False
		Me.MenuItem20.Index = 2
		Me.MenuItem20.Shortcut = System.Windows.Forms.Shortcut.Alt4
		Me.MenuItem20.Text = "Seiten"
		'
		'MenuItem23
		'
		Me.MenuItem23.Enabled = False
		Me.MenuItem23.Index = 3
		Me.MenuItem23.Shortcut = System.Windows.Forms.Shortcut.Alt8
		Me.MenuItem23.Text = "Grafiken"
		'
		'MenuItem24
		'
		Me.MenuItem24.Enabled = False
		Me.MenuItem24.Index = 4
		Me.MenuItem24.Shortcut = System.Windows.Forms.Shortcut.Alt9
		Me.MenuItem24.Text = "Sounds"
		'
		'MenuItem17
		'
		Me.MenuItem17.Enabled = False
		Me.MenuItem17.Index = 5
		Me.MenuItem17.Text = "Archive"
		'
		'MenuItem33
		'
		Me.MenuItem33.Enabled = False
		Me.MenuItem33.Index = 6
		Me.MenuItem33.Shortcut = System.Windows.Forms.Shortcut.Alt7
		Me.MenuItem33.Text = "Rezepte"
		'
		'MenuItem4
		'
		Me.MenuItem4.Index = 4
		Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem30, Me.MenuItem31, Me.MenuItem32, Me.MenuItem18, Me.MenuItem26})
		Me.MenuItem4.Text = "&Hilfe"
		'
		'MenuItem30
		'
		Me.MenuItem30.Enabled = False
		Me.MenuItem30.Index = 0
		Me.MenuItem30.Shortcut = System.Windows.Forms.Shortcut.F1
		Me.MenuItem30.Text = "Hilfe"
		'
		'MenuItem31
		'
		Me.MenuItem31.Index = 1
		Me.MenuItem31.Shortcut = System.Windows.Forms.Shortcut.F2
		Me.MenuItem31.Text = "FehlerDB Einrichten"
		'
		'MenuItem32
		'
		Me.MenuItem32.Index = 2
		Me.MenuItem32.Text = "-"
		'
		'MenuItem18
		'
		Me.MenuItem18.Index = 3
		Me.MenuItem18.Shortcut = System.Windows.Forms.Shortcut.F3
		Me.MenuItem18.Text = "Info"
		'
		'MenuItem26
		'
		Me.MenuItem26.Enabled = False
		Me.MenuItem26.Index = 4
		Me.MenuItem26.Shortcut = System.Windows.Forms.Shortcut.F4
		Me.MenuItem26.Text = "Homepage"
		'
		'SaveFileDialog1
		'
		Me.SaveFileDialog1.DefaultExt = "*.tvd"
		Me.SaveFileDialog1.Title = "Speichern unter ..."
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.DefaultExt = "*.tvd"
		Me.OpenFileDialog1.ShowReadOnly = True
		Me.OpenFileDialog1.Title = "Datei öffnen ..."
		'
		'SndTimer
		'
		Me.SndTimer.Interval = 2
		'
		'AxMediaPlayer2
		'
		Me.AxMediaPlayer2.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AxMediaPlayer2.Location = New System.Drawing.Point(88, 576)
		Me.AxMediaPlayer2.Name = "AxMediaPlayer2"
		Me.AxMediaPlayer2.OcxState = CType(resources.GetObject("AxMediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxMediaPlayer2.Size = New System.Drawing.Size(286, 225)
		Me.AxMediaPlayer2.TabIndex = 66
		Me.AxMediaPlayer2.Visible = False
		'
		'AxMediaPlayer1
		'
		Me.AxMediaPlayer1.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AxMediaPlayer1.Location = New System.Drawing.Point(8, 576)
		Me.AxMediaPlayer1.Name = "AxMediaPlayer1"
		Me.AxMediaPlayer1.OcxState = CType(resources.GetObject("AxMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.AxMediaPlayer1.Size = New System.Drawing.Size(72, 48)
		Me.AxMediaPlayer1.TabIndex = 101
		Me.AxMediaPlayer1.Visible = False
		'
		'ImageList1
		'
		Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'Shape01
		'
		Me.Shape01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape01.Location = New System.Drawing.Point(0, 0)
		Me.Shape01.Name = "Shape01"
		Me.Shape01.Size = New System.Drawing.Size(792, 26)
		Me.Shape01.TabIndex = 103
		'
		'Shape02
		'
		Me.Shape02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape02.Location = New System.Drawing.Point(121, 25)
		Me.Shape02.Name = "Shape02"
		Me.Shape02.Size = New System.Drawing.Size(8, 367)
		Me.Shape02.TabIndex = 106
		'
		'Shape03
		'
		Me.Shape03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Shape03.Location = New System.Drawing.Point(128, 25)
		Me.Shape03.Name = "Shape03"
		Me.Shape03.Size = New System.Drawing.Size(664, 367)
		Me.Shape03.TabIndex = 107
		'
		'Panel_Steuerungen
		'
		Me.Panel_Steuerungen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel_Steuerungen.Controls.Add(Me.Button10)
		Me.Panel_Steuerungen.Controls.Add(Me.Label2)
		Me.Panel_Steuerungen.Controls.Add(Me.Label17)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox7)
		Me.Panel_Steuerungen.Controls.Add(Me.Label16)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox6)
		Me.Panel_Steuerungen.Controls.Add(Me.Button16)
		Me.Panel_Steuerungen.Controls.Add(Me.Label15)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox5)
		Me.Panel_Steuerungen.Controls.Add(Me.Button15)
		Me.Panel_Steuerungen.Controls.Add(Me.Label14)
		Me.Panel_Steuerungen.Controls.Add(Me.Label18)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox4)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox13)
		Me.Panel_Steuerungen.Controls.Add(Me.Label13)
		Me.Panel_Steuerungen.Controls.Add(Me.TextBox3)
		Me.Panel_Steuerungen.Controls.Add(Me.ComboBox3)
		Me.Panel_Steuerungen.Controls.Add(Me.ComboBox2)
		Me.Panel_Steuerungen.Controls.Add(Me.Label12)
		Me.Panel_Steuerungen.Controls.Add(Me.Label11)
		Me.Panel_Steuerungen.Controls.Add(Me.Line5)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton1)
		Me.Panel_Steuerungen.Controls.Add(Me.Label10)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton2)
		Me.Panel_Steuerungen.Controls.Add(Me.Label9)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton3)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton8)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton4)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton7)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton5)
		Me.Panel_Steuerungen.Controls.Add(Me.RadioButton6)
		Me.Panel_Steuerungen.Controls.Add(Me.Label3)
		Me.Panel_Steuerungen.Location = New System.Drawing.Point(327, 25)
		Me.Panel_Steuerungen.Name = "Panel_Steuerungen"
		Me.Panel_Steuerungen.Size = New System.Drawing.Size(465, 367)
		Me.Panel_Steuerungen.TabIndex = 97
		Me.Panel_Steuerungen.Visible = False
		'
		'Button10
		'
		Me.Button10.Location = New System.Drawing.Point(24, 320)
		Me.Button10.Name = "Button10"
		Me.Button10.Size = New System.Drawing.Size(98, 24)
		Me.Button10.TabIndex = 100
		Me.Button10.Text = "Ändern"
		Me.Button10.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.DarkGray
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label2.Location = New System.Drawing.Point(8, 8)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(424, 20)
		Me.Label2.TabIndex = 98
		Me.Label2.Text = "Steuerungs Konfiguration:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label17
		'
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.Location = New System.Drawing.Point(144, 245)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(96, 20)
		Me.Label17.TabIndex = 88
		Me.Label17.Text = "Slot-Nummer:"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox7
		'
		Me.TextBox7.Location = New System.Drawing.Point(240, 245)
		Me.TextBox7.Name = "TextBox7"
		Me.TextBox7.Size = New System.Drawing.Size(176, 20)
		Me.TextBox7.TabIndex = 87
		'
		'Label16
		'
		Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label16.Location = New System.Drawing.Point(144, 221)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(96, 20)
		Me.Label16.TabIndex = 86
		Me.Label16.Text = "Rack-Nummer:"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox6
		'
		Me.TextBox6.Location = New System.Drawing.Point(240, 221)
		Me.TextBox6.Name = "TextBox6"
		Me.TextBox6.Size = New System.Drawing.Size(176, 20)
		Me.TextBox6.TabIndex = 85
		'
		'Button16
		'
		Me.Button16.Location = New System.Drawing.Point(320, 320)
		Me.Button16.Name = "Button16"
		Me.Button16.Size = New System.Drawing.Size(98, 24)
		Me.Button16.TabIndex = 95
		Me.Button16.Text = "Abbrechen"
		'
		'Label15
		'
		Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label15.Location = New System.Drawing.Point(144, 197)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(96, 20)
		Me.Label15.TabIndex = 84
		Me.Label15.Text = "MPI/PPI Adresse:"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox5
		'
		Me.TextBox5.Location = New System.Drawing.Point(240, 197)
		Me.TextBox5.Name = "TextBox5"
		Me.TextBox5.Size = New System.Drawing.Size(176, 20)
		Me.TextBox5.TabIndex = 83
		'
		'Button15
		'
		Me.Button15.Location = New System.Drawing.Point(24, 320)
		Me.Button15.Name = "Button15"
		Me.Button15.Size = New System.Drawing.Size(98, 24)
		Me.Button15.TabIndex = 94
		Me.Button15.Text = "Übernehmen"
		'
		'Label14
		'
		Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label14.Location = New System.Drawing.Point(144, 173)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(96, 20)
		Me.Label14.TabIndex = 82
		Me.Label14.Text = "IP-Adresse:"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label18
		'
		Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label18.Location = New System.Drawing.Point(24, 40)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(112, 20)
		Me.Label18.TabIndex = 9
		Me.Label18.Text = "Steuerungsname:"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox4
		'
		Me.TextBox4.Location = New System.Drawing.Point(240, 173)
		Me.TextBox4.Name = "TextBox4"
		Me.TextBox4.Size = New System.Drawing.Size(176, 20)
		Me.TextBox4.TabIndex = 81
		'
		'TextBox13
		'
		Me.TextBox13.Location = New System.Drawing.Point(136, 40)
		Me.TextBox13.Name = "TextBox13"
		Me.TextBox13.Size = New System.Drawing.Size(280, 20)
		Me.TextBox13.TabIndex = 9
		'
		'Label13
		'
		Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label13.Location = New System.Drawing.Point(144, 149)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(96, 20)
		Me.Label13.TabIndex = 79
		Me.Label13.Text = "Parity:"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TextBox3
		'
		Me.TextBox3.Location = New System.Drawing.Point(240, 125)
		Me.TextBox3.Name = "TextBox3"
		Me.TextBox3.Size = New System.Drawing.Size(176, 20)
		Me.TextBox3.TabIndex = 7
		'
		'ComboBox3
		'
		Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboBox3.Items.AddRange(New Object() {"O", "C", "N"})
		Me.ComboBox3.Location = New System.Drawing.Point(240, 149)
		Me.ComboBox3.Name = "ComboBox3"
		Me.ComboBox3.Size = New System.Drawing.Size(176, 21)
		Me.ComboBox3.TabIndex = 80
		'
		'ComboBox2
		'
		Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboBox2.Items.AddRange(New Object() {"COM 1", "COM 2", "COM 3", "COM 4"})
		Me.ComboBox2.Location = New System.Drawing.Point(240, 101)
		Me.ComboBox2.Name = "ComboBox2"
		Me.ComboBox2.Size = New System.Drawing.Size(176, 21)
		Me.ComboBox2.TabIndex = 8
		'
		'Label12
		'
		Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label12.Location = New System.Drawing.Point(144, 125)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(96, 20)
		Me.Label12.TabIndex = 78
		Me.Label12.Text = "Baudrate:"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label11
		'
		Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label11.Location = New System.Drawing.Point(144, 101)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(96, 20)
		Me.Label11.TabIndex = 7
		Me.Label11.Text = "Com-Port:"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Line5
		'
		Me.Line5.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line5.Location = New System.Drawing.Point(136, 77)
		Me.Line5.Name = "Line5"
		Me.Line5.Size = New System.Drawing.Size(1, 215)
		Me.Line5.TabIndex = 77
		'
		'RadioButton1
		'
		Me.RadioButton1.Location = New System.Drawing.Point(24, 101)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton1.TabIndex = 0
		Me.RadioButton1.Text = "MPI V1"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.DarkGray
		Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label10.Location = New System.Drawing.Point(144, 77)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(272, 19)
		Me.Label10.TabIndex = 9
		Me.Label10.Text = "Konfiguration:"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'RadioButton2
		'
		Me.RadioButton2.Location = New System.Drawing.Point(24, 125)
		Me.RadioButton2.Name = "RadioButton2"
		Me.RadioButton2.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton2.TabIndex = 1
		Me.RadioButton2.Text = "MPI V2"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.DarkGray
		Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label9.Location = New System.Drawing.Point(24, 77)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(104, 19)
		Me.Label9.TabIndex = 8
		Me.Label9.Text = "Verbindungsart:"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'RadioButton3
		'
		Me.RadioButton3.Location = New System.Drawing.Point(24, 149)
		Me.RadioButton3.Name = "RadioButton3"
		Me.RadioButton3.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton3.TabIndex = 2
		Me.RadioButton3.Text = "MPI V3"
		'
		'RadioButton8
		'
		Me.RadioButton8.Location = New System.Drawing.Point(24, 269)
		Me.RadioButton8.Name = "RadioButton8"
		Me.RadioButton8.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton8.TabIndex = 7
		Me.RadioButton8.Text = "IBH PPI"
		'
		'RadioButton4
		'
		Me.RadioButton4.Location = New System.Drawing.Point(24, 173)
		Me.RadioButton4.Name = "RadioButton4"
		Me.RadioButton4.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton4.TabIndex = 3
		Me.RadioButton4.Text = "PPI"
		'
		'RadioButton7
		'
		Me.RadioButton7.Location = New System.Drawing.Point(24, 245)
		Me.RadioButton7.Name = "RadioButton7"
		Me.RadioButton7.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton7.TabIndex = 6
		Me.RadioButton7.Text = "IBH MPI"
		'
		'RadioButton5
		'
		Me.RadioButton5.Location = New System.Drawing.Point(24, 197)
		Me.RadioButton5.Name = "RadioButton5"
		Me.RadioButton5.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton5.TabIndex = 4
		Me.RadioButton5.Text = "ISO TCP"
		'
		'RadioButton6
		'
		Me.RadioButton6.Location = New System.Drawing.Point(24, 221)
		Me.RadioButton6.Name = "RadioButton6"
		Me.RadioButton6.Size = New System.Drawing.Size(104, 16)
		Me.RadioButton6.TabIndex = 5
		Me.RadioButton6.Text = "ISO TCP 243"
		'
		'Label3
		'
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label3.Location = New System.Drawing.Point(8, 27)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(424, 327)
		Me.Label3.TabIndex = 99
		'
		'ImageList2
		'
		Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
		Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
		Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
		'
		'ListView_General
		'
		Me.ListView_General.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.ListView_General.Location = New System.Drawing.Point(128, 25)
		Me.ListView_General.Name = "ListView_General"
		Me.ListView_General.Size = New System.Drawing.Size(664, 367)
		Me.ListView_General.TabIndex = 109
		Me.ListView_General.UseCompatibleStateImageBehavior = False
		Me.ListView_General.View = System.Windows.Forms.View.List
		Me.ListView_General.Visible = False
		'
		'NavRightClick_Panel
		'
		Me.NavRightClick_Panel.BackColor = System.Drawing.Color.DarkGray
		Me.NavRightClick_Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Panel.Controls.Add(Me.NavRightClick_Label3)
		Me.NavRightClick_Panel.Controls.Add(Me.NavRightClick_Label5)
		Me.NavRightClick_Panel.Controls.Add(Me.NavRightClick_Label4)
		Me.NavRightClick_Panel.Controls.Add(Me.NavRightClick_Label2)
		Me.NavRightClick_Panel.Controls.Add(Me.NavRightClick_Label1)
		Me.NavRightClick_Panel.Location = New System.Drawing.Point(800, 0)
		Me.NavRightClick_Panel.Name = "NavRightClick_Panel"
		Me.NavRightClick_Panel.Size = New System.Drawing.Size(112, 81)
		Me.NavRightClick_Panel.TabIndex = 113
		Me.NavRightClick_Panel.Visible = False
		'
		'NavRightClick_Label3
		'
		Me.NavRightClick_Label3.BackColor = System.Drawing.Color.Silver
		Me.NavRightClick_Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Label3.Location = New System.Drawing.Point(7, 31)
		Me.NavRightClick_Label3.Name = "NavRightClick_Label3"
		Me.NavRightClick_Label3.Size = New System.Drawing.Size(104, 17)
		Me.NavRightClick_Label3.TabIndex = 117
		Me.NavRightClick_Label3.Text = "Menü Nr.3"
		Me.NavRightClick_Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NavRightClick_Label5
		'
		Me.NavRightClick_Label5.BackColor = System.Drawing.Color.Silver
		Me.NavRightClick_Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Label5.Location = New System.Drawing.Point(7, 63)
		Me.NavRightClick_Label5.Name = "NavRightClick_Label5"
		Me.NavRightClick_Label5.Size = New System.Drawing.Size(104, 17)
		Me.NavRightClick_Label5.TabIndex = 119
		Me.NavRightClick_Label5.Text = "Menü Nr.5"
		Me.NavRightClick_Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NavRightClick_Label4
		'
		Me.NavRightClick_Label4.BackColor = System.Drawing.Color.Silver
		Me.NavRightClick_Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Label4.Location = New System.Drawing.Point(7, 47)
		Me.NavRightClick_Label4.Name = "NavRightClick_Label4"
		Me.NavRightClick_Label4.Size = New System.Drawing.Size(104, 17)
		Me.NavRightClick_Label4.TabIndex = 118
		Me.NavRightClick_Label4.Text = "Menü Nr.4"
		Me.NavRightClick_Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NavRightClick_Label2
		'
		Me.NavRightClick_Label2.BackColor = System.Drawing.Color.Silver
		Me.NavRightClick_Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Label2.Location = New System.Drawing.Point(7, 15)
		Me.NavRightClick_Label2.Name = "NavRightClick_Label2"
		Me.NavRightClick_Label2.Size = New System.Drawing.Size(104, 17)
		Me.NavRightClick_Label2.TabIndex = 116
		Me.NavRightClick_Label2.Text = "Menü Nr.2"
		Me.NavRightClick_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'NavRightClick_Label1
		'
		Me.NavRightClick_Label1.BackColor = System.Drawing.Color.Silver
		Me.NavRightClick_Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavRightClick_Label1.Location = New System.Drawing.Point(7, -1)
		Me.NavRightClick_Label1.Name = "NavRightClick_Label1"
		Me.NavRightClick_Label1.Size = New System.Drawing.Size(104, 17)
		Me.NavRightClick_Label1.TabIndex = 115
		Me.NavRightClick_Label1.Text = "Menü Nr.1"
		Me.NavRightClick_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'DataGridView_General
		'
		Me.DataGridView_General.AllowUserToResizeRows = False
		Me.DataGridView_General.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView_General.Location = New System.Drawing.Point(327, 40)
		Me.DataGridView_General.Name = "DataGridView_General"
		Me.DataGridView_General.Size = New System.Drawing.Size(465, 352)
		Me.DataGridView_General.TabIndex = 117
		Me.DataGridView_General.Visible = False
		'
		'Label_DataGridView
		'
		Me.Label_DataGridView.BackColor = System.Drawing.Color.Azure
		Me.Label_DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label_DataGridView.Location = New System.Drawing.Point(327, 25)
		Me.Label_DataGridView.Name = "Label_DataGridView"
		Me.Label_DataGridView.Size = New System.Drawing.Size(465, 17)
		Me.Label_DataGridView.TabIndex = 20
		Me.Label_DataGridView.Text = "Tabelle:"
		Me.Label_DataGridView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label_DataGridView.Visible = False
		'
		'RegistryPanel
		'
		Me.RegistryPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVPLC)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVPLC)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_Del)
		Me.RegistryPanel.Controls.Add(Me.Label_Reg_Info)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_Close)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_ALL)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVREZ)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVREZ)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVARC)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVARC)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVAT)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVAT)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVP)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVP)
		Me.RegistryPanel.Controls.Add(Me.Button_Reg_TVL)
		Me.RegistryPanel.Controls.Add(Me.PictureBox_Reg_TVL)
		Me.RegistryPanel.Location = New System.Drawing.Point(128, 25)
		Me.RegistryPanel.Name = "RegistryPanel"
		Me.RegistryPanel.Size = New System.Drawing.Size(664, 367)
		Me.RegistryPanel.TabIndex = 118
		Me.RegistryPanel.Visible = False
		'
		'Button_Reg_TVPLC
		'
		Me.Button_Reg_TVPLC.Location = New System.Drawing.Point(40, 176)
		Me.Button_Reg_TVPLC.Name = "Button_Reg_TVPLC"
		Me.Button_Reg_TVPLC.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVPLC.TabIndex = 15
		Me.Button_Reg_TVPLC.Text = "Register BriroLix PLC-Config (*.tvplc)"
		Me.Button_Reg_TVPLC.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVPLC
		'
		Me.PictureBox_Reg_TVPLC.Image = My.Resources.Resources.TVPLC_Files
		Me.PictureBox_Reg_TVPLC.Location = New System.Drawing.Point(16, 176)
		Me.PictureBox_Reg_TVPLC.Name = "PictureBox_Reg_TVPLC"
		Me.PictureBox_Reg_TVPLC.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVPLC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVPLC.TabIndex = 14
		Me.PictureBox_Reg_TVPLC.TabStop = False
		'
		'Button_Reg_Del
		'
		Me.Button_Reg_Del.Location = New System.Drawing.Point(16, SHGFI_ICON)
		Me.Button_Reg_Del.Name = "Button_Reg_Del"
		Me.Button_Reg_Del.Size = New System.Drawing.Size(280, 24)
		Me.Button_Reg_Del.TabIndex = 13
		Me.Button_Reg_Del.Text = "Register alle BriroLix Dateien Enfernen"
		Me.Button_Reg_Del.UseVisualStyleBackColor = True
		'
		'Label_Reg_Info
		'
		Me.Label_Reg_Info.BackColor = System.Drawing.Color.Ivory
		Me.Label_Reg_Info.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label_Reg_Info.Location = New System.Drawing.Point(312, 16)
		Me.Label_Reg_Info.Name = "Label_Reg_Info"
		Me.Label_Reg_Info.Size = New System.Drawing.Size(336, 152)
		Me.Label_Reg_Info.TabIndex = 12
		Me.Label_Reg_Info.Text = resources.GetString("Label_Reg_Info.Text")
		'
		'Button_Reg_Close
		'
		Me.Button_Reg_Close.Location = New System.Drawing.Point(16, 328)
		Me.Button_Reg_Close.Name = "Button_Reg_Close"
		Me.Button_Reg_Close.Size = New System.Drawing.Size(96, 24)
		Me.Button_Reg_Close.TabIndex = 11
		Me.Button_Reg_Close.Text = "Schliessen"
		Me.Button_Reg_Close.UseVisualStyleBackColor = True
		'
		'Button_Reg_ALL
		'
		Me.Button_Reg_ALL.Location = New System.Drawing.Point(16, 216)
		Me.Button_Reg_ALL.Name = "Button_Reg_ALL"
		Me.Button_Reg_ALL.Size = New System.Drawing.Size(280, 24)
		Me.Button_Reg_ALL.TabIndex = 10
		Me.Button_Reg_ALL.Text = "Register alle BriroLix Dateien"
		Me.Button_Reg_ALL.UseVisualStyleBackColor = True
		'
		'Button_Reg_TVREZ
		'
		Me.Button_Reg_TVREZ.Location = New System.Drawing.Point(40, 144)
		Me.Button_Reg_TVREZ.Name = "Button_Reg_TVREZ"
		Me.Button_Reg_TVREZ.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVREZ.TabIndex = 9
		Me.Button_Reg_TVREZ.Text = "Register BriroLix Rezept (*.tvrez)"
		Me.Button_Reg_TVREZ.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVREZ
		'
		Me.PictureBox_Reg_TVREZ.Image = My.Resources.Resources.TVREZ_Files
		Me.PictureBox_Reg_TVREZ.Location = New System.Drawing.Point(16, 144)
		Me.PictureBox_Reg_TVREZ.Name = "PictureBox_Reg_TVREZ"
		Me.PictureBox_Reg_TVREZ.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVREZ.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVREZ.TabIndex = 8
		Me.PictureBox_Reg_TVREZ.TabStop = False
		'
		'Button_Reg_TVARC
		'
		Me.Button_Reg_TVARC.Location = New System.Drawing.Point(40, 112)
		Me.Button_Reg_TVARC.Name = "Button_Reg_TVARC"
		Me.Button_Reg_TVARC.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVARC.TabIndex = 7
		Me.Button_Reg_TVARC.Text = "Register BriroLix Archiv (*.tvarc)"
		Me.Button_Reg_TVARC.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVARC
		'
		Me.PictureBox_Reg_TVARC.Image = My.Resources.Resources.TVARC_Files
		Me.PictureBox_Reg_TVARC.Location = New System.Drawing.Point(16, 112)
		Me.PictureBox_Reg_TVARC.Name = "PictureBox_Reg_TVARC"
		Me.PictureBox_Reg_TVARC.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVARC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVARC.TabIndex = 6
		Me.PictureBox_Reg_TVARC.TabStop = False
		'
		'Button_Reg_TVAT
		'
		Me.Button_Reg_TVAT.Location = New System.Drawing.Point(40, 80)
		Me.Button_Reg_TVAT.Name = "Button_Reg_TVAT"
		Me.Button_Reg_TVAT.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVAT.TabIndex = 5
		Me.Button_Reg_TVAT.Text = "Register BriroLix Alarmtabelle (*.tvat)"
		Me.Button_Reg_TVAT.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVAT
		'
		Me.PictureBox_Reg_TVAT.Image = My.Resources.Resources.TVAT_Files
		Me.PictureBox_Reg_TVAT.Location = New System.Drawing.Point(16, 80)
		Me.PictureBox_Reg_TVAT.Name = "PictureBox_Reg_TVAT"
		Me.PictureBox_Reg_TVAT.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVAT.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVAT.TabIndex = 4
		Me.PictureBox_Reg_TVAT.TabStop = False
		'
		'Button_Reg_TVP
		'
		Me.Button_Reg_TVP.Location = New System.Drawing.Point(40, 48)
		Me.Button_Reg_TVP.Name = "Button_Reg_TVP"
		Me.Button_Reg_TVP.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVP.TabIndex = 3
		Me.Button_Reg_TVP.Text = "Register BriroLix Page (*.tvp)"
		Me.Button_Reg_TVP.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVP
		'
		Me.PictureBox_Reg_TVP.Image = My.Resources.Resources.TVP_Files
		Me.PictureBox_Reg_TVP.Location = New System.Drawing.Point(16, 48)
		Me.PictureBox_Reg_TVP.Name = "PictureBox_Reg_TVP"
		Me.PictureBox_Reg_TVP.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVP.TabIndex = 2
		Me.PictureBox_Reg_TVP.TabStop = False
		'
		'Button_Reg_TVL
		'
		Me.Button_Reg_TVL.Location = New System.Drawing.Point(40, 16)
		Me.Button_Reg_TVL.Name = "Button_Reg_TVL"
		Me.Button_Reg_TVL.Size = New System.Drawing.Size(SHGFI_ICON, 24)
		Me.Button_Reg_TVL.TabIndex = 1
		Me.Button_Reg_TVL.Text = "Register BriroLix Loader (*.tvl)"
		Me.Button_Reg_TVL.UseVisualStyleBackColor = True
		'
		'PictureBox_Reg_TVL
		'
		Me.PictureBox_Reg_TVL.Image = My.Resources.Resources.TVL_Files
		Me.PictureBox_Reg_TVL.Location = New System.Drawing.Point(16, 16)
		Me.PictureBox_Reg_TVL.Name = "PictureBox_Reg_TVL"
		Me.PictureBox_Reg_TVL.Size = New System.Drawing.Size(24, 24)
		Me.PictureBox_Reg_TVL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox_Reg_TVL.TabIndex = 0
		Me.PictureBox_Reg_TVL.TabStop = False
		'
		'NavGear
		'
		Me.NavGear.BackColor = System.Drawing.Color.Azure
		Me.NavGear.BackgroundImage = CType(resources.GetObject("NavGear.BackgroundImage"), System.Drawing.Image)
		Me.NavGear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.NavGear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NavGear.ForeColor = System.Drawing.Color.Black
		Me.NavGear.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
		Me.NavGear.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7})
		Me.NavGear.Location = New System.Drawing.Point(0, 25)
		Me.NavGear.MultiSelect = False
		Me.NavGear.Name = "NavGear"
		Me.NavGear.Size = New System.Drawing.Size(122, 367)
		Me.NavGear.TabIndex = 102
		Me.NavGear.UseCompatibleStateImageBehavior = False
		Me.NavGear.View = System.Windows.Forms.View.List
		'
		'TreeView_Steuerungen
		'
		Me.TreeView_Steuerungen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TreeView_Steuerungen.HideSelection = False
		Me.TreeView_Steuerungen.HotTracking = True
		Me.TreeView_Steuerungen.Location = New System.Drawing.Point(128, 25)
		Me.TreeView_Steuerungen.Name = "TreeView_Steuerungen"
		Me.TreeView_Steuerungen.Size = New System.Drawing.Size(200, 367)
		Me.TreeView_Steuerungen.TabIndex = 113
		Me.TreeView_Steuerungen.Visible = False
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.Silver
		Me.ClientSize = New System.Drawing.Size(794, 573)
		Me.Controls.Add(Me.Panel_Grundeinstellung)
		Me.Controls.Add(Me.Label_DataGridView)
		Me.Controls.Add(Me.DataGridView_General)
		Me.Controls.Add(Me.TreeView_Steuerungen)
		Me.Controls.Add(Me.Panel_Steuerungen)
		Me.Controls.Add(Me.NavRightClick_Panel)
		Me.Controls.Add(Me.Button4)
		Me.Controls.Add(Me.Button3)
		Me.Controls.Add(Me.Shape02)
		Me.Controls.Add(Me.Button7)
		Me.Controls.Add(Me.NavGear)
		Me.Controls.Add(Me.AxMediaPlayer1)
		Me.Controls.Add(Me.Button27)
		Me.Controls.Add(Me.Button26)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.Button5)
		Me.Controls.Add(Me.Button6)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.AxMediaPlayer2)
		Me.Controls.Add(Me.Shape01)
		Me.Controls.Add(Me.Shape03)
		Me.Controls.Add(Me.RegistryPanel)
		Me.Controls.Add(Me.ListView_General)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Menu = Me.MainMenu1
		Me.MinimumSize = New System.Drawing.Size(800, 600)
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Tag = "Hauptfenster-BriroLix"
		Me.Text = "BriroLix"
		Me.Panel_Grundeinstellung.ResumeLayout(False)
		Me.Panel_Grundeinstellung.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.Panel22.ResumeLayout(False)
		Me.Panel22.PerformLayout()
		Me.Panel2.ResumeLayout(False)
		Me.Panel5.ResumeLayout(False)
		Me.Panel5.PerformLayout()
		Me.Panel23.ResumeLayout(False)
		Me.Panel23.PerformLayout()
		CType(Me.GraphicsPreview, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel25.ResumeLayout(False)
		Me.Panel25.PerformLayout()
		Me.Panel24.ResumeLayout(False)
		Me.Panel24.PerformLayout()
		Me.Panel3.ResumeLayout(False)
		Me.Panel4.ResumeLayout(False)
		Me.Panel4.PerformLayout()
		CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel_Steuerungen.ResumeLayout(False)
		Me.Panel_Steuerungen.PerformLayout()
		Me.NavRightClick_Panel.ResumeLayout(False)
		CType(Me.DataGridView_General, System.ComponentModel.ISupportInitialize).EndInit()
		Me.RegistryPanel.ResumeLayout(False)
		CType(Me.PictureBox_Reg_TVPLC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox_Reg_TVREZ, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox_Reg_TVARC, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox_Reg_TVAT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox_Reg_TVP, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox_Reg_TVL, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Private components As System.ComponentModel.IContainer
	Friend WithEvents AxMediaPlayer2 As AxMediaPlayer.AxMediaPlayer
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button5 As System.Windows.Forms.Button
	Friend WithEvents Button6 As System.Windows.Forms.Button
	Friend WithEvents Button26 As System.Windows.Forms.Button
	Friend WithEvents Button27 As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label136 As System.Windows.Forms.Label
	Friend WithEvents Label137 As System.Windows.Forms.Label
	Friend WithEvents Label139 As System.Windows.Forms.Label
	Friend WithEvents Label140 As System.Windows.Forms.Label
	Friend WithEvents Label151 As System.Windows.Forms.Label
	Friend WithEvents Label156 As System.Windows.Forms.Label
	Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents Panel23 As System.Windows.Forms.Panel
	Friend WithEvents Panel24 As System.Windows.Forms.Panel
	Friend WithEvents Panel_Grundeinstellung As System.Windows.Forms.Panel
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
	Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
