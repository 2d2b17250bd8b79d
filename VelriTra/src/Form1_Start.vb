Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklarationen der Controls"

    ''' <summary>
    ''' The getter creates the default form lazily and replaces it once disposed, so callers always
    ''' get a live instance; the setter stores any given form, Nothing included, which the next get
    ''' then replaces with a new one.
    ''' </summary>
    Public Shared Property DefInstance() As Form1
        Get
            ' A disposed default form is replaced by a new one.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while New Form1 runs and is reset as soon as construction
                ' returns.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Rez_Open = New System.Windows.Forms.PictureBox()
        Me.Rez_SPS = New System.Windows.Forms.PictureBox()
        Me.Rez_Del = New System.Windows.Forms.PictureBox()
        Me.Rez_Save = New System.Windows.Forms.PictureBox()
        Me.Rez_Neu = New System.Windows.Forms.PictureBox()
        Me.Panel_Window = New System.Windows.Forms.Panel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.AxMediaPlayer1 = New AxMediaPlayer.AxMediaPlayer()
        Me.SndTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AxMediaPlayer2 = New AxMediaPlayer.AxMediaPlayer()
        Me.Notruf = New System.Windows.Forms.Timer(Me.components)
        Me.AxMediaPlayer3 = New AxMediaPlayer.AxMediaPlayer()
        Me.AxMediaPlayer4 = New AxMediaPlayer.AxMediaPlayer()
        Me.AxMediaPlayer5 = New AxMediaPlayer.AxMediaPlayer()
        Me.AxMediaPlayer6 = New AxMediaPlayer.AxMediaPlayer()
        Me.AxMediaPlayer7 = New AxMediaPlayer.AxMediaPlayer()
        Me.AxMediaPlayer8 = New AxMediaPlayer.AxMediaPlayer()
        Me.RezLabel3 = New System.Windows.Forms.Label()
        Me.RezIsOpen = New System.Windows.Forms.Label()
        Me.RezLabel2 = New System.Windows.Forms.Label()
        Me.RezStatus = New System.Windows.Forms.TextBox()
        Me.RezLabel1 = New System.Windows.Forms.Label()
        Me.RezCombo = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SiteTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BGWorker_ReadVars = New System.ComponentModel.BackgroundWorker()
        Me.BGWorker_SendVars = New System.ComponentModel.BackgroundWorker()
        Me.BGWorker_ConnectPLC = New System.ComponentModel.BackgroundWorker()
        Me.ConnectionTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Rez_Open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rez_SPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rez_Del, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rez_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rez_Neu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMediaPlayer8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'Rez_Open
        '
        Me.Rez_Open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rez_Open.Image = CType(resources.GetObject("Rez_Open.Image"), System.Drawing.Image)
        Me.Rez_Open.Location = New System.Drawing.Point(8, 72)
        Me.Rez_Open.Name = "Rez_Open"
        Me.Rez_Open.Size = New System.Drawing.Size(29, 29)
        Me.Rez_Open.TabIndex = 178
        Me.Rez_Open.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rez_Open, "Rezept laden")
        '
        'Rez_SPS
        '
        Me.Rez_SPS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rez_SPS.Image = CType(resources.GetObject("Rez_SPS.Image"), System.Drawing.Image)
        Me.Rez_SPS.Location = New System.Drawing.Point(248, 72)
        Me.Rez_SPS.Name = "Rez_SPS"
        Me.Rez_SPS.Size = New System.Drawing.Size(29, 29)
        Me.Rez_SPS.TabIndex = 174
        Me.Rez_SPS.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rez_SPS, "Rezept zur SPS")
        '
        'Rez_Del
        '
        Me.Rez_Del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rez_Del.Image = CType(resources.GetObject("Rez_Del.Image"), System.Drawing.Image)
        Me.Rez_Del.Location = New System.Drawing.Point(136, 72)
        Me.Rez_Del.Name = "Rez_Del"
        Me.Rez_Del.Size = New System.Drawing.Size(29, 29)
        Me.Rez_Del.TabIndex = 175
        Me.Rez_Del.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rez_Del, "Rezept löschen")
        '
        'Rez_Save
        '
        Me.Rez_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rez_Save.Image = CType(resources.GetObject("Rez_Save.Image"), System.Drawing.Image)
        Me.Rez_Save.Location = New System.Drawing.Point(96, 72)
        Me.Rez_Save.Name = "Rez_Save"
        Me.Rez_Save.Size = New System.Drawing.Size(29, 29)
        Me.Rez_Save.TabIndex = 176
        Me.Rez_Save.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rez_Save, "Rezept speichern")
        '
        'Rez_Neu
        '
        Me.Rez_Neu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rez_Neu.Image = CType(resources.GetObject("Rez_Neu.Image"), System.Drawing.Image)
        Me.Rez_Neu.Location = New System.Drawing.Point(56, 72)
        Me.Rez_Neu.Name = "Rez_Neu"
        Me.Rez_Neu.Size = New System.Drawing.Size(29, 29)
        Me.Rez_Neu.TabIndex = 177
        Me.Rez_Neu.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rez_Neu, "Neues Rezept")
        '
        'Panel_Window
        '
        Me.Panel_Window.AutoScroll = True
        Me.Panel_Window.AutoScrollMinSize = New System.Drawing.Size(800, 600)
        Me.Panel_Window.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel_Window.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Window.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Window.Name = "Panel_Window"
        Me.Panel_Window.Size = New System.Drawing.Size(648, 384)
        Me.Panel_Window.TabIndex = 32
        Me.Panel_Window.Tag = "Seiten HP"
        Me.Panel_Window.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.tvd"
        Me.OpenFileDialog1.ShowReadOnly = True
        Me.OpenFileDialog1.Title = "Datei öffnen ..."
        '
        'AxMediaPlayer1
        '
        Me.AxMediaPlayer1.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer1.Location = New System.Drawing.Point(808, 8)
        Me.AxMediaPlayer1.Name = "AxMediaPlayer1"
        Me.AxMediaPlayer1.OcxState = CType(resources.GetObject("AxMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer1.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer1.TabIndex = 61
        Me.AxMediaPlayer1.Visible = False
        '
        'SndTimer
        '
        Me.SndTimer.Enabled = True
        Me.SndTimer.Interval = 1
        '
        'AxMediaPlayer2
        '
        Me.AxMediaPlayer2.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer2.Location = New System.Drawing.Point(808, 64)
        Me.AxMediaPlayer2.Name = "AxMediaPlayer2"
        Me.AxMediaPlayer2.OcxState = CType(resources.GetObject("AxMediaPlayer2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer2.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer2.TabIndex = 66
        Me.AxMediaPlayer2.Visible = False
        '
        'Notruf
        '
        Me.Notruf.Interval = 500
        '
        'AxMediaPlayer3
        '
        Me.AxMediaPlayer3.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer3.Location = New System.Drawing.Point(808, 120)
        Me.AxMediaPlayer3.Name = "AxMediaPlayer3"
        Me.AxMediaPlayer3.OcxState = CType(resources.GetObject("AxMediaPlayer3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer3.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer3.TabIndex = 67
        Me.AxMediaPlayer3.Visible = False
        '
        'AxMediaPlayer4
        '
        Me.AxMediaPlayer4.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer4.Location = New System.Drawing.Point(808, 176)
        Me.AxMediaPlayer4.Name = "AxMediaPlayer4"
        Me.AxMediaPlayer4.OcxState = CType(resources.GetObject("AxMediaPlayer4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer4.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer4.TabIndex = 68
        Me.AxMediaPlayer4.Visible = False
        '
        'AxMediaPlayer5
        '
        Me.AxMediaPlayer5.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer5.Location = New System.Drawing.Point(808, 232)
        Me.AxMediaPlayer5.Name = "AxMediaPlayer5"
        Me.AxMediaPlayer5.OcxState = CType(resources.GetObject("AxMediaPlayer5.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer5.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer5.TabIndex = 69
        Me.AxMediaPlayer5.Visible = False
        '
        'AxMediaPlayer6
        '
        Me.AxMediaPlayer6.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer6.Location = New System.Drawing.Point(808, 288)
        Me.AxMediaPlayer6.Name = "AxMediaPlayer6"
        Me.AxMediaPlayer6.OcxState = CType(resources.GetObject("AxMediaPlayer6.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer6.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer6.TabIndex = 70
        Me.AxMediaPlayer6.Visible = False
        '
        'AxMediaPlayer7
        '
        Me.AxMediaPlayer7.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer7.Location = New System.Drawing.Point(808, 344)
        Me.AxMediaPlayer7.Name = "AxMediaPlayer7"
        Me.AxMediaPlayer7.OcxState = CType(resources.GetObject("AxMediaPlayer7.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer7.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer7.TabIndex = 71
        Me.AxMediaPlayer7.Visible = False
        '
        'AxMediaPlayer8
        '
        Me.AxMediaPlayer8.Font = New System.Drawing.Font("Arial Black", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AxMediaPlayer8.Location = New System.Drawing.Point(808, 400)
        Me.AxMediaPlayer8.Name = "AxMediaPlayer8"
        Me.AxMediaPlayer8.OcxState = CType(resources.GetObject("AxMediaPlayer8.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMediaPlayer8.Size = New System.Drawing.Size(64, 48)
        Me.AxMediaPlayer8.TabIndex = 72
        Me.AxMediaPlayer8.Visible = False
        '
        'RezLabel3
        '
        Me.RezLabel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RezLabel3.Location = New System.Drawing.Point(262, 8)
        Me.RezLabel3.Name = "RezLabel3"
        Me.RezLabel3.Size = New System.Drawing.Size(57, 17)
        Me.RezLabel3.TabIndex = 181
        Me.RezLabel3.Text = "geöffnet"
        Me.RezLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RezIsOpen
        '
        Me.RezIsOpen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RezIsOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RezIsOpen.Location = New System.Drawing.Point(56, 8)
        Me.RezIsOpen.Name = "RezIsOpen"
        Me.RezIsOpen.Size = New System.Drawing.Size(218, 17)
        Me.RezIsOpen.TabIndex = 172
        Me.RezIsOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RezLabel2
        '
        Me.RezLabel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RezLabel2.Location = New System.Drawing.Point(9, 8)
        Me.RezLabel2.Name = "RezLabel2"
        Me.RezLabel2.Size = New System.Drawing.Size(57, 17)
        Me.RezLabel2.TabIndex = 170
        Me.RezLabel2.Text = "Rezeptur"
        Me.RezLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RezStatus
        '
        Me.RezStatus.AcceptsReturn = True
        Me.RezStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RezStatus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RezStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RezStatus.Location = New System.Drawing.Point(8, 112)
        Me.RezStatus.MaxLength = 0
        Me.RezStatus.Name = "RezStatus"
        Me.RezStatus.ReadOnly = True
        Me.RezStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RezStatus.Size = New System.Drawing.Size(312, 20)
        Me.RezStatus.TabIndex = 171
        Me.RezStatus.TabStop = False
        '
        'RezLabel1
        '
        Me.RezLabel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RezLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RezLabel1.Location = New System.Drawing.Point(8, 7)
        Me.RezLabel1.Name = "RezLabel1"
        Me.RezLabel1.Size = New System.Drawing.Size(312, 20)
        Me.RezLabel1.TabIndex = 182
        Me.RezLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RezLabel1.Visible = False
        '
        'RezCombo
        '
        Me.RezCombo.BackColor = System.Drawing.SystemColors.Window
        Me.RezCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RezCombo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RezCombo.Location = New System.Drawing.Point(8, 32)
        Me.RezCombo.Name = "RezCombo"
        Me.RezCombo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RezCombo.Size = New System.Drawing.Size(312, 28)
        Me.RezCombo.Sorted = True
        Me.RezCombo.TabIndex = 173
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Rez_Save)
        Me.Panel1.Controls.Add(Me.Rez_Neu)
        Me.Panel1.Controls.Add(Me.Rez_Del)
        Me.Panel1.Controls.Add(Me.Rez_SPS)
        Me.Panel1.Controls.Add(Me.RezLabel3)
        Me.Panel1.Controls.Add(Me.RezIsOpen)
        Me.Panel1.Controls.Add(Me.RezLabel2)
        Me.Panel1.Controls.Add(Me.RezStatus)
        Me.Panel1.Controls.Add(Me.Rez_Open)
        Me.Panel1.Controls.Add(Me.RezLabel1)
        Me.Panel1.Controls.Add(Me.RezCombo)
        Me.Panel1.Location = New System.Drawing.Point(8, 608)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(328, 144)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Visible = False
        '
        'SiteTimer
        '
        Me.SiteTimer.Enabled = True
        Me.SiteTimer.Interval = 500
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(880, 744)
        Me.Controls.Add(Me.AxMediaPlayer8)
        Me.Controls.Add(Me.AxMediaPlayer7)
        Me.Controls.Add(Me.AxMediaPlayer6)
        Me.Controls.Add(Me.AxMediaPlayer5)
        Me.Controls.Add(Me.AxMediaPlayer4)
        Me.Controls.Add(Me.AxMediaPlayer3)
        Me.Controls.Add(Me.AxMediaPlayer2)
        Me.Controls.Add(Me.Panel_Window)
        Me.Controls.Add(Me.AxMediaPlayer1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "Hauptfenster-TVD-RT"
        Me.Text = "BriroLix"
        Me.TopMost = True
        CType(Me.Rez_Open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rez_SPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rez_Del, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rez_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rez_Neu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMediaPlayer8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

#Region "Maximalen Button, Label, Combo, etc"
    ''' <summary>
    ''' The three arguments are upper bounds, not counts: ReDimensioning(4, 2, 0) gives five labels,
    ''' three input fields and one button, indexed from 0.
    ''' </summary>
    Private Sub ReDimensioning(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer)

        ' Negative counts become 0, so each array keeps at least one element.
        If a < 0 Then a = 0 'Labels
        If b < 0 Then b = 0 'EA-Fields
        If c < 0 Then c = 0 'Buttons

        ' ReDim without Preserve drops existing entries; Top and Ext arrays share bounds so one
        ' index addresses both.
        ReDim TopLabel(a)
        ReDim TopTextEA(b)
        ReDim TopButton(c)

        ReDim ExtLabel(a)
        ReDim ExtTextEA(b)
        ReDim ExtButton(c)

    End Sub

#End Region

#Region "Formload"

    '/////////////////////////////////////////////////
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Daten zum StartFenster definieren

        BalRes.Width = 800
        ' 800 by 600 matches the form's MinimumSize, so the start window opens at its smallest
        ' allowed size.
        BalRes.Height = 600

        Me.Size = BalRes

        ' Start_Up must run before any launcher is opened, because OpenRoutine builds its paths
        ' from the SubDirectory names set there.
        Start_Up()

        ' Quote characters are stripped so a quoted path still passes File.Exists.
        TnTron = Replace(TnTron, Chr(34), "")

        ' An existing TnTron path skips the file dialog entirely; otherwise the operator must pick
        ' a launcher.
        If System.IO.File.Exists(TnTron) Then
            LabelInfo = TnTron & " gefunden"
            OpenRoutine(TnTron)
        Else
            Open_BriroLix()
        End If

    End Sub

#End Region

#Region "Form Activate"

    ''' <summary>
    ''' End stops the whole process when this form closes.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        End
    End Sub

#End Region

#Region "BriroLix Start (BriroLix.TVL Datei öffnen)"
    '/////////////////////////////////////////////////
    Private Sub Start_Up()

        ' Every subdirectory name ends in a backslash so it can be appended directly to
        ' ProjectDirectory and followed by a file name.
        SubDirectory.Archives = "Archives\"
        SubDirectory.Graphics = "Graphics\"
        SubDirectory.Pages = "Pages\"
        SubDirectory.Recipes = "Recipes\"
        SubDirectory.Sounds = "Sounds\"
        SubDirectory.Tags = "Tags\"

        Call HookKeyboard()

    End Sub

    '/////////////////////////////////////////////////
    Private Sub Open_BriroLix()

        ' Only .tvl launchers are offered, starting in the application folder.
        OpenFileDialog1.Filter = "BriroLixLauncher (*.tvl)|*.tvl"
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.ShowDialog()

        ' FileName keeps the last chosen name across dialogs, so it is empty only if no file has
        ' been chosen yet.
        If OpenFileDialog1.FileName = "" Then

            Dim antwort As String
            antwort = MsgBox("Es kann keine Visualisierung gestartet werden ohne eine 'tvl' Datei." & vbCr & "Wollen sie nochmals versuche eine andere 'tvl' Datei zu öffen?", MsgBoxStyle.YesNo)

            ' No ends the program; Yes reopens the dialog and returns before the empty name
            ' reaches OpenRoutine.
            If antwort = vbNo Then
                End
            ElseIf antwort = vbYes Then
                Open_BriroLix()
                Exit Sub
            End If


        End If

        OpenRoutine(OpenFileDialog1.FileName)

    End Sub
    ''' <summary>
    ''' Loads a launcher and, when the start page and the Tags folder exist, loads the controller
    ''' table, the variable table, the start page and the recipe database in that order.
    ''' </summary>
    Private Sub OpenRoutine(ByVal LauncherFile As String)

        ' The existence check below reads ProjectDirectory and ProjFileInfo.StartPage, so it must
        ' follow these two calls.
        ProjectDirectory = Check_Project(LauncherFile)
        OpenTVL(LauncherFile)

        ' Example: ProjectDirectory "C:\Proj\" with StartPage "Main" checks for the file
        ' "C:\Proj\Pages\Main" and the folder "C:\Proj\Tags\".
        If System.IO.File.Exists(ProjectDirectory & SubDirectory.Pages & ProjFileInfo.StartPage) AndAlso System.IO.Directory.Exists(ProjectDirectory & SubDirectory.Tags) Then

            OpenPLCTable(ProjectDirectory)
            OpenVarTable(ProjectDirectory)
            OpenTVP(ProjectDirectory & SubDirectory.Pages & ProjFileInfo.StartPage)

            ' Rezeptverwaltung: Datenbank im Ordner Recipes des Projekts
            RezPath = ProjectDirectory & SubDirectory.Recipes
            ' Both recipe arrays are 11 by 16 (indices 0..10 and 0..15) and are sized before
            ' Open_RezDB fills them.
            ReDim Rezeptur(10, 15)
            ReDim C_Rezeptur(10, 15)
            Open_RezDB()
            ' The recipe panel, hidden at design time, is shown only after a successful load.
            Panel1.Visible = True
            Panel1.BringToFront()

        Else

            Dim antwort As String
            antwort = MsgBox("Die Visualisierung kann nicht gestartet werden." & vbCr & _
            "Es sind nicht alle dafür erforderlichen Dateien vorhanden." & vbCr & _
            "Wollen sie nochmals versuche eine andere 'tvl' Datei zu öffen?", MsgBoxStyle.YesNo)

            If antwort = vbNo Then
                End
            ElseIf antwort = vbYes Then
                ' A retry shows the dialog again, which calls OpenRoutine again once a file is
                ' chosen.
                Open_BriroLix()
                Exit Sub
            End If


        End If


    End Sub

#End Region

    ''' <summary>
    ''' Has no Handles clause, so it runs only for labels it is attached to at run time.
    ''' </summary>
    Private Sub TopLabel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim Sender_Control As Control
        Sender_Control = CType(sender, Control)

        ' Tag holds the label's index into ExtLabel; labels past NextFreeIndex(TopLabel) - 1 are
        ' ignored.
        If Sender_Control.Tag > NextFreeIndex(TopLabel) - 1 Then
            Exit Sub
        End If

        Dim i As Integer
        For i = 0 To ExtLabel(Sender_Control.Tag).ControlCommandos.Count - 1

            ' An empty command ends the list, so later entries never run.
            If ExtLabel(Sender_Control.Tag).ControlCommandos(i) = "" Then Exit For

            Dim akt_cmd() As String
            ' Each command has fields split on " | "; the first field is the trigger, and only
            ' "Drücken" runs here.
            akt_cmd = Split(ExtLabel(Sender_Control.Tag).ControlCommandos(i), " | ")

            ' For example, "Drücken | A | B" splits into three fields, and the whole array,
            ' trigger included, goes to SteuernCommando.
            If akt_cmd(0) = "Drücken" Then SteuernCommando(akt_cmd)

        Next

    End Sub

End Class
