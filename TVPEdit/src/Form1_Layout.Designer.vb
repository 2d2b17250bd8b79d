Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_SchriftColor_Text_C = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Schrift = New System.Windows.Forms.Button
        Me.Label_SchriftColor_Choose_BGC = New System.Windows.Forms.Label
        Me.Label_SchriftColor_Choose_TC = New System.Windows.Forms.Label
        Me.TextBox_Allgemein1_Text = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein1_Gedruckt = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein1_NurText = New System.Windows.Forms.TextBox
        Me.TextBox_Obj_Height = New System.Windows.Forms.TextBox
        Me.TextBox_Obj_Top = New System.Windows.Forms.TextBox
        Me.TextBox_Obj_Width = New System.Windows.Forms.TextBox
        Me.TextBox_Obj_Left = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein2_Untergrenze = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein2_Komma1 = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein2_Obergrenze = New System.Windows.Forms.TextBox
        Me.TextBox_Allgemein2_Komma2 = New System.Windows.Forms.TextBox
        Me.TextBox_Sonstiges_Hilfetext = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_Offset_X = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_Offset_Y = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_WertBis = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_WertVon = New System.Windows.Forms.TextBox
        Me.ComboBox_Steuern_Objekt = New System.Windows.Forms.ComboBox
        Me.TextBox_Seiten_Hohe = New System.Windows.Forms.TextBox
        Me.TextBox_Seiten_Breite = New System.Windows.Forms.TextBox
        Me.Button_Call_Variablen_01 = New System.Windows.Forms.Button
        Me.Button_Call_Variablen_02 = New System.Windows.Forms.Button
        Me.Button_Call_Graphics_01 = New System.Windows.Forms.Button
        Me.Button_Call_Sounds_01 = New System.Windows.Forms.Button
        Me.TextBox_Steuern_AVar = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_EVar = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_Offset_Y_Var = New System.Windows.Forms.TextBox
        Me.TextBox_Steuern_Offset_X_Var = New System.Windows.Forms.TextBox
        Me.Button_Call_Variablen_05 = New System.Windows.Forms.Button
        Me.Button_Call_Variablen_06 = New System.Windows.Forms.Button
        Me.Button_Call_Variablen_08 = New System.Windows.Forms.Button
        Me.Button_Call_Variablen_07 = New System.Windows.Forms.Button
        Me.Button_Call_Variablen_09 = New System.Windows.Forms.Button
        Me.TextBox_Steuern_Visible_Var = New System.Windows.Forms.TextBox
        Me.ComboBox_Allgemein2_Datentyp = New System.Windows.Forms.ComboBox
        Me.ComboBox_Allgemein2_Feldtyp = New System.Windows.Forms.ComboBox
        Me.TextBox_SchriftColor_BGfarbe = New System.Windows.Forms.TextBox
        Me.TextBox_SchriftColor_Textfarbe = New System.Windows.Forms.TextBox
        Me.Button_Call_Graphics_02 = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_SO = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_S = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_SW = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_O = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_W = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_NO = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_N = New System.Windows.Forms.Button
        Me.Button_SchriftColor_Text_NW = New System.Windows.Forms.Button
        Me.Panel_Window = New System.Windows.Forms.Panel
        Me.Shape_N = New System.Windows.Forms.Label
        Me.Shape_W = New System.Windows.Forms.Label
        Me.Shape_O = New System.Windows.Forms.Label
        Me.Shape_S = New System.Windows.Forms.Label
        Me.Line_Cross_O = New System.Windows.Forms.Label
        Me.Line_Cross_S = New System.Windows.Forms.Label
        Me.Auswahl = New System.Windows.Forms.Label
        Me.Line_Cross_W = New System.Windows.Forms.Label
        Me.Line_Cross_N = New System.Windows.Forms.Label
        Me.Line_Bottom = New System.Windows.Forms.Label
        Me.Line_Top = New System.Windows.Forms.Label
        Me.Line_Right = New System.Windows.Forms.Label
        Me.Line_Left = New System.Windows.Forms.Label
        Me.Shape_NW = New System.Windows.Forms.Label
        Me.Shape_NO = New System.Windows.Forms.Label
        Me.Shape_SO = New System.Windows.Forms.Label
        Me.Shape_SW = New System.Windows.Forms.Label
        Me.GroupBox_Einstellungen = New System.Windows.Forms.GroupBox
        Me.PictureBox_Down = New System.Windows.Forms.PictureBox
        Me.PictureBox_Up = New System.Windows.Forms.PictureBox
        Me.P_Objekte = New System.Windows.Forms.Panel
        Me.P_Obj_Allgemein3 = New System.Windows.Forms.Panel
        Me.TextBox_Object_Picture = New System.Windows.Forms.TextBox
        Me.CheckBox_Object_Stretch = New System.Windows.Forms.CheckBox
        Me.Label_Object_Picture = New System.Windows.Forms.Label
        Me.Label_Object_PickColor = New System.Windows.Forms.Label
        Me.Label_Object_Color = New System.Windows.Forms.Label
        Me.Label_Sonstiges = New System.Windows.Forms.Label
        Me.Label_Steuern = New System.Windows.Forms.Label
        Me.Label_SchriftColor = New System.Windows.Forms.Label
        Me.Label_Allgemein = New System.Windows.Forms.Label
        Me.P_Obj_Position = New System.Windows.Forms.Panel
        Me.Label_Obj_X2 = New System.Windows.Forms.Label
        Me.Label_Obj_X1 = New System.Windows.Forms.Label
        Me.Label_Obj_Grosse = New System.Windows.Forms.Label
        Me.Label_Obj_Position = New System.Windows.Forms.Label
        Me.CheckBox_Schalter = New System.Windows.Forms.CheckBox
        Me.CheckBox_SchriftColor_Rand = New System.Windows.Forms.CheckBox
        Me.CheckBox_SchriftColor_Flach = New System.Windows.Forms.CheckBox
        Me.P_Obj_Allgemein2 = New System.Windows.Forms.Panel
        Me.Label_Allgemein2_Datentyp = New System.Windows.Forms.Label
        Me.Label_Allgemein2_Obergrenze = New System.Windows.Forms.Label
        Me.Label_Allgemein2_Untergrenze = New System.Windows.Forms.Label
        Me.Label_Allgemein2_Komma2 = New System.Windows.Forms.Label
        Me.Label_Allgemein2_Komma1 = New System.Windows.Forms.Label
        Me.Label_Allgemein2_Feldtyp = New System.Windows.Forms.Label
        Me.P_Obj_Sonstiges = New System.Windows.Forms.Panel
        Me.Label_Sonstiges_Hilfetext = New System.Windows.Forms.Label
        Me.P_Obj_Steuern = New System.Windows.Forms.Panel
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Label_Steuern_EVar = New System.Windows.Forms.Label
        Me.Label_Steuern_AVar = New System.Windows.Forms.Label
        Me.Label_Steuern_Offset_Y = New System.Windows.Forms.Label
        Me.Label_Steuern_Offset_X = New System.Windows.Forms.Label
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.ListBox_Steuern = New System.Windows.Forms.ListBox
        Me.Label_Steuern_Steuern = New System.Windows.Forms.Label
        Me.Label_Steuern_Anzeigen = New System.Windows.Forms.Label
        Me.Label_Steuern_Variable = New System.Windows.Forms.Label
        Me.Label_Steuern_WertBis = New System.Windows.Forms.Label
        Me.Label_Steuern_Objekt = New System.Windows.Forms.Label
        Me.Label_Steuern_WertVon = New System.Windows.Forms.Label
        Me.P_Obj_Fonts = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBox_CS_Hintergrundfarbe = New System.Windows.Forms.ComboBox
        Me.ComboBox_CS_Textfarbe = New System.Windows.Forms.ComboBox
        Me.Label_SchriftColor_BGfarbe = New System.Windows.Forms.Label
        Me.Label_SchriftColor_Textfarbe = New System.Windows.Forms.Label
        Me.P_Obj_Allgemein1 = New System.Windows.Forms.Panel
        Me.Label_Allgemein1_Gedruckt = New System.Windows.Forms.Label
        Me.Label_Allgemein1_Text = New System.Windows.Forms.Label
        Me.P_Setup_Seite = New System.Windows.Forms.Panel
        Me.TextBox_Page_Sound = New System.Windows.Forms.TextBox
        Me.TextBox_BG_Picture = New System.Windows.Forms.TextBox
        Me.Label_Seiten_X = New System.Windows.Forms.Label
        Me.Label_Seiten_Grosse = New System.Windows.Forms.Label
        Me.Label_Sound_Time = New System.Windows.Forms.Label
        Me.Button_Sound_Play = New System.Windows.Forms.Button
        Me.TextBox_Page_SoundGroup = New System.Windows.Forms.TextBox
        Me.TextBox_Page_Name = New System.Windows.Forms.TextBox
        Me.Label_Page_Name = New System.Windows.Forms.Label
        Me.CheckBox_Page_SoundLoop = New System.Windows.Forms.CheckBox
        Me.CheckBox_BG_Stretch = New System.Windows.Forms.CheckBox
        Me.Label_Page_Sound = New System.Windows.Forms.Label
        Me.Label_BG_Picture = New System.Windows.Forms.Label
        Me.Label_Page_PickColor = New System.Windows.Forms.Label
        Me.Label_Page_Color = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem_Datei = New System.Windows.Forms.MenuItem
        Me.MenuItem_New = New System.Windows.Forms.MenuItem
        Me.MenuItem_Open = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Save = New System.Windows.Forms.MenuItem
        Me.MenuItem_SaveAs = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Beenden = New System.Windows.Forms.MenuItem
        Me.MenuItem_Bearbeiten = New System.Windows.Forms.MenuItem
        Me.MenuItem_Cut = New System.Windows.Forms.MenuItem
        Me.MenuItem_Copy = New System.Windows.Forms.MenuItem
        Me.MenuItem_Paste = New System.Windows.Forms.MenuItem
        Me.MenuItem_Delete = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Vordergrund = New System.Windows.Forms.MenuItem
        Me.MenuItem_Hintergrund = New System.Windows.Forms.MenuItem
        Me.MenuItem_Extras = New System.Windows.Forms.MenuItem
        Me.MenuItem_Hilfskreuz = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem_ColorSet = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Settings = New System.Windows.Forms.MenuItem
        Me.MenuItem_Fenster = New System.Windows.Forms.MenuItem
        Me.MenuItem_Hilfe = New System.Windows.Forms.MenuItem
        Me.MenuItem_Hilfe_Hilfe = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.MenuItem_Info = New System.Windows.Forms.MenuItem
        Me.MenuItem_Homepage = New System.Windows.Forms.MenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SndTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AxMediaPlayer2 = New AxMediaPlayer.AxMediaPlayer
        Me.AxMediaPlayer1 = New AxMediaPlayer.AxMediaPlayer
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer
        Me.Rezeptblock = New System.Windows.Forms.PictureBox
        Me.ToolStrip_System = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_New = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Open = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Save = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_SaveAs = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Copy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Paste = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Cut = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Vordergrund = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Hintergrund = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip_Toolbox = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_AddLabel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AddLine = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AddEA = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AddButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AddGrafik = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_AddComboBox = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Timer_GlobalKey = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Window.SuspendLayout()
        Me.GroupBox_Einstellungen.SuspendLayout()
        CType(Me.PictureBox_Down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Up, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.P_Objekte.SuspendLayout()
        Me.P_Obj_Allgemein3.SuspendLayout()
        Me.P_Obj_Position.SuspendLayout()
        Me.P_Obj_Allgemein2.SuspendLayout()
        Me.P_Obj_Sonstiges.SuspendLayout()
        Me.P_Obj_Steuern.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.P_Obj_Fonts.SuspendLayout()
        Me.P_Obj_Allgemein1.SuspendLayout()
        Me.P_Setup_Seite.SuspendLayout()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.LeftToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.RightToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        CType(Me.Rezeptblock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip_System.SuspendLayout()
        Me.ToolStrip_Toolbox.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_SchriftColor_Text_C
        '
        Me.Button_SchriftColor_Text_C.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SchriftColor_Text_C.Location = New System.Drawing.Point(44, 61)
        Me.Button_SchriftColor_Text_C.Name = "Button_SchriftColor_Text_C"
        Me.Button_SchriftColor_Text_C.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_C.TabIndex = 47
        Me.Button_SchriftColor_Text_C.Text = "©"
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_C, "Ausrichtung Zentriert")
        '
        'Button_SchriftColor_Schrift
        '
        Me.Button_SchriftColor_Schrift.Location = New System.Drawing.Point(0, 8)
        Me.Button_SchriftColor_Schrift.Name = "Button_SchriftColor_Schrift"
        Me.Button_SchriftColor_Schrift.Size = New System.Drawing.Size(112, 20)
        Me.Button_SchriftColor_Schrift.TabIndex = 30
        Me.Button_SchriftColor_Schrift.Text = "Schriftart ändern"
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Schrift, "Schriftart ändern")
        '
        'Label_SchriftColor_Choose_BGC
        '
        Me.Label_SchriftColor_Choose_BGC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SchriftColor_Choose_BGC.Location = New System.Drawing.Point(223, 60)
        Me.Label_SchriftColor_Choose_BGC.Name = "Label_SchriftColor_Choose_BGC"
        Me.Label_SchriftColor_Choose_BGC.Size = New System.Drawing.Size(40, 20)
        Me.Label_SchriftColor_Choose_BGC.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.Label_SchriftColor_Choose_BGC, "Hintergrundfarbe wählen")
        '
        'Label_SchriftColor_Choose_TC
        '
        Me.Label_SchriftColor_Choose_TC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SchriftColor_Choose_TC.Location = New System.Drawing.Point(223, 8)
        Me.Label_SchriftColor_Choose_TC.Name = "Label_SchriftColor_Choose_TC"
        Me.Label_SchriftColor_Choose_TC.Size = New System.Drawing.Size(40, 20)
        Me.Label_SchriftColor_Choose_TC.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.Label_SchriftColor_Choose_TC, "Textfarbe wählen")
        '
        'TextBox_Allgemein1_Text
        '
        Me.TextBox_Allgemein1_Text.Location = New System.Drawing.Point(64, 8)
        Me.TextBox_Allgemein1_Text.Multiline = True
        Me.TextBox_Allgemein1_Text.Name = "TextBox_Allgemein1_Text"
        Me.TextBox_Allgemein1_Text.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Allgemein1_Text.Size = New System.Drawing.Size(520, 48)
        Me.TextBox_Allgemein1_Text.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein1_Text, "Text im Normalen Zustand")
        '
        'TextBox_Allgemein1_Gedruckt
        '
        Me.TextBox_Allgemein1_Gedruckt.Location = New System.Drawing.Point(64, 64)
        Me.TextBox_Allgemein1_Gedruckt.Multiline = True
        Me.TextBox_Allgemein1_Gedruckt.Name = "TextBox_Allgemein1_Gedruckt"
        Me.TextBox_Allgemein1_Gedruckt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Allgemein1_Gedruckt.Size = New System.Drawing.Size(520, 48)
        Me.TextBox_Allgemein1_Gedruckt.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein1_Gedruckt, "Text im gedrückten Zustand")
        '
        'TextBox_Allgemein1_NurText
        '
        Me.TextBox_Allgemein1_NurText.Location = New System.Drawing.Point(64, 8)
        Me.TextBox_Allgemein1_NurText.Multiline = True
        Me.TextBox_Allgemein1_NurText.Name = "TextBox_Allgemein1_NurText"
        Me.TextBox_Allgemein1_NurText.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Allgemein1_NurText.Size = New System.Drawing.Size(520, 104)
        Me.TextBox_Allgemein1_NurText.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein1_NurText, "Text")
        '
        'TextBox_Obj_Height
        '
        Me.TextBox_Obj_Height.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Obj_Height.Location = New System.Drawing.Point(129, 8)
        Me.TextBox_Obj_Height.Name = "TextBox_Obj_Height"
        Me.TextBox_Obj_Height.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Obj_Height.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.TextBox_Obj_Height, "Höhe")
        '
        'TextBox_Obj_Top
        '
        Me.TextBox_Obj_Top.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Obj_Top.Location = New System.Drawing.Point(129, 32)
        Me.TextBox_Obj_Top.Name = "TextBox_Obj_Top"
        Me.TextBox_Obj_Top.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Obj_Top.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TextBox_Obj_Top, "Y-Koordinate")
        '
        'TextBox_Obj_Width
        '
        Me.TextBox_Obj_Width.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Obj_Width.Location = New System.Drawing.Point(76, 8)
        Me.TextBox_Obj_Width.Name = "TextBox_Obj_Width"
        Me.TextBox_Obj_Width.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Obj_Width.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.TextBox_Obj_Width, "Breite")
        '
        'TextBox_Obj_Left
        '
        Me.TextBox_Obj_Left.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Obj_Left.Location = New System.Drawing.Point(76, 32)
        Me.TextBox_Obj_Left.Name = "TextBox_Obj_Left"
        Me.TextBox_Obj_Left.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Obj_Left.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.TextBox_Obj_Left, "X-Koordinate")
        '
        'TextBox_Allgemein2_Untergrenze
        '
        Me.TextBox_Allgemein2_Untergrenze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Allgemein2_Untergrenze.Location = New System.Drawing.Point(431, 8)
        Me.TextBox_Allgemein2_Untergrenze.Name = "TextBox_Allgemein2_Untergrenze"
        Me.TextBox_Allgemein2_Untergrenze.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_Allgemein2_Untergrenze.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein2_Untergrenze, "Wert der Unteren Eingabegrenze")
        '
        'TextBox_Allgemein2_Komma1
        '
        Me.TextBox_Allgemein2_Komma1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Allgemein2_Komma1.Location = New System.Drawing.Point(135, 56)
        Me.TextBox_Allgemein2_Komma1.Name = "TextBox_Allgemein2_Komma1"
        Me.TextBox_Allgemein2_Komma1.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_Allgemein2_Komma1.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein2_Komma1, "Anzahl der Vorkommastellen")
        '
        'TextBox_Allgemein2_Obergrenze
        '
        Me.TextBox_Allgemein2_Obergrenze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Allgemein2_Obergrenze.Location = New System.Drawing.Point(431, 32)
        Me.TextBox_Allgemein2_Obergrenze.Name = "TextBox_Allgemein2_Obergrenze"
        Me.TextBox_Allgemein2_Obergrenze.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_Allgemein2_Obergrenze.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein2_Obergrenze, "Wert der Oberen Eingabegrenze")
        '
        'TextBox_Allgemein2_Komma2
        '
        Me.TextBox_Allgemein2_Komma2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Allgemein2_Komma2.Location = New System.Drawing.Point(135, 80)
        Me.TextBox_Allgemein2_Komma2.Name = "TextBox_Allgemein2_Komma2"
        Me.TextBox_Allgemein2_Komma2.Size = New System.Drawing.Size(150, 20)
        Me.TextBox_Allgemein2_Komma2.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.TextBox_Allgemein2_Komma2, "Anzahl der Nachkommastellen")
        '
        'TextBox_Sonstiges_Hilfetext
        '
        Me.TextBox_Sonstiges_Hilfetext.Location = New System.Drawing.Point(64, 8)
        Me.TextBox_Sonstiges_Hilfetext.Multiline = True
        Me.TextBox_Sonstiges_Hilfetext.Name = "TextBox_Sonstiges_Hilfetext"
        Me.TextBox_Sonstiges_Hilfetext.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Sonstiges_Hilfetext.Size = New System.Drawing.Size(520, 104)
        Me.TextBox_Sonstiges_Hilfetext.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.TextBox_Sonstiges_Hilfetext, "Hilfetext / TooltipText")
        '
        'TextBox_Steuern_Offset_X
        '
        Me.TextBox_Steuern_Offset_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_Offset_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_Offset_X.Location = New System.Drawing.Point(242, 65)
        Me.TextBox_Steuern_Offset_X.Name = "TextBox_Steuern_Offset_X"
        Me.TextBox_Steuern_Offset_X.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_Steuern_Offset_X.TabIndex = 109
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_Offset_X, "Offset X-Achse | Konstante")
        '
        'TextBox_Steuern_Offset_Y
        '
        Me.TextBox_Steuern_Offset_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_Offset_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_Offset_Y.Location = New System.Drawing.Point(242, 89)
        Me.TextBox_Steuern_Offset_Y.Name = "TextBox_Steuern_Offset_Y"
        Me.TextBox_Steuern_Offset_Y.Size = New System.Drawing.Size(40, 20)
        Me.TextBox_Steuern_Offset_Y.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_Offset_Y, "Offset Y-Achse | Konstante")
        '
        'TextBox_Steuern_WertBis
        '
        Me.TextBox_Steuern_WertBis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_WertBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_WertBis.Location = New System.Drawing.Point(63, 96)
        Me.TextBox_Steuern_WertBis.Name = "TextBox_Steuern_WertBis"
        Me.TextBox_Steuern_WertBis.Size = New System.Drawing.Size(137, 20)
        Me.TextBox_Steuern_WertBis.TabIndex = 102
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_WertBis, "Wert bis | Konstante")
        '
        'TextBox_Steuern_WertVon
        '
        Me.TextBox_Steuern_WertVon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_WertVon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_WertVon.Location = New System.Drawing.Point(63, 72)
        Me.TextBox_Steuern_WertVon.Name = "TextBox_Steuern_WertVon"
        Me.TextBox_Steuern_WertVon.Size = New System.Drawing.Size(137, 20)
        Me.TextBox_Steuern_WertVon.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_WertVon, "Wert von | Konstante")
        '
        'ComboBox_Steuern_Objekt
        '
        Me.ComboBox_Steuern_Objekt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Steuern_Objekt.Items.AddRange(New Object() {"Sichtbar", "Einblenden", "Ausblenden"})
        Me.ComboBox_Steuern_Objekt.Location = New System.Drawing.Point(64, 24)
        Me.ComboBox_Steuern_Objekt.Name = "ComboBox_Steuern_Objekt"
        Me.ComboBox_Steuern_Objekt.Size = New System.Drawing.Size(136, 21)
        Me.ComboBox_Steuern_Objekt.TabIndex = 96
        Me.ComboBox_Steuern_Objekt.Text = "Sichtbar"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Steuern_Objekt, "Objekteigenschaft")
        '
        'TextBox_Seiten_Hohe
        '
        Me.TextBox_Seiten_Hohe.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBox_Seiten_Hohe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Seiten_Hohe.Location = New System.Drawing.Point(729, 24)
        Me.TextBox_Seiten_Hohe.Name = "TextBox_Seiten_Hohe"
        Me.TextBox_Seiten_Hohe.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Seiten_Hohe.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me.TextBox_Seiten_Hohe, "Höhe")
        '
        'TextBox_Seiten_Breite
        '
        Me.TextBox_Seiten_Breite.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextBox_Seiten_Breite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Seiten_Breite.Location = New System.Drawing.Point(676, 24)
        Me.TextBox_Seiten_Breite.Name = "TextBox_Seiten_Breite"
        Me.TextBox_Seiten_Breite.Size = New System.Drawing.Size(39, 20)
        Me.TextBox_Seiten_Breite.TabIndex = 100
        Me.ToolTip1.SetToolTip(Me.TextBox_Seiten_Breite, "Breite")
        '
        'Button_Call_Variablen_01
        '
        Me.Button_Call_Variablen_01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_01.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_01.Location = New System.Drawing.Point(426, 9)
        Me.Button_Call_Variablen_01.Name = "Button_Call_Variablen_01"
        Me.Button_Call_Variablen_01.Size = New System.Drawing.Size(19, 19)
        Me.Button_Call_Variablen_01.TabIndex = 210
        Me.Button_Call_Variablen_01.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_01, "Variablen Auswahl | Textfarbe")
        '
        'Button_Call_Variablen_02
        '
        Me.Button_Call_Variablen_02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_02.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_02.Location = New System.Drawing.Point(425, 60)
        Me.Button_Call_Variablen_02.Name = "Button_Call_Variablen_02"
        Me.Button_Call_Variablen_02.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_02.TabIndex = 212
        Me.Button_Call_Variablen_02.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_02, "Variablen Auswahl | Hintergrundfarbe")
        '
        'Button_Call_Graphics_01
        '
        Me.Button_Call_Graphics_01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Graphics_01.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Graphics_01.Location = New System.Drawing.Point(237, 80)
        Me.Button_Call_Graphics_01.Name = "Button_Call_Graphics_01"
        Me.Button_Call_Graphics_01.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Graphics_01.TabIndex = 3
        Me.Button_Call_Graphics_01.Text = "G"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Graphics_01, "Grafik wählen")
        '
        'Button_Call_Sounds_01
        '
        Me.Button_Call_Sounds_01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Sounds_01.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Sounds_01.Location = New System.Drawing.Point(237, 104)
        Me.Button_Call_Sounds_01.Name = "Button_Call_Sounds_01"
        Me.Button_Call_Sounds_01.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Sounds_01.TabIndex = 6
        Me.Button_Call_Sounds_01.Text = "S"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Sounds_01, "Sound wählen")
        '
        'TextBox_Steuern_AVar
        '
        Me.TextBox_Steuern_AVar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_AVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_AVar.Location = New System.Drawing.Point(103, 33)
        Me.TextBox_Steuern_AVar.Name = "TextBox_Steuern_AVar"
        Me.TextBox_Steuern_AVar.Size = New System.Drawing.Size(120, 20)
        Me.TextBox_Steuern_AVar.TabIndex = 112
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_AVar, "Ausgabevariable")
        '
        'TextBox_Steuern_EVar
        '
        Me.TextBox_Steuern_EVar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_EVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_EVar.Location = New System.Drawing.Point(103, 9)
        Me.TextBox_Steuern_EVar.Name = "TextBox_Steuern_EVar"
        Me.TextBox_Steuern_EVar.Size = New System.Drawing.Size(120, 20)
        Me.TextBox_Steuern_EVar.TabIndex = 111
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_EVar, "Eingabevariable")
        '
        'TextBox_Steuern_Offset_Y_Var
        '
        Me.TextBox_Steuern_Offset_Y_Var.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_Offset_Y_Var.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_Offset_Y_Var.Location = New System.Drawing.Point(103, 89)
        Me.TextBox_Steuern_Offset_Y_Var.Name = "TextBox_Steuern_Offset_Y_Var"
        Me.TextBox_Steuern_Offset_Y_Var.Size = New System.Drawing.Size(120, 20)
        Me.TextBox_Steuern_Offset_Y_Var.TabIndex = 114
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_Offset_Y_Var, "Offset Y-Achse | Variable")
        '
        'TextBox_Steuern_Offset_X_Var
        '
        Me.TextBox_Steuern_Offset_X_Var.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_Offset_X_Var.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_Offset_X_Var.Location = New System.Drawing.Point(103, 65)
        Me.TextBox_Steuern_Offset_X_Var.Name = "TextBox_Steuern_Offset_X_Var"
        Me.TextBox_Steuern_Offset_X_Var.Size = New System.Drawing.Size(120, 20)
        Me.TextBox_Steuern_Offset_X_Var.TabIndex = 113
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_Offset_X_Var, "Offset X-Achse | Variable")
        '
        'Button_Call_Variablen_05
        '
        Me.Button_Call_Variablen_05.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_05.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_05.Location = New System.Drawing.Point(223, 9)
        Me.Button_Call_Variablen_05.Name = "Button_Call_Variablen_05"
        Me.Button_Call_Variablen_05.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_05.TabIndex = 212
        Me.Button_Call_Variablen_05.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_05, "Variablen Auswahl | Eingabevariable")
        '
        'Button_Call_Variablen_06
        '
        Me.Button_Call_Variablen_06.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_06.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_06.Location = New System.Drawing.Point(223, 33)
        Me.Button_Call_Variablen_06.Name = "Button_Call_Variablen_06"
        Me.Button_Call_Variablen_06.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_06.TabIndex = 213
        Me.Button_Call_Variablen_06.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_06, "Variablen Auswahl | Ausgabevariable")
        '
        'Button_Call_Variablen_08
        '
        Me.Button_Call_Variablen_08.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_08.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_08.Location = New System.Drawing.Point(223, 89)
        Me.Button_Call_Variablen_08.Name = "Button_Call_Variablen_08"
        Me.Button_Call_Variablen_08.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_08.TabIndex = 215
        Me.Button_Call_Variablen_08.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_08, "Variablen Auswahl | Offset Y-Achse")
        '
        'Button_Call_Variablen_07
        '
        Me.Button_Call_Variablen_07.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_07.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_07.Location = New System.Drawing.Point(223, 65)
        Me.Button_Call_Variablen_07.Name = "Button_Call_Variablen_07"
        Me.Button_Call_Variablen_07.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_07.TabIndex = 214
        Me.Button_Call_Variablen_07.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_07, "Variablen Auswahl | Offset X-Achse")
        '
        'Button_Call_Variablen_09
        '
        Me.Button_Call_Variablen_09.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Variablen_09.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Variablen_09.Location = New System.Drawing.Point(180, 48)
        Me.Button_Call_Variablen_09.Name = "Button_Call_Variablen_09"
        Me.Button_Call_Variablen_09.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Variablen_09.TabIndex = 214
        Me.Button_Call_Variablen_09.Text = "V"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Variablen_09, "Schriftart ändern")
        '
        'TextBox_Steuern_Visible_Var
        '
        Me.TextBox_Steuern_Visible_Var.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Steuern_Visible_Var.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Steuern_Visible_Var.Location = New System.Drawing.Point(63, 48)
        Me.TextBox_Steuern_Visible_Var.Name = "TextBox_Steuern_Visible_Var"
        Me.TextBox_Steuern_Visible_Var.Size = New System.Drawing.Size(116, 20)
        Me.TextBox_Steuern_Visible_Var.TabIndex = 213
        Me.ToolTip1.SetToolTip(Me.TextBox_Steuern_Visible_Var, "Sichtbarkeit | Variable")
        '
        'ComboBox_Allgemein2_Datentyp
        '
        Me.ComboBox_Allgemein2_Datentyp.Items.AddRange(New Object() {"Dezimal", "String"})
        Me.ComboBox_Allgemein2_Datentyp.Location = New System.Drawing.Point(136, 31)
        Me.ComboBox_Allgemein2_Datentyp.Name = "ComboBox_Allgemein2_Datentyp"
        Me.ComboBox_Allgemein2_Datentyp.Size = New System.Drawing.Size(149, 21)
        Me.ComboBox_Allgemein2_Datentyp.TabIndex = 42
        Me.ComboBox_Allgemein2_Datentyp.Text = "Dezimal"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Allgemein2_Datentyp, "Datentyp")
        '
        'ComboBox_Allgemein2_Feldtyp
        '
        Me.ComboBox_Allgemein2_Feldtyp.Items.AddRange(New Object() {"EA Feld", "Eingabefeld", "Ausgabefeld"})
        Me.ComboBox_Allgemein2_Feldtyp.Location = New System.Drawing.Point(136, 7)
        Me.ComboBox_Allgemein2_Feldtyp.Name = "ComboBox_Allgemein2_Feldtyp"
        Me.ComboBox_Allgemein2_Feldtyp.Size = New System.Drawing.Size(149, 21)
        Me.ComboBox_Allgemein2_Feldtyp.TabIndex = 36
        Me.ComboBox_Allgemein2_Feldtyp.Text = "EA Feld"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Allgemein2_Feldtyp, "Feldtyp")
        '
        'TextBox_SchriftColor_BGfarbe
        '
        Me.TextBox_SchriftColor_BGfarbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_SchriftColor_BGfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SchriftColor_BGfarbe.Location = New System.Drawing.Point(262, 60)
        Me.TextBox_SchriftColor_BGfarbe.Name = "TextBox_SchriftColor_BGfarbe"
        Me.TextBox_SchriftColor_BGfarbe.Size = New System.Drawing.Size(163, 20)
        Me.TextBox_SchriftColor_BGfarbe.TabIndex = 211
        Me.ToolTip1.SetToolTip(Me.TextBox_SchriftColor_BGfarbe, "Hintrgrundfarbe | Variable")
        '
        'TextBox_SchriftColor_Textfarbe
        '
        Me.TextBox_SchriftColor_Textfarbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_SchriftColor_Textfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_SchriftColor_Textfarbe.Location = New System.Drawing.Point(262, 8)
        Me.TextBox_SchriftColor_Textfarbe.Name = "TextBox_SchriftColor_Textfarbe"
        Me.TextBox_SchriftColor_Textfarbe.Size = New System.Drawing.Size(164, 20)
        Me.TextBox_SchriftColor_Textfarbe.TabIndex = 209
        Me.ToolTip1.SetToolTip(Me.TextBox_SchriftColor_Textfarbe, "Textfarbe | Variable")
        '
        'Button_Call_Graphics_02
        '
        Me.Button_Call_Graphics_02.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Call_Graphics_02.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Call_Graphics_02.Location = New System.Drawing.Point(237, 64)
        Me.Button_Call_Graphics_02.Name = "Button_Call_Graphics_02"
        Me.Button_Call_Graphics_02.Size = New System.Drawing.Size(20, 20)
        Me.Button_Call_Graphics_02.TabIndex = 39
        Me.Button_Call_Graphics_02.Text = "G"
        Me.ToolTip1.SetToolTip(Me.Button_Call_Graphics_02, "Grafik wählen")
        '
        'Button_SchriftColor_Text_SO
        '
        Me.Button_SchriftColor_Text_SO.Image = My.Resources.Resources.Schrift_Pfeil_SuedOst
        Me.Button_SchriftColor_Text_SO.Location = New System.Drawing.Point(68, 85)
        Me.Button_SchriftColor_Text_SO.Name = "Button_SchriftColor_Text_SO"
        Me.Button_SchriftColor_Text_SO.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_SO.TabIndex = 91
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_SO, "Ausrichtung Unten-Rechts")
        '
        'Button_SchriftColor_Text_S
        '
        Me.Button_SchriftColor_Text_S.Image = My.Resources.Resources.Schrift_Pfeil_Unten
        Me.Button_SchriftColor_Text_S.Location = New System.Drawing.Point(44, 85)
        Me.Button_SchriftColor_Text_S.Name = "Button_SchriftColor_Text_S"
        Me.Button_SchriftColor_Text_S.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_S.TabIndex = 90
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_S, "Ausrichtung Unten-Mitte")
        '
        'Button_SchriftColor_Text_SW
        '
        Me.Button_SchriftColor_Text_SW.Image = My.Resources.Resources.Schrift_Pfeil_SuedWest
        Me.Button_SchriftColor_Text_SW.Location = New System.Drawing.Point(20, 85)
        Me.Button_SchriftColor_Text_SW.Name = "Button_SchriftColor_Text_SW"
        Me.Button_SchriftColor_Text_SW.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_SW.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_SW, "Ausrichtung Unten-Links")
        '
        'Button_SchriftColor_Text_O
        '
        Me.Button_SchriftColor_Text_O.Image = My.Resources.Resources.Schrift_Pfeil_Rechts
        Me.Button_SchriftColor_Text_O.Location = New System.Drawing.Point(68, 61)
        Me.Button_SchriftColor_Text_O.Name = "Button_SchriftColor_Text_O"
        Me.Button_SchriftColor_Text_O.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_O.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_O, "Ausrichtung Mitte-Rechts")
        '
        'Button_SchriftColor_Text_W
        '
        Me.Button_SchriftColor_Text_W.Image = My.Resources.Resources.Schrift_Pfeil_Links
        Me.Button_SchriftColor_Text_W.Location = New System.Drawing.Point(20, 61)
        Me.Button_SchriftColor_Text_W.Name = "Button_SchriftColor_Text_W"
        Me.Button_SchriftColor_Text_W.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_W.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_W, "Ausrichtung Mitte-Links")
        '
        'Button_SchriftColor_Text_NO
        '
        Me.Button_SchriftColor_Text_NO.Image = My.Resources.Resources.Schrift_Pfeil_NordOst
        Me.Button_SchriftColor_Text_NO.Location = New System.Drawing.Point(68, 37)
        Me.Button_SchriftColor_Text_NO.Name = "Button_SchriftColor_Text_NO"
        Me.Button_SchriftColor_Text_NO.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_NO.TabIndex = 84
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_NO, "Ausrichtung Oben-Rechts")
        '
        'Button_SchriftColor_Text_N
        '
        Me.Button_SchriftColor_Text_N.Image = My.Resources.Resources.Schrift_Pfeil_Oben
        Me.Button_SchriftColor_Text_N.Location = New System.Drawing.Point(44, 37)
        Me.Button_SchriftColor_Text_N.Name = "Button_SchriftColor_Text_N"
        Me.Button_SchriftColor_Text_N.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_N.TabIndex = 83
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_N, "Ausrichtung Oben-Mitte")
        '
        'Button_SchriftColor_Text_NW
        '
        Me.Button_SchriftColor_Text_NW.Image = My.Resources.Resources.Schrift_Pfeil_NordWest
        Me.Button_SchriftColor_Text_NW.Location = New System.Drawing.Point(20, 37)
        Me.Button_SchriftColor_Text_NW.Name = "Button_SchriftColor_Text_NW"
        Me.Button_SchriftColor_Text_NW.Size = New System.Drawing.Size(25, 25)
        Me.Button_SchriftColor_Text_NW.TabIndex = 82
        Me.ToolTip1.SetToolTip(Me.Button_SchriftColor_Text_NW, "Ausrichtung Oben-Links")
        '
        'Panel_Window
        '
        Me.Panel_Window.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Window.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel_Window.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Window.Controls.Add(Me.Shape_N)
        Me.Panel_Window.Controls.Add(Me.Shape_W)
        Me.Panel_Window.Controls.Add(Me.Shape_O)
        Me.Panel_Window.Controls.Add(Me.Shape_S)
        Me.Panel_Window.Controls.Add(Me.Line_Cross_O)
        Me.Panel_Window.Controls.Add(Me.Line_Cross_S)
        Me.Panel_Window.Controls.Add(Me.Auswahl)
        Me.Panel_Window.Controls.Add(Me.Line_Cross_W)
        Me.Panel_Window.Controls.Add(Me.Line_Cross_N)
        Me.Panel_Window.Controls.Add(Me.Line_Bottom)
        Me.Panel_Window.Controls.Add(Me.Line_Top)
        Me.Panel_Window.Controls.Add(Me.Line_Right)
        Me.Panel_Window.Controls.Add(Me.Line_Left)
        Me.Panel_Window.Controls.Add(Me.Shape_NW)
        Me.Panel_Window.Controls.Add(Me.Shape_NO)
        Me.Panel_Window.Controls.Add(Me.Shape_SO)
        Me.Panel_Window.Controls.Add(Me.Shape_SW)
        Me.Panel_Window.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Window.Name = "Panel_Window"
        Me.Panel_Window.Size = New System.Drawing.Size(640, 480)
        Me.Panel_Window.TabIndex = 32
        Me.Panel_Window.Tag = "Seiten HP"
        Me.Panel_Window.Visible = False
        '
        'Shape_N
        '
        Me.Shape_N.AllowDrop = True
        Me.Shape_N.BackColor = System.Drawing.Color.White
        Me.Shape_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_N.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Shape_N.Location = New System.Drawing.Point(8, 515)
        Me.Shape_N.Name = "Shape_N"
        Me.Shape_N.Size = New System.Drawing.Size(7, 7)
        Me.Shape_N.TabIndex = 100
        Me.Shape_N.Visible = False
        '
        'Shape_W
        '
        Me.Shape_W.AllowDrop = True
        Me.Shape_W.BackColor = System.Drawing.Color.White
        Me.Shape_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_W.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Shape_W.Location = New System.Drawing.Point(24, 515)
        Me.Shape_W.Name = "Shape_W"
        Me.Shape_W.Size = New System.Drawing.Size(7, 7)
        Me.Shape_W.TabIndex = 102
        Me.Shape_W.Visible = False
        '
        'Shape_O
        '
        Me.Shape_O.AllowDrop = True
        Me.Shape_O.BackColor = System.Drawing.Color.White
        Me.Shape_O.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_O.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Shape_O.Location = New System.Drawing.Point(32, 515)
        Me.Shape_O.Name = "Shape_O"
        Me.Shape_O.Size = New System.Drawing.Size(7, 7)
        Me.Shape_O.TabIndex = 103
        Me.Shape_O.Visible = False
        '
        'Shape_S
        '
        Me.Shape_S.AllowDrop = True
        Me.Shape_S.BackColor = System.Drawing.Color.White
        Me.Shape_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_S.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Shape_S.Location = New System.Drawing.Point(16, 515)
        Me.Shape_S.Name = "Shape_S"
        Me.Shape_S.Size = New System.Drawing.Size(7, 7)
        Me.Shape_S.TabIndex = 101
        Me.Shape_S.Visible = False
        '
        'Line_Cross_O
        '
        Me.Line_Cross_O.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Cross_O.Location = New System.Drawing.Point(24, 544)
        Me.Line_Cross_O.Name = "Line_Cross_O"
        Me.Line_Cross_O.Size = New System.Drawing.Size(10, 1)
        Me.Line_Cross_O.TabIndex = 99
        Me.Line_Cross_O.Visible = False
        '
        'Line_Cross_S
        '
        Me.Line_Cross_S.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Cross_S.Location = New System.Drawing.Point(16, 544)
        Me.Line_Cross_S.Name = "Line_Cross_S"
        Me.Line_Cross_S.Size = New System.Drawing.Size(1, 10)
        Me.Line_Cross_S.TabIndex = 98
        Me.Line_Cross_S.Visible = False
        '
        'Auswahl
        '
        Me.Auswahl.BackColor = System.Drawing.Color.Transparent
        Me.Auswahl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Auswahl.Location = New System.Drawing.Point(8, 560)
        Me.Auswahl.Name = "Auswahl"
        Me.Auswahl.Size = New System.Drawing.Size(16, 16)
        Me.Auswahl.TabIndex = 97
        Me.Auswahl.Visible = False
        '
        'Line_Cross_W
        '
        Me.Line_Cross_W.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Cross_W.Location = New System.Drawing.Point(24, 552)
        Me.Line_Cross_W.Name = "Line_Cross_W"
        Me.Line_Cross_W.Size = New System.Drawing.Size(10, 1)
        Me.Line_Cross_W.TabIndex = 96
        Me.Line_Cross_W.Visible = False
        '
        'Line_Cross_N
        '
        Me.Line_Cross_N.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Cross_N.Location = New System.Drawing.Point(8, 544)
        Me.Line_Cross_N.Name = "Line_Cross_N"
        Me.Line_Cross_N.Size = New System.Drawing.Size(1, 10)
        Me.Line_Cross_N.TabIndex = 95
        Me.Line_Cross_N.Visible = False
        '
        'Line_Bottom
        '
        Me.Line_Bottom.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Bottom.Location = New System.Drawing.Point(64, 536)
        Me.Line_Bottom.Name = "Line_Bottom"
        Me.Line_Bottom.Size = New System.Drawing.Size(10, 1)
        Me.Line_Bottom.TabIndex = 94
        Me.Line_Bottom.Visible = False
        '
        'Line_Top
        '
        Me.Line_Top.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Top.Location = New System.Drawing.Point(64, 528)
        Me.Line_Top.Name = "Line_Top"
        Me.Line_Top.Size = New System.Drawing.Size(10, 1)
        Me.Line_Top.TabIndex = 93
        Me.Line_Top.Visible = False
        '
        'Line_Right
        '
        Me.Line_Right.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Right.Location = New System.Drawing.Point(56, 528)
        Me.Line_Right.Name = "Line_Right"
        Me.Line_Right.Size = New System.Drawing.Size(1, 10)
        Me.Line_Right.TabIndex = 92
        Me.Line_Right.Visible = False
        '
        'Line_Left
        '
        Me.Line_Left.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line_Left.Location = New System.Drawing.Point(48, 528)
        Me.Line_Left.Name = "Line_Left"
        Me.Line_Left.Size = New System.Drawing.Size(1, 10)
        Me.Line_Left.TabIndex = 91
        Me.Line_Left.Visible = False
        '
        'Shape_NW
        '
        Me.Shape_NW.AllowDrop = True
        Me.Shape_NW.BackColor = System.Drawing.Color.White
        Me.Shape_NW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_NW.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Shape_NW.Location = New System.Drawing.Point(8, 528)
        Me.Shape_NW.Name = "Shape_NW"
        Me.Shape_NW.Size = New System.Drawing.Size(7, 7)
        Me.Shape_NW.TabIndex = 87
        Me.Shape_NW.Visible = False
        '
        'Shape_NO
        '
        Me.Shape_NO.AllowDrop = True
        Me.Shape_NO.BackColor = System.Drawing.Color.White
        Me.Shape_NO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_NO.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Shape_NO.Location = New System.Drawing.Point(24, 528)
        Me.Shape_NO.Name = "Shape_NO"
        Me.Shape_NO.Size = New System.Drawing.Size(7, 7)
        Me.Shape_NO.TabIndex = 89
        Me.Shape_NO.Visible = False
        '
        'Shape_SO
        '
        Me.Shape_SO.AllowDrop = True
        Me.Shape_SO.BackColor = System.Drawing.Color.White
        Me.Shape_SO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_SO.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.Shape_SO.Location = New System.Drawing.Point(32, 528)
        Me.Shape_SO.Name = "Shape_SO"
        Me.Shape_SO.Size = New System.Drawing.Size(7, 7)
        Me.Shape_SO.TabIndex = 90
        Me.Shape_SO.Visible = False
        '
        'Shape_SW
        '
        Me.Shape_SW.AllowDrop = True
        Me.Shape_SW.BackColor = System.Drawing.Color.White
        Me.Shape_SW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shape_SW.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.Shape_SW.Location = New System.Drawing.Point(16, 528)
        Me.Shape_SW.Name = "Shape_SW"
        Me.Shape_SW.Size = New System.Drawing.Size(7, 7)
        Me.Shape_SW.TabIndex = 88
        Me.Shape_SW.Visible = False
        '
        'GroupBox_Einstellungen
        '
        Me.GroupBox_Einstellungen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Einstellungen.Controls.Add(Me.PictureBox_Down)
        Me.GroupBox_Einstellungen.Controls.Add(Me.PictureBox_Up)
        Me.GroupBox_Einstellungen.Controls.Add(Me.P_Objekte)
        Me.GroupBox_Einstellungen.Controls.Add(Me.P_Setup_Seite)
        Me.GroupBox_Einstellungen.Location = New System.Drawing.Point(0, 2)
        Me.GroupBox_Einstellungen.Name = "GroupBox_Einstellungen"
        Me.GroupBox_Einstellungen.Size = New System.Drawing.Size(792, 160)
        Me.GroupBox_Einstellungen.TabIndex = 49
        Me.GroupBox_Einstellungen.TabStop = False
        Me.GroupBox_Einstellungen.Text = "Einstellungen:"
        '
        'PictureBox_Down
        '
        Me.PictureBox_Down.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Down.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Down.Image = CType(resources.GetObject("PictureBox_Down.Image"), System.Drawing.Image)
        Me.PictureBox_Down.Location = New System.Drawing.Point(768, 0)
        Me.PictureBox_Down.Name = "PictureBox_Down"
        Me.PictureBox_Down.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Down.TabIndex = 6
        Me.PictureBox_Down.TabStop = False
        '
        'PictureBox_Up
        '
        Me.PictureBox_Up.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Up.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Up.Image = CType(resources.GetObject("PictureBox_Up.Image"), System.Drawing.Image)
        Me.PictureBox_Up.Location = New System.Drawing.Point(768, 0)
        Me.PictureBox_Up.Name = "PictureBox_Up"
        Me.PictureBox_Up.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Up.TabIndex = 5
        Me.PictureBox_Up.TabStop = False
        Me.PictureBox_Up.Visible = False
        '
        'P_Objekte
        '
        Me.P_Objekte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Allgemein3)
        Me.P_Objekte.Controls.Add(Me.Label_Sonstiges)
        Me.P_Objekte.Controls.Add(Me.Label_Steuern)
        Me.P_Objekte.Controls.Add(Me.Label_SchriftColor)
        Me.P_Objekte.Controls.Add(Me.Label_Allgemein)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Position)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Allgemein2)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Sonstiges)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Steuern)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Fonts)
        Me.P_Objekte.Controls.Add(Me.P_Obj_Allgemein1)
        Me.P_Objekte.Location = New System.Drawing.Point(8, 16)
        Me.P_Objekte.Name = "P_Objekte"
        Me.P_Objekte.Size = New System.Drawing.Size(776, 136)
        Me.P_Objekte.TabIndex = 3
        Me.P_Objekte.Tag = "Button-Eigenschaften"
        Me.P_Objekte.Visible = False
        '
        'P_Obj_Allgemein3
        '
        Me.P_Obj_Allgemein3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Allgemein3.Controls.Add(Me.Button_Call_Graphics_02)
        Me.P_Obj_Allgemein3.Controls.Add(Me.TextBox_Object_Picture)
        Me.P_Obj_Allgemein3.Controls.Add(Me.CheckBox_Object_Stretch)
        Me.P_Obj_Allgemein3.Controls.Add(Me.Label_Object_Picture)
        Me.P_Obj_Allgemein3.Controls.Add(Me.Label_Object_PickColor)
        Me.P_Obj_Allgemein3.Controls.Add(Me.Label_Object_Color)
        Me.P_Obj_Allgemein3.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Allgemein3.Name = "P_Obj_Allgemein3"
        Me.P_Obj_Allgemein3.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Allgemein3.TabIndex = 72
        Me.P_Obj_Allgemein3.Tag = "Eingabefeld-Allgemein"
        '
        'TextBox_Object_Picture
        '
        Me.TextBox_Object_Picture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Object_Picture.BackColor = System.Drawing.Color.White
        Me.TextBox_Object_Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Object_Picture.Location = New System.Drawing.Point(112, 64)
        Me.TextBox_Object_Picture.Name = "TextBox_Object_Picture"
        Me.TextBox_Object_Picture.Size = New System.Drawing.Size(125, 20)
        Me.TextBox_Object_Picture.TabIndex = 37
        '
        'CheckBox_Object_Stretch
        '
        Me.CheckBox_Object_Stretch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Object_Stretch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Object_Stretch.Location = New System.Drawing.Point(283, 68)
        Me.CheckBox_Object_Stretch.Name = "CheckBox_Object_Stretch"
        Me.CheckBox_Object_Stretch.Size = New System.Drawing.Size(117, 16)
        Me.CheckBox_Object_Stretch.TabIndex = 41
        Me.CheckBox_Object_Stretch.Text = "Bild strecken"
        '
        'Label_Object_Picture
        '
        Me.Label_Object_Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Object_Picture.Location = New System.Drawing.Point(8, 64)
        Me.Label_Object_Picture.Name = "Label_Object_Picture"
        Me.Label_Object_Picture.Size = New System.Drawing.Size(105, 20)
        Me.Label_Object_Picture.TabIndex = 42
        Me.Label_Object_Picture.Text = "Hintergrund Bild:"
        Me.Label_Object_Picture.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Object_PickColor
        '
        Me.Label_Object_PickColor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label_Object_PickColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Object_PickColor.Location = New System.Drawing.Point(112, 40)
        Me.Label_Object_PickColor.Name = "Label_Object_PickColor"
        Me.Label_Object_PickColor.Size = New System.Drawing.Size(20, 20)
        Me.Label_Object_PickColor.TabIndex = 40
        '
        'Label_Object_Color
        '
        Me.Label_Object_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Object_Color.Location = New System.Drawing.Point(8, 40)
        Me.Label_Object_Color.Name = "Label_Object_Color"
        Me.Label_Object_Color.Size = New System.Drawing.Size(105, 20)
        Me.Label_Object_Color.TabIndex = 38
        Me.Label_Object_Color.Text = "Hintergrund Farbe:"
        Me.Label_Object_Color.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Sonstiges
        '
        Me.Label_Sonstiges.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Sonstiges.Location = New System.Drawing.Point(312, 0)
        Me.Label_Sonstiges.Name = "Label_Sonstiges"
        Me.Label_Sonstiges.Size = New System.Drawing.Size(105, 16)
        Me.Label_Sonstiges.TabIndex = 59
        Me.Label_Sonstiges.Text = "Sonstiges"
        Me.Label_Sonstiges.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Steuern
        '
        Me.Label_Steuern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern.Location = New System.Drawing.Point(208, 0)
        Me.Label_Steuern.Name = "Label_Steuern"
        Me.Label_Steuern.Size = New System.Drawing.Size(105, 16)
        Me.Label_Steuern.TabIndex = 58
        Me.Label_Steuern.Text = "Steuern"
        Me.Label_Steuern.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_SchriftColor
        '
        Me.Label_SchriftColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SchriftColor.Location = New System.Drawing.Point(104, 0)
        Me.Label_SchriftColor.Name = "Label_SchriftColor"
        Me.Label_SchriftColor.Size = New System.Drawing.Size(105, 16)
        Me.Label_SchriftColor.TabIndex = 57
        Me.Label_SchriftColor.Text = "Schrift + Farbe"
        Me.Label_SchriftColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Allgemein
        '
        Me.Label_Allgemein.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein.Location = New System.Drawing.Point(0, 0)
        Me.Label_Allgemein.Name = "Label_Allgemein"
        Me.Label_Allgemein.Size = New System.Drawing.Size(105, 16)
        Me.Label_Allgemein.TabIndex = 56
        Me.Label_Allgemein.Text = "Allgemein"
        Me.Label_Allgemein.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Obj_Position
        '
        Me.P_Obj_Position.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.P_Obj_Position.Controls.Add(Me.TextBox_Obj_Height)
        Me.P_Obj_Position.Controls.Add(Me.TextBox_Obj_Top)
        Me.P_Obj_Position.Controls.Add(Me.Label_Obj_X2)
        Me.P_Obj_Position.Controls.Add(Me.Label_Obj_X1)
        Me.P_Obj_Position.Controls.Add(Me.TextBox_Obj_Width)
        Me.P_Obj_Position.Controls.Add(Me.Label_Obj_Grosse)
        Me.P_Obj_Position.Controls.Add(Me.TextBox_Obj_Left)
        Me.P_Obj_Position.Controls.Add(Me.Label_Obj_Position)
        Me.P_Obj_Position.Controls.Add(Me.CheckBox_Schalter)
        Me.P_Obj_Position.Controls.Add(Me.CheckBox_SchriftColor_Rand)
        Me.P_Obj_Position.Controls.Add(Me.CheckBox_SchriftColor_Flach)
        Me.P_Obj_Position.Location = New System.Drawing.Point(600, 16)
        Me.P_Obj_Position.Name = "P_Obj_Position"
        Me.P_Obj_Position.Size = New System.Drawing.Size(176, 120)
        Me.P_Obj_Position.TabIndex = 69
        Me.P_Obj_Position.Tag = "Textfeld-Allgemein"
        '
        'Label_Obj_X2
        '
        Me.Label_Obj_X2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Obj_X2.Location = New System.Drawing.Point(114, 8)
        Me.Label_Obj_X2.Name = "Label_Obj_X2"
        Me.Label_Obj_X2.Size = New System.Drawing.Size(16, 20)
        Me.Label_Obj_X2.TabIndex = 11
        Me.Label_Obj_X2.Text = "x"
        Me.Label_Obj_X2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Obj_X1
        '
        Me.Label_Obj_X1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Obj_X1.Location = New System.Drawing.Point(114, 32)
        Me.Label_Obj_X1.Name = "Label_Obj_X1"
        Me.Label_Obj_X1.Size = New System.Drawing.Size(16, 20)
        Me.Label_Obj_X1.TabIndex = 7
        Me.Label_Obj_X1.Text = "x"
        Me.Label_Obj_X1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Obj_Grosse
        '
        Me.Label_Obj_Grosse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Obj_Grosse.Location = New System.Drawing.Point(13, 8)
        Me.Label_Obj_Grosse.Name = "Label_Obj_Grosse"
        Me.Label_Obj_Grosse.Size = New System.Drawing.Size(64, 20)
        Me.Label_Obj_Grosse.TabIndex = 8
        Me.Label_Obj_Grosse.Text = "Grösse:"
        Me.Label_Obj_Grosse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Obj_Position
        '
        Me.Label_Obj_Position.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Obj_Position.Location = New System.Drawing.Point(13, 32)
        Me.Label_Obj_Position.Name = "Label_Obj_Position"
        Me.Label_Obj_Position.Size = New System.Drawing.Size(64, 20)
        Me.Label_Obj_Position.TabIndex = 4
        Me.Label_Obj_Position.Text = "Position:"
        Me.Label_Obj_Position.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Schalter
        '
        Me.CheckBox_Schalter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Schalter.Location = New System.Drawing.Point(13, 59)
        Me.CheckBox_Schalter.Name = "CheckBox_Schalter"
        Me.CheckBox_Schalter.Size = New System.Drawing.Size(122, 16)
        Me.CheckBox_Schalter.TabIndex = 49
        Me.CheckBox_Schalter.Text = "Schalter"
        '
        'CheckBox_SchriftColor_Rand
        '
        Me.CheckBox_SchriftColor_Rand.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_SchriftColor_Rand.Location = New System.Drawing.Point(13, 75)
        Me.CheckBox_SchriftColor_Rand.Name = "CheckBox_SchriftColor_Rand"
        Me.CheckBox_SchriftColor_Rand.Size = New System.Drawing.Size(116, 16)
        Me.CheckBox_SchriftColor_Rand.TabIndex = 92
        Me.CheckBox_SchriftColor_Rand.Text = "Rahmen aktivieren"
        '
        'CheckBox_SchriftColor_Flach
        '
        Me.CheckBox_SchriftColor_Flach.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_SchriftColor_Flach.Location = New System.Drawing.Point(13, 76)
        Me.CheckBox_SchriftColor_Flach.Name = "CheckBox_SchriftColor_Flach"
        Me.CheckBox_SchriftColor_Flach.Size = New System.Drawing.Size(116, 16)
        Me.CheckBox_SchriftColor_Flach.TabIndex = 33
        Me.CheckBox_SchriftColor_Flach.Text = "Flache Schaltfläche"
        '
        'P_Obj_Allgemein2
        '
        Me.P_Obj_Allgemein2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Allgemein2.Controls.Add(Me.ComboBox_Allgemein2_Datentyp)
        Me.P_Obj_Allgemein2.Controls.Add(Me.TextBox_Allgemein2_Untergrenze)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Datentyp)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Obergrenze)
        Me.P_Obj_Allgemein2.Controls.Add(Me.TextBox_Allgemein2_Komma1)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Untergrenze)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Komma2)
        Me.P_Obj_Allgemein2.Controls.Add(Me.TextBox_Allgemein2_Obergrenze)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Komma1)
        Me.P_Obj_Allgemein2.Controls.Add(Me.Label_Allgemein2_Feldtyp)
        Me.P_Obj_Allgemein2.Controls.Add(Me.ComboBox_Allgemein2_Feldtyp)
        Me.P_Obj_Allgemein2.Controls.Add(Me.TextBox_Allgemein2_Komma2)
        Me.P_Obj_Allgemein2.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Allgemein2.Name = "P_Obj_Allgemein2"
        Me.P_Obj_Allgemein2.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Allgemein2.TabIndex = 69
        Me.P_Obj_Allgemein2.Tag = "Eingabefeld-Allgemein"
        '
        'Label_Allgemein2_Datentyp
        '
        Me.Label_Allgemein2_Datentyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Datentyp.Location = New System.Drawing.Point(8, 32)
        Me.Label_Allgemein2_Datentyp.Name = "Label_Allgemein2_Datentyp"
        Me.Label_Allgemein2_Datentyp.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Datentyp.TabIndex = 41
        Me.Label_Allgemein2_Datentyp.Text = "Datentyp:"
        Me.Label_Allgemein2_Datentyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein2_Obergrenze
        '
        Me.Label_Allgemein2_Obergrenze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Obergrenze.Location = New System.Drawing.Point(304, 32)
        Me.Label_Allgemein2_Obergrenze.Name = "Label_Allgemein2_Obergrenze"
        Me.Label_Allgemein2_Obergrenze.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Obergrenze.TabIndex = 36
        Me.Label_Allgemein2_Obergrenze.Text = "Obere Eingabegrenze:"
        Me.Label_Allgemein2_Obergrenze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein2_Untergrenze
        '
        Me.Label_Allgemein2_Untergrenze.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Untergrenze.Location = New System.Drawing.Point(304, 8)
        Me.Label_Allgemein2_Untergrenze.Name = "Label_Allgemein2_Untergrenze"
        Me.Label_Allgemein2_Untergrenze.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Untergrenze.TabIndex = 35
        Me.Label_Allgemein2_Untergrenze.Text = "Untere Eingabegrenze:"
        Me.Label_Allgemein2_Untergrenze.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein2_Komma2
        '
        Me.Label_Allgemein2_Komma2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Komma2.Location = New System.Drawing.Point(8, 80)
        Me.Label_Allgemein2_Komma2.Name = "Label_Allgemein2_Komma2"
        Me.Label_Allgemein2_Komma2.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Komma2.TabIndex = 38
        Me.Label_Allgemein2_Komma2.Text = "Nachkommastellen:"
        Me.Label_Allgemein2_Komma2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein2_Komma1
        '
        Me.Label_Allgemein2_Komma1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Komma1.Location = New System.Drawing.Point(8, 56)
        Me.Label_Allgemein2_Komma1.Name = "Label_Allgemein2_Komma1"
        Me.Label_Allgemein2_Komma1.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Komma1.TabIndex = 37
        Me.Label_Allgemein2_Komma1.Text = "Vorkommastellen:"
        Me.Label_Allgemein2_Komma1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein2_Feldtyp
        '
        Me.Label_Allgemein2_Feldtyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein2_Feldtyp.Location = New System.Drawing.Point(8, 8)
        Me.Label_Allgemein2_Feldtyp.Name = "Label_Allgemein2_Feldtyp"
        Me.Label_Allgemein2_Feldtyp.Size = New System.Drawing.Size(128, 20)
        Me.Label_Allgemein2_Feldtyp.TabIndex = 35
        Me.Label_Allgemein2_Feldtyp.Text = "Feldtyp:"
        Me.Label_Allgemein2_Feldtyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Obj_Sonstiges
        '
        Me.P_Obj_Sonstiges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Sonstiges.Controls.Add(Me.TextBox_Sonstiges_Hilfetext)
        Me.P_Obj_Sonstiges.Controls.Add(Me.Label_Sonstiges_Hilfetext)
        Me.P_Obj_Sonstiges.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Sonstiges.Name = "P_Obj_Sonstiges"
        Me.P_Obj_Sonstiges.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Sonstiges.TabIndex = 64
        Me.P_Obj_Sonstiges.Tag = "Button-Sonstiges"
        '
        'Label_Sonstiges_Hilfetext
        '
        Me.Label_Sonstiges_Hilfetext.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Sonstiges_Hilfetext.Location = New System.Drawing.Point(0, 8)
        Me.Label_Sonstiges_Hilfetext.Name = "Label_Sonstiges_Hilfetext"
        Me.Label_Sonstiges_Hilfetext.Size = New System.Drawing.Size(65, 20)
        Me.Label_Sonstiges_Hilfetext.TabIndex = 52
        Me.Label_Sonstiges_Hilfetext.Text = "Hilfetext:"
        Me.Label_Sonstiges_Hilfetext.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Obj_Steuern
        '
        Me.P_Obj_Steuern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Steuern.Controls.Add(Me.SplitContainer2)
        Me.P_Obj_Steuern.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Steuern.Name = "P_Obj_Steuern"
        Me.P_Obj_Steuern.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Steuern.TabIndex = 71
        Me.P_Obj_Steuern.Tag = "Eingabefeld-Steuern"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BackColor = System.Drawing.Color.DarkGray
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Silver
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Call_Variablen_08)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_Steuern_EVar)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Call_Variablen_07)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_Steuern_AVar)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Call_Variablen_06)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_Steuern_Offset_Y)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_Call_Variablen_05)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_Offset_Y)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_Offset_Y_Var)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_Offset_X)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_Offset_X_Var)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label_Steuern_Offset_X)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_AVar)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBox_Steuern_EVar)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(601, 120)
        Me.SplitContainer2.SplitterDistance = 282
        Me.SplitContainer2.TabIndex = 104
        '
        'Label_Steuern_EVar
        '
        Me.Label_Steuern_EVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_EVar.Location = New System.Drawing.Point(0, 9)
        Me.Label_Steuern_EVar.Name = "Label_Steuern_EVar"
        Me.Label_Steuern_EVar.Size = New System.Drawing.Size(104, 20)
        Me.Label_Steuern_EVar.TabIndex = 92
        Me.Label_Steuern_EVar.Text = "Eingabevariable:"
        Me.Label_Steuern_EVar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_AVar
        '
        Me.Label_Steuern_AVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_AVar.Location = New System.Drawing.Point(0, 33)
        Me.Label_Steuern_AVar.Name = "Label_Steuern_AVar"
        Me.Label_Steuern_AVar.Size = New System.Drawing.Size(104, 20)
        Me.Label_Steuern_AVar.TabIndex = 71
        Me.Label_Steuern_AVar.Text = "Ausgabevariable:"
        Me.Label_Steuern_AVar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_Offset_Y
        '
        Me.Label_Steuern_Offset_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Offset_Y.Location = New System.Drawing.Point(0, 89)
        Me.Label_Steuern_Offset_Y.Name = "Label_Steuern_Offset_Y"
        Me.Label_Steuern_Offset_Y.Size = New System.Drawing.Size(104, 20)
        Me.Label_Steuern_Offset_Y.TabIndex = 105
        Me.Label_Steuern_Offset_Y.Text = "Offset Y-Achse:"
        Me.Label_Steuern_Offset_Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_Offset_X
        '
        Me.Label_Steuern_Offset_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Offset_X.Location = New System.Drawing.Point(0, 65)
        Me.Label_Steuern_Offset_X.Name = "Label_Steuern_Offset_X"
        Me.Label_Steuern_Offset_X.Size = New System.Drawing.Size(104, 20)
        Me.Label_Steuern_Offset_X.TabIndex = 104
        Me.Label_Steuern_Offset_X.Text = "Offset X-Achse:"
        Me.Label_Steuern_Offset_X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.Silver
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListBox_Steuern)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label_Steuern_Steuern)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.Silver
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Steuern_Anzeigen)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox_Steuern_Visible_Var)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox_Steuern_WertBis)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Button_Call_Variablen_09)
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox_Steuern_WertVon)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Steuern_Variable)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Steuern_WertBis)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Steuern_Objekt)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ComboBox_Steuern_Objekt)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label_Steuern_WertVon)
        Me.SplitContainer3.Size = New System.Drawing.Size(315, 120)
        Me.SplitContainer3.SplitterDistance = 110
        Me.SplitContainer3.TabIndex = 105
        '
        'ListBox_Steuern
        '
        Me.ListBox_Steuern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox_Steuern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox_Steuern.Location = New System.Drawing.Point(0, 21)
        Me.ListBox_Steuern.MultiColumn = True
        Me.ListBox_Steuern.Name = "ListBox_Steuern"
        Me.ListBox_Steuern.Size = New System.Drawing.Size(110, 93)
        Me.ListBox_Steuern.TabIndex = 110
        '
        'Label_Steuern_Steuern
        '
        Me.Label_Steuern_Steuern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Steuern_Steuern.BackColor = System.Drawing.Color.Gray
        Me.Label_Steuern_Steuern.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Steuern.ForeColor = System.Drawing.Color.White
        Me.Label_Steuern_Steuern.Location = New System.Drawing.Point(0, 8)
        Me.Label_Steuern_Steuern.Name = "Label_Steuern_Steuern"
        Me.Label_Steuern_Steuern.Size = New System.Drawing.Size(110, 14)
        Me.Label_Steuern_Steuern.TabIndex = 64
        Me.Label_Steuern_Steuern.Text = "Steuern:"
        Me.Label_Steuern_Steuern.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_Anzeigen
        '
        Me.Label_Steuern_Anzeigen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Steuern_Anzeigen.BackColor = System.Drawing.Color.Gray
        Me.Label_Steuern_Anzeigen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Anzeigen.ForeColor = System.Drawing.Color.White
        Me.Label_Steuern_Anzeigen.Location = New System.Drawing.Point(0, 8)
        Me.Label_Steuern_Anzeigen.Name = "Label_Steuern_Anzeigen"
        Me.Label_Steuern_Anzeigen.Size = New System.Drawing.Size(200, 14)
        Me.Label_Steuern_Anzeigen.TabIndex = 103
        Me.Label_Steuern_Anzeigen.Text = "Objekt Anzeigen:"
        Me.Label_Steuern_Anzeigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_Variable
        '
        Me.Label_Steuern_Variable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Variable.Location = New System.Drawing.Point(0, 48)
        Me.Label_Steuern_Variable.Name = "Label_Steuern_Variable"
        Me.Label_Steuern_Variable.Size = New System.Drawing.Size(64, 20)
        Me.Label_Steuern_Variable.TabIndex = 97
        Me.Label_Steuern_Variable.Text = "Variable:"
        Me.Label_Steuern_Variable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_WertBis
        '
        Me.Label_Steuern_WertBis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_WertBis.Location = New System.Drawing.Point(0, 96)
        Me.Label_Steuern_WertBis.Name = "Label_Steuern_WertBis"
        Me.Label_Steuern_WertBis.Size = New System.Drawing.Size(64, 20)
        Me.Label_Steuern_WertBis.TabIndex = 100
        Me.Label_Steuern_WertBis.Text = "Wert bis:"
        Me.Label_Steuern_WertBis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_Objekt
        '
        Me.Label_Steuern_Objekt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_Objekt.Location = New System.Drawing.Point(0, 24)
        Me.Label_Steuern_Objekt.Name = "Label_Steuern_Objekt"
        Me.Label_Steuern_Objekt.Size = New System.Drawing.Size(64, 20)
        Me.Label_Steuern_Objekt.TabIndex = 95
        Me.Label_Steuern_Objekt.Text = "Objekt:"
        Me.Label_Steuern_Objekt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Steuern_WertVon
        '
        Me.Label_Steuern_WertVon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Steuern_WertVon.Location = New System.Drawing.Point(0, 72)
        Me.Label_Steuern_WertVon.Name = "Label_Steuern_WertVon"
        Me.Label_Steuern_WertVon.Size = New System.Drawing.Size(64, 20)
        Me.Label_Steuern_WertVon.TabIndex = 99
        Me.Label_Steuern_WertVon.Text = "Wert von:"
        Me.Label_Steuern_WertVon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Obj_Fonts
        '
        Me.P_Obj_Fonts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_Call_Variablen_02)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_Call_Variablen_01)
        Me.P_Obj_Fonts.Controls.Add(Me.Label_SchriftColor_Choose_TC)
        Me.P_Obj_Fonts.Controls.Add(Me.Label_SchriftColor_Choose_BGC)
        Me.P_Obj_Fonts.Controls.Add(Me.Label2)
        Me.P_Obj_Fonts.Controls.Add(Me.Label1)
        Me.P_Obj_Fonts.Controls.Add(Me.TextBox_SchriftColor_BGfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.TextBox_SchriftColor_Textfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.ComboBox_CS_Hintergrundfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.ComboBox_CS_Textfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_SO)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_S)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_SW)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_O)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_C)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_W)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Schrift)
        Me.P_Obj_Fonts.Controls.Add(Me.Label_SchriftColor_BGfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.Label_SchriftColor_Textfarbe)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_NO)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_N)
        Me.P_Obj_Fonts.Controls.Add(Me.Button_SchriftColor_Text_NW)
        Me.P_Obj_Fonts.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Fonts.Name = "P_Obj_Fonts"
        Me.P_Obj_Fonts.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Fonts.TabIndex = 61
        Me.P_Obj_Fonts.Tag = "Button-Schrift+Farbe"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(118, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 20)
        Me.Label2.TabIndex = 216
        Me.Label2.Text = "Hintergrundfarbe Color-Set:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(118, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 20)
        Me.Label1.TabIndex = 215
        Me.Label1.Text = "Textfarbe Color-Set:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox_CS_Hintergrundfarbe
        '
        Me.ComboBox_CS_Hintergrundfarbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_CS_Hintergrundfarbe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox_CS_Hintergrundfarbe.FormattingEnabled = True
        Me.ComboBox_CS_Hintergrundfarbe.Location = New System.Drawing.Point(262, 78)
        Me.ComboBox_CS_Hintergrundfarbe.Name = "ComboBox_CS_Hintergrundfarbe"
        Me.ComboBox_CS_Hintergrundfarbe.Size = New System.Drawing.Size(183, 21)
        Me.ComboBox_CS_Hintergrundfarbe.TabIndex = 214
        '
        'ComboBox_CS_Textfarbe
        '
        Me.ComboBox_CS_Textfarbe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_CS_Textfarbe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox_CS_Textfarbe.FormattingEnabled = True
        Me.ComboBox_CS_Textfarbe.Location = New System.Drawing.Point(262, 26)
        Me.ComboBox_CS_Textfarbe.Name = "ComboBox_CS_Textfarbe"
        Me.ComboBox_CS_Textfarbe.Size = New System.Drawing.Size(183, 21)
        Me.ComboBox_CS_Textfarbe.TabIndex = 213
        '
        'Label_SchriftColor_BGfarbe
        '
        Me.Label_SchriftColor_BGfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SchriftColor_BGfarbe.Location = New System.Drawing.Point(118, 60)
        Me.Label_SchriftColor_BGfarbe.Name = "Label_SchriftColor_BGfarbe"
        Me.Label_SchriftColor_BGfarbe.Size = New System.Drawing.Size(106, 20)
        Me.Label_SchriftColor_BGfarbe.TabIndex = 28
        Me.Label_SchriftColor_BGfarbe.Text = "Hintergrundfarbe:"
        Me.Label_SchriftColor_BGfarbe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SchriftColor_Textfarbe
        '
        Me.Label_SchriftColor_Textfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_SchriftColor_Textfarbe.Location = New System.Drawing.Point(118, 8)
        Me.Label_SchriftColor_Textfarbe.Name = "Label_SchriftColor_Textfarbe"
        Me.Label_SchriftColor_Textfarbe.Size = New System.Drawing.Size(106, 20)
        Me.Label_SchriftColor_Textfarbe.TabIndex = 26
        Me.Label_SchriftColor_Textfarbe.Text = "Textfarbe:"
        Me.Label_SchriftColor_Textfarbe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Obj_Allgemein1
        '
        Me.P_Obj_Allgemein1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Obj_Allgemein1.Controls.Add(Me.TextBox_Allgemein1_Text)
        Me.P_Obj_Allgemein1.Controls.Add(Me.TextBox_Allgemein1_Gedruckt)
        Me.P_Obj_Allgemein1.Controls.Add(Me.Label_Allgemein1_Gedruckt)
        Me.P_Obj_Allgemein1.Controls.Add(Me.Label_Allgemein1_Text)
        Me.P_Obj_Allgemein1.Controls.Add(Me.TextBox_Allgemein1_NurText)
        Me.P_Obj_Allgemein1.Location = New System.Drawing.Point(0, 16)
        Me.P_Obj_Allgemein1.Name = "P_Obj_Allgemein1"
        Me.P_Obj_Allgemein1.Size = New System.Drawing.Size(601, 120)
        Me.P_Obj_Allgemein1.TabIndex = 60
        Me.P_Obj_Allgemein1.Tag = "Button-Allgemein"
        '
        'Label_Allgemein1_Gedruckt
        '
        Me.Label_Allgemein1_Gedruckt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein1_Gedruckt.Location = New System.Drawing.Point(0, 64)
        Me.Label_Allgemein1_Gedruckt.Name = "Label_Allgemein1_Gedruckt"
        Me.Label_Allgemein1_Gedruckt.Size = New System.Drawing.Size(64, 20)
        Me.Label_Allgemein1_Gedruckt.TabIndex = 51
        Me.Label_Allgemein1_Gedruckt.Text = "Gedrückt:"
        Me.Label_Allgemein1_Gedruckt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Allgemein1_Text
        '
        Me.Label_Allgemein1_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Allgemein1_Text.Location = New System.Drawing.Point(0, 8)
        Me.Label_Allgemein1_Text.Name = "Label_Allgemein1_Text"
        Me.Label_Allgemein1_Text.Size = New System.Drawing.Size(64, 20)
        Me.Label_Allgemein1_Text.TabIndex = 50
        Me.Label_Allgemein1_Text.Text = "Text"
        Me.Label_Allgemein1_Text.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'P_Setup_Seite
        '
        Me.P_Setup_Seite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P_Setup_Seite.Controls.Add(Me.Button_Call_Sounds_01)
        Me.P_Setup_Seite.Controls.Add(Me.Button_Call_Graphics_01)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_Page_Sound)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_BG_Picture)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_Seiten_Hohe)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Seiten_X)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_Seiten_Breite)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Seiten_Grosse)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Sound_Time)
        Me.P_Setup_Seite.Controls.Add(Me.Button_Sound_Play)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_Page_SoundGroup)
        Me.P_Setup_Seite.Controls.Add(Me.TextBox_Page_Name)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Page_Name)
        Me.P_Setup_Seite.Controls.Add(Me.CheckBox_Page_SoundLoop)
        Me.P_Setup_Seite.Controls.Add(Me.CheckBox_BG_Stretch)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Page_Sound)
        Me.P_Setup_Seite.Controls.Add(Me.Label_BG_Picture)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Page_PickColor)
        Me.P_Setup_Seite.Controls.Add(Me.Label_Page_Color)
        Me.P_Setup_Seite.Enabled = False
        Me.P_Setup_Seite.Location = New System.Drawing.Point(8, 16)
        Me.P_Setup_Seite.Name = "P_Setup_Seite"
        Me.P_Setup_Seite.Size = New System.Drawing.Size(776, 136)
        Me.P_Setup_Seite.TabIndex = 4
        Me.P_Setup_Seite.Tag = "Seiten-Eigenschaften"
        Me.P_Setup_Seite.Visible = False
        '
        'TextBox_Page_Sound
        '
        Me.TextBox_Page_Sound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Page_Sound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Page_Sound.Location = New System.Drawing.Point(112, 104)
        Me.TextBox_Page_Sound.Name = "TextBox_Page_Sound"
        Me.TextBox_Page_Sound.Size = New System.Drawing.Size(125, 20)
        Me.TextBox_Page_Sound.TabIndex = 5
        '
        'TextBox_BG_Picture
        '
        Me.TextBox_BG_Picture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_BG_Picture.BackColor = System.Drawing.Color.White
        Me.TextBox_BG_Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_BG_Picture.Location = New System.Drawing.Point(112, 80)
        Me.TextBox_BG_Picture.Name = "TextBox_BG_Picture"
        Me.TextBox_BG_Picture.Size = New System.Drawing.Size(125, 20)
        Me.TextBox_BG_Picture.TabIndex = 2
        '
        'Label_Seiten_X
        '
        Me.Label_Seiten_X.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label_Seiten_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Seiten_X.Location = New System.Drawing.Point(714, 24)
        Me.Label_Seiten_X.Name = "Label_Seiten_X"
        Me.Label_Seiten_X.Size = New System.Drawing.Size(16, 20)
        Me.Label_Seiten_X.TabIndex = 22
        Me.Label_Seiten_X.Text = "x"
        Me.Label_Seiten_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Seiten_Grosse
        '
        Me.Label_Seiten_Grosse.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label_Seiten_Grosse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Seiten_Grosse.Location = New System.Drawing.Point(613, 24)
        Me.Label_Seiten_Grosse.Name = "Label_Seiten_Grosse"
        Me.Label_Seiten_Grosse.Size = New System.Drawing.Size(64, 20)
        Me.Label_Seiten_Grosse.TabIndex = 19
        Me.Label_Seiten_Grosse.Text = "Grösse:"
        Me.Label_Seiten_Grosse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Sound_Time
        '
        Me.Label_Sound_Time.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label_Sound_Time.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_Sound_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Sound_Time.Location = New System.Drawing.Point(704, 104)
        Me.Label_Sound_Time.Name = "Label_Sound_Time"
        Me.Label_Sound_Time.Size = New System.Drawing.Size(65, 20)
        Me.Label_Sound_Time.TabIndex = 18
        Me.Label_Sound_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label_Sound_Time.Visible = False
        '
        'Button_Sound_Play
        '
        Me.Button_Sound_Play.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Sound_Play.Image = My.Resources.Resources.Allgemein_Lautsprecher
        Me.Button_Sound_Play.Location = New System.Drawing.Point(257, 104)
        Me.Button_Sound_Play.Name = "Button_Sound_Play"
        Me.Button_Sound_Play.Size = New System.Drawing.Size(20, 20)
        Me.Button_Sound_Play.TabIndex = 7
        Me.Button_Sound_Play.UseVisualStyleBackColor = True
        '
        'TextBox_Page_SoundGroup
        '
        Me.TextBox_Page_SoundGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Page_SoundGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Page_SoundGroup.Enabled = False
        Me.TextBox_Page_SoundGroup.Location = New System.Drawing.Point(404, 104)
        Me.TextBox_Page_SoundGroup.Name = "TextBox_Page_SoundGroup"
        Me.TextBox_Page_SoundGroup.Size = New System.Drawing.Size(128, 20)
        Me.TextBox_Page_SoundGroup.TabIndex = 16
        Me.TextBox_Page_SoundGroup.Text = "SoundGroup 0"
        '
        'TextBox_Page_Name
        '
        Me.TextBox_Page_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Page_Name.Location = New System.Drawing.Point(112, 8)
        Me.TextBox_Page_Name.Name = "TextBox_Page_Name"
        Me.TextBox_Page_Name.Size = New System.Drawing.Size(293, 20)
        Me.TextBox_Page_Name.TabIndex = 1
        '
        'Label_Page_Name
        '
        Me.Label_Page_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Page_Name.Location = New System.Drawing.Point(8, 8)
        Me.Label_Page_Name.Name = "Label_Page_Name"
        Me.Label_Page_Name.Size = New System.Drawing.Size(105, 20)
        Me.Label_Page_Name.TabIndex = 11
        Me.Label_Page_Name.Text = "Seiten Name:"
        Me.Label_Page_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Page_SoundLoop
        '
        Me.CheckBox_Page_SoundLoop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Page_SoundLoop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Page_SoundLoop.Location = New System.Drawing.Point(283, 108)
        Me.CheckBox_Page_SoundLoop.Name = "CheckBox_Page_SoundLoop"
        Me.CheckBox_Page_SoundLoop.Size = New System.Drawing.Size(117, 16)
        Me.CheckBox_Page_SoundLoop.TabIndex = 8
        Me.CheckBox_Page_SoundLoop.Text = "Sound wiederholen"
        '
        'CheckBox_BG_Stretch
        '
        Me.CheckBox_BG_Stretch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_BG_Stretch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_BG_Stretch.Location = New System.Drawing.Point(283, 84)
        Me.CheckBox_BG_Stretch.Name = "CheckBox_BG_Stretch"
        Me.CheckBox_BG_Stretch.Size = New System.Drawing.Size(117, 16)
        Me.CheckBox_BG_Stretch.TabIndex = 4
        Me.CheckBox_BG_Stretch.Text = "Bild strecken"
        '
        'Label_Page_Sound
        '
        Me.Label_Page_Sound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Page_Sound.Location = New System.Drawing.Point(8, 104)
        Me.Label_Page_Sound.Name = "Label_Page_Sound"
        Me.Label_Page_Sound.Size = New System.Drawing.Size(105, 20)
        Me.Label_Page_Sound.TabIndex = 6
        Me.Label_Page_Sound.Text = "Hintergrund Sound:"
        Me.Label_Page_Sound.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_BG_Picture
        '
        Me.Label_BG_Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_BG_Picture.Location = New System.Drawing.Point(8, 80)
        Me.Label_BG_Picture.Name = "Label_BG_Picture"
        Me.Label_BG_Picture.Size = New System.Drawing.Size(105, 20)
        Me.Label_BG_Picture.TabIndex = 5
        Me.Label_BG_Picture.Text = "Hintergrund Bild:"
        Me.Label_BG_Picture.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Page_PickColor
        '
        Me.Label_Page_PickColor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label_Page_PickColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Page_PickColor.Location = New System.Drawing.Point(112, 56)
        Me.Label_Page_PickColor.Name = "Label_Page_PickColor"
        Me.Label_Page_PickColor.Size = New System.Drawing.Size(20, 20)
        Me.Label_Page_PickColor.TabIndex = 4
        '
        'Label_Page_Color
        '
        Me.Label_Page_Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Page_Color.Location = New System.Drawing.Point(8, 56)
        Me.Label_Page_Color.Name = "Label_Page_Color"
        Me.Label_Page_Color.Size = New System.Drawing.Size(105, 20)
        Me.Label_Page_Color.TabIndex = 3
        Me.Label_Page_Color.Text = "Hintergrund Farbe:"
        Me.Label_Page_Color.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Datei, Me.MenuItem_Bearbeiten, Me.MenuItem_Extras, Me.MenuItem_Fenster, Me.MenuItem_Hilfe})
        '
        'MenuItem_Datei
        '
        Me.MenuItem_Datei.Index = 0
        Me.MenuItem_Datei.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_New, Me.MenuItem_Open, Me.MenuItem11, Me.MenuItem_Save, Me.MenuItem_SaveAs, Me.MenuItem10, Me.MenuItem_Beenden})
        Me.MenuItem_Datei.Text = "&Datei"
        '
        'MenuItem_New
        '
        Me.MenuItem_New.Index = 0
        Me.MenuItem_New.Text = "Neu"
        '
        'MenuItem_Open
        '
        Me.MenuItem_Open.Index = 1
        Me.MenuItem_Open.Text = "Öffnen"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'MenuItem_Save
        '
        Me.MenuItem_Save.Enabled = False
        Me.MenuItem_Save.Index = 3
        Me.MenuItem_Save.Text = "Speichern"
        '
        'MenuItem_SaveAs
        '
        Me.MenuItem_SaveAs.Enabled = False
        Me.MenuItem_SaveAs.Index = 4
        Me.MenuItem_SaveAs.Text = "Speichern unter"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 5
        Me.MenuItem10.Text = "-"
        '
        'MenuItem_Beenden
        '
        Me.MenuItem_Beenden.Index = 6
        Me.MenuItem_Beenden.Text = "Beenden"
        '
        'MenuItem_Bearbeiten
        '
        Me.MenuItem_Bearbeiten.Index = 1
        Me.MenuItem_Bearbeiten.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Cut, Me.MenuItem_Copy, Me.MenuItem_Paste, Me.MenuItem_Delete, Me.MenuItem27, Me.MenuItem_Vordergrund, Me.MenuItem_Hintergrund})
        Me.MenuItem_Bearbeiten.Text = "&Bearbeiten"
        '
        'MenuItem_Cut
        '
        Me.MenuItem_Cut.Enabled = False
        Me.MenuItem_Cut.Index = 0
        Me.MenuItem_Cut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.MenuItem_Cut.Text = "Ausschneiden"
        '
        'MenuItem_Copy
        '
        Me.MenuItem_Copy.Enabled = False
        Me.MenuItem_Copy.Index = 1
        Me.MenuItem_Copy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.MenuItem_Copy.Text = "Kopieren"
        '
        'MenuItem_Paste
        '
        Me.MenuItem_Paste.Enabled = False
        Me.MenuItem_Paste.Index = 2
        Me.MenuItem_Paste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.MenuItem_Paste.Text = "Einfügen"
        '
        'MenuItem_Delete
        '
        Me.MenuItem_Delete.Enabled = False
        Me.MenuItem_Delete.Index = 3
        Me.MenuItem_Delete.Shortcut = System.Windows.Forms.Shortcut.Del
        Me.MenuItem_Delete.Text = "Löschen"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 4
        Me.MenuItem27.Text = "-"
        '
        'MenuItem_Vordergrund
        '
        Me.MenuItem_Vordergrund.Enabled = False
        Me.MenuItem_Vordergrund.Index = 5
        Me.MenuItem_Vordergrund.Text = "In den Vordergrund"
        '
        'MenuItem_Hintergrund
        '
        Me.MenuItem_Hintergrund.Enabled = False
        Me.MenuItem_Hintergrund.Index = 6
        Me.MenuItem_Hintergrund.Text = "In den Hintergrund"
        '
        'MenuItem_Extras
        '
        Me.MenuItem_Extras.Index = 2
        Me.MenuItem_Extras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Hilfskreuz, Me.MenuItem3, Me.MenuItem_ColorSet, Me.MenuItem2, Me.MenuItem_Settings})
        Me.MenuItem_Extras.Text = "&Extras"
        '
        'MenuItem_Hilfskreuz
        '
        Me.MenuItem_Hilfskreuz.Index = 0
        Me.MenuItem_Hilfskreuz.Text = "Hilfskreuz aus"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MenuItem_ColorSet
        '
        Me.MenuItem_ColorSet.Enabled = False
        Me.MenuItem_ColorSet.Index = 2
        Me.MenuItem_ColorSet.Text = "Color-Set Verwaltung"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'MenuItem_Settings
        '
        Me.MenuItem_Settings.Enabled = False
        Me.MenuItem_Settings.Index = 4
        Me.MenuItem_Settings.Text = "Einstellungen"
        '
        'MenuItem_Fenster
        '
        Me.MenuItem_Fenster.Index = 3
        Me.MenuItem_Fenster.Text = "Fenster"
        '
        'MenuItem_Hilfe
        '
        Me.MenuItem_Hilfe.Index = 4
        Me.MenuItem_Hilfe.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem_Hilfe_Hilfe, Me.MenuItem32, Me.MenuItem_Info, Me.MenuItem_Homepage})
        Me.MenuItem_Hilfe.Text = "&Hilfe"
        '
        'MenuItem_Hilfe_Hilfe
        '
        Me.MenuItem_Hilfe_Hilfe.Enabled = False
        Me.MenuItem_Hilfe_Hilfe.Index = 0
        Me.MenuItem_Hilfe_Hilfe.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuItem_Hilfe_Hilfe.Text = "Hilfe"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 1
        Me.MenuItem32.Text = "-"
        '
        'MenuItem_Info
        '
        Me.MenuItem_Info.Index = 2
        Me.MenuItem_Info.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.MenuItem_Info.Text = "Info"
        '
        'MenuItem_Homepage
        '
        Me.MenuItem_Homepage.Enabled = False
        Me.MenuItem_Homepage.Index = 3
        Me.MenuItem_Homepage.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.MenuItem_Homepage.Text = "Homepage"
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
        Me.AxMediaPlayer2.Location = New System.Drawing.Point(8, 624)
        Me.AxMediaPlayer2.Name = "AxMediaPlayer2"
        Me.AxMediaPlayer2.OcxState = CType(resources.GetObject("AxMediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer2.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer2.TabIndex = 66
        Me.AxMediaPlayer2.Visible = False
        '
        'AxMediaPlayer1
        '
        Me.AxMediaPlayer1.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer1.Location = New System.Drawing.Point(8, 568)
        Me.AxMediaPlayer1.Name = "AxMediaPlayer1"
        Me.AxMediaPlayer1.OcxState = CType(resources.GetObject("AxMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer1.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer1.TabIndex = 101
        Me.AxMediaPlayer1.Visible = False
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Panel_Window)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AxMediaPlayer1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Rezeptblock)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.AxMediaPlayer2)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(736, 408)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'ToolStripContainer1.LeftToolStripPanel
        '
        Me.ToolStripContainer1.LeftToolStripPanel.Controls.Add(Me.ToolStrip_System)
        Me.ToolStripContainer1.LeftToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        '
        'ToolStripContainer1.RightToolStripPanel
        '
        Me.ToolStripContainer1.RightToolStripPanel.BackColor = System.Drawing.Color.Silver
        Me.ToolStripContainer1.RightToolStripPanel.Controls.Add(Me.ToolStrip_Toolbox)
        Me.ToolStripContainer1.RightToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripContainer1.Size = New System.Drawing.Size(792, 408)
        Me.ToolStripContainer1.TabIndex = 102
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        '
        'Rezeptblock
        '
        Me.Rezeptblock.Image = CType(resources.GetObject("Rezeptblock.Image"), System.Drawing.Image)
        Me.Rezeptblock.Location = New System.Drawing.Point(88, 568)
        Me.Rezeptblock.Name = "Rezeptblock"
        Me.Rezeptblock.Size = New System.Drawing.Size(328, 144)
        Me.Rezeptblock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Rezeptblock.TabIndex = 100
        Me.Rezeptblock.TabStop = False
        Me.Rezeptblock.Visible = False
        '
        'ToolStrip_System
        '
        Me.ToolStrip_System.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_System.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_New, Me.ToolStripButton_Open, Me.ToolStripButton_Save, Me.ToolStripButton_SaveAs, Me.ToolStripSeparator2, Me.ToolStripButton_Copy, Me.ToolStripButton_Paste, Me.ToolStripButton_Cut, Me.ToolStripButton_Delete, Me.ToolStripSeparator1, Me.ToolStripButton_Vordergrund, Me.ToolStripButton_Hintergrund})
        Me.ToolStrip_System.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip_System.MinimumSize = New System.Drawing.Size(28, 0)
        Me.ToolStrip_System.Name = "ToolStrip_System"
        Me.ToolStrip_System.Size = New System.Drawing.Size(28, 251)
        Me.ToolStrip_System.TabIndex = 102
        Me.ToolStrip_System.Text = "ToolStrip1"
        '
        'ToolStripButton_New
        '
        Me.ToolStripButton_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_New.Image = My.Resources.Resources.System_Datei_Neu
        Me.ToolStripButton_New.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_New.Name = "ToolStripButton_New"
        Me.ToolStripButton_New.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_New.ToolTipText = "Datei Neu"
        '
        'ToolStripButton_Open
        '
        Me.ToolStripButton_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Open.Image = My.Resources.Resources.System_Datei_Oeffnen
        Me.ToolStripButton_Open.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Open.Name = "ToolStripButton_Open"
        Me.ToolStripButton_Open.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Open.ToolTipText = "Datei Öffnen"
        '
        'ToolStripButton_Save
        '
        Me.ToolStripButton_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Save.Enabled = False
        Me.ToolStripButton_Save.Image = My.Resources.Resources.System_Datei_Speichern
        Me.ToolStripButton_Save.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Save.Name = "ToolStripButton_Save"
        Me.ToolStripButton_Save.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Save.ToolTipText = "Datei Speichern"
        '
        'ToolStripButton_SaveAs
        '
        Me.ToolStripButton_SaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_SaveAs.Enabled = False
        Me.ToolStripButton_SaveAs.Image = My.Resources.Resources.System_Datei_Speichern_Unter
        Me.ToolStripButton_SaveAs.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_SaveAs.Name = "ToolStripButton_SaveAs"
        Me.ToolStripButton_SaveAs.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_SaveAs.ToolTipText = "Datei Speichern Unter"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(26, 6)
        '
        'ToolStripButton_Copy
        '
        Me.ToolStripButton_Copy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Copy.Enabled = False
        Me.ToolStripButton_Copy.Image = My.Resources.Resources.System_Bearbeiten_Kopieren
        Me.ToolStripButton_Copy.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Copy.Name = "ToolStripButton_Copy"
        Me.ToolStripButton_Copy.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Copy.ToolTipText = "Kopieren"
        '
        'ToolStripButton_Paste
        '
        Me.ToolStripButton_Paste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Paste.Enabled = False
        Me.ToolStripButton_Paste.Image = My.Resources.Resources.System_Bearbeiten_Einfuegen
        Me.ToolStripButton_Paste.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Paste.Name = "ToolStripButton_Paste"
        Me.ToolStripButton_Paste.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Paste.ToolTipText = "Einfügen"
        '
        'ToolStripButton_Cut
        '
        Me.ToolStripButton_Cut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Cut.Enabled = False
        Me.ToolStripButton_Cut.Image = My.Resources.Resources.System_Bearbeiten_Ausschneiden
        Me.ToolStripButton_Cut.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Cut.Name = "ToolStripButton_Cut"
        Me.ToolStripButton_Cut.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Cut.ToolTipText = "Ausschneiden"
        '
        'ToolStripButton_Delete
        '
        Me.ToolStripButton_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Delete.Enabled = False
        Me.ToolStripButton_Delete.Image = My.Resources.Resources.System_Bearbeiten_Loeschen
        Me.ToolStripButton_Delete.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        Me.ToolStripButton_Delete.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Delete.ToolTipText = "Löschen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(26, 6)
        '
        'ToolStripButton_Vordergrund
        '
        Me.ToolStripButton_Vordergrund.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Vordergrund.Enabled = False
        Me.ToolStripButton_Vordergrund.Image = My.Resources.Resources.System_Bearbeiten_NachVorne
        Me.ToolStripButton_Vordergrund.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Vordergrund.Name = "ToolStripButton_Vordergrund"
        Me.ToolStripButton_Vordergrund.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Vordergrund.ToolTipText = "Nach Vorne"
        '
        'ToolStripButton_Hintergrund
        '
        Me.ToolStripButton_Hintergrund.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Hintergrund.Enabled = False
        Me.ToolStripButton_Hintergrund.Image = My.Resources.Resources.System_Bearbeiten_NachHinten
        Me.ToolStripButton_Hintergrund.ImageTransparentColor = System.Drawing.Color.Silver
        Me.ToolStripButton_Hintergrund.Name = "ToolStripButton_Hintergrund"
        Me.ToolStripButton_Hintergrund.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_Hintergrund.ToolTipText = "Nach Hinten"
        '
        'ToolStrip_Toolbox
        '
        Me.ToolStrip_Toolbox.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip_Toolbox.Enabled = False
        Me.ToolStrip_Toolbox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_AddLabel, Me.ToolStripButton_AddLine, Me.ToolStripButton_AddEA, Me.ToolStripButton_AddButton, Me.ToolStripButton_AddGrafik, Me.ToolStripButton_AddComboBox})
        Me.ToolStrip_Toolbox.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip_Toolbox.MinimumSize = New System.Drawing.Size(28, 0)
        Me.ToolStrip_Toolbox.Name = "ToolStrip_Toolbox"
        Me.ToolStrip_Toolbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip_Toolbox.Size = New System.Drawing.Size(28, 147)
        Me.ToolStrip_Toolbox.TabIndex = 0
        '
        'ToolStripButton_AddLabel
        '
        Me.ToolStripButton_AddLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_AddLabel.Image = My.Resources.Resources.Werkzeug_TextBox
        Me.ToolStripButton_AddLabel.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddLabel.Name = "ToolStripButton_AddLabel"
        Me.ToolStripButton_AddLabel.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddLabel.ToolTipText = "Textfeld hinzufügen"
        '
        'ToolStripButton_AddLine
        '
        Me.ToolStripButton_AddLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddLine.Image = My.Resources.Resources.Werkzeug_Linie
        Me.ToolStripButton_AddLine.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddLine.Name = "ToolStripButton_AddLine"
        Me.ToolStripButton_AddLine.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddLine.ToolTipText = "Linie  hinzufügen (nicht Verfügbar)"
        '
        'ToolStripButton_AddEA
        '
        Me.ToolStripButton_AddEA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddEA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_AddEA.Image = My.Resources.Resources.Werkzeug_EA_Feld
        Me.ToolStripButton_AddEA.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddEA.Name = "ToolStripButton_AddEA"
        Me.ToolStripButton_AddEA.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddEA.ToolTipText = "E/A-Feld  hinzufügen"
        '
        'ToolStripButton_AddButton
        '
        Me.ToolStripButton_AddButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddButton.Image = My.Resources.Resources.Werkzeug_Button
        Me.ToolStripButton_AddButton.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddButton.Name = "ToolStripButton_AddButton"
        Me.ToolStripButton_AddButton.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddButton.ToolTipText = "Button  hinzufügen"
        '
        'ToolStripButton_AddGrafik
        '
        Me.ToolStripButton_AddGrafik.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddGrafik.Image = My.Resources.Resources.Werkzeug_PictureBox
        Me.ToolStripButton_AddGrafik.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddGrafik.Name = "ToolStripButton_AddGrafik"
        Me.ToolStripButton_AddGrafik.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddGrafik.ToolTipText = "Grafik  hinzufügen (nicht Verfügbar)"
        '
        'ToolStripButton_AddComboBox
        '
        Me.ToolStripButton_AddComboBox.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_AddComboBox.Image = My.Resources.Resources.Werkzeug_ComboBox
        Me.ToolStripButton_AddComboBox.ImageTransparentColor = System.Drawing.Color.Lime
        Me.ToolStripButton_AddComboBox.Name = "ToolStripButton_AddComboBox"
        Me.ToolStripButton_AddComboBox.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripButton_AddComboBox.Text = "ToolStripButton1"
        Me.ToolStripButton_AddComboBox.ToolTipText = "Auswahlfeld  hinzufügen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStripContainer1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox_Einstellungen)
        Me.SplitContainer1.Panel2MinSize = 18
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 573)
        Me.SplitContainer1.SplitterDistance = 408
        Me.SplitContainer1.TabIndex = 102
        '
        'Timer_GlobalKey
        '
        Me.Timer_GlobalKey.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "Hauptfenster-BriroLix"
        Me.Text = "TVPEdit"
        Me.Panel_Window.ResumeLayout(False)
        Me.GroupBox_Einstellungen.ResumeLayout(False)
        CType(Me.PictureBox_Down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Up, System.ComponentModel.ISupportInitialize).EndInit()
        Me.P_Objekte.ResumeLayout(False)
        Me.P_Obj_Allgemein3.ResumeLayout(False)
        Me.P_Obj_Allgemein3.PerformLayout()
        Me.P_Obj_Position.ResumeLayout(False)
        Me.P_Obj_Position.PerformLayout()
        Me.P_Obj_Allgemein2.ResumeLayout(False)
        Me.P_Obj_Allgemein2.PerformLayout()
        Me.P_Obj_Sonstiges.ResumeLayout(False)
        Me.P_Obj_Sonstiges.PerformLayout()
        Me.P_Obj_Steuern.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.P_Obj_Fonts.ResumeLayout(False)
        Me.P_Obj_Fonts.PerformLayout()
        Me.P_Obj_Allgemein1.ResumeLayout(False)
        Me.P_Obj_Allgemein1.PerformLayout()
        Me.P_Setup_Seite.ResumeLayout(False)
        Me.P_Setup_Seite.PerformLayout()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.LeftToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.LeftToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.RightToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        CType(Me.Rezeptblock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip_System.ResumeLayout(False)
        Me.ToolStrip_System.PerformLayout()
        Me.ToolStrip_Toolbox.ResumeLayout(False)
        Me.ToolStrip_Toolbox.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
