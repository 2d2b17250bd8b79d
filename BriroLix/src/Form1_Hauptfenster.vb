' Drives the main window of a project editor: it creates, opens and saves a project file with a
' .tvl extension, derives the project folder from that file's path, and switches between panels
' through the NavGear list, its right-click pop-up and the menu. Load sizes the window, resets all
' inputs, and, when TnTron names an existing file, opens it straight away through the QuickStart
' flag. New and Open run the same sequence: build ProjectDir, call CheckProjectDir, then save or
' load, and enable the project menus. NothingVisible runs before any panel is shown, because it
' hides every panel and resets the list colours. Form1_Resize recomputes the panel sizes from the
' window size plus pb_var, the height freed by collapsing GroupBox2.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklaration"
    Friend WithEvents DataSetFehler As System.Data.DataSet
    ''' <summary>
    ''' Backing store for DefInstance; the flag is True only while DefInstance is constructing a new
    ''' form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1, m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Extra height given to the panels: 144 while GroupBox2 is collapsed, 0 while it is expanded.
    ''' </summary>
    Dim pb_var As Byte
    ''' <summary>
    ''' Set to 1 once Load has finished its setup.
    ''' </summary>
    Dim StartOver As Byte
    ''' <summary>
    ''' Set by Save As when an existing target file was moved to the temp folder before saving.
    ''' </summary>
    Dim SaveOverWrite As Boolean
    ''' <summary>
    ''' True once a project has been created or opened; New and Open then ask before discarding it,
    ''' and clear the inputs.
    ''' </summary>
    Dim IsOpenOrNew As Boolean
    ''' <summary>
    ''' Set by Load when a startup file is given, so that Button2_Click skips the confirmation and
    ''' the file dialog.
    ''' </summary>
    Dim QuickStart As Boolean

    ''' <summary>
    ''' Returns a single shared form, creating a new one when none exists yet or the stored one has
    ''' been disposed.
    ''' </summary>
    Public Shared Property DefInstance() As Form1
        Get
            ' A disposed form cannot be shown again, so it is treated like a missing one and
            ' replaced.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            ' Replaces the shared instance directly; the next Get creates a fresh form only if
            ' this value is Nothing or disposed.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

#Region "Grundeinstellungen"
    ''' <summary>
    ''' Sets the window to 800 x 600, which is the base size that the offsets in Form1_Resize are
    ''' measured against.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BalRes.Width = 800
        BalRes.Height = 600
        Me.Size = BalRes

        Start_Up()
        ' Clear_All also puts "Vorlage" at index 0 of ComboBox36, which later code relies on when
        ' it selects index 0.
        Clear_All()
        StartOver = 1
        NavGear.Enabled = False

        Shape03.SendToBack()

        ' Collapsing and then expanding GroupBox2 leaves it expanded with pb_var 0 and lets
        ' Form1_Resize size every panel once.
        PictureBox2_Click(sso, sea)
        PictureBox1_Click(sso, sea)


        ' Double quotes are removed first, so a quoted path such as "C:\a b\x.tvl" becomes C:\a
        ' b\x.tvl before the existence check.
        TnTron = Replace(TnTron, Chr(34), "")

        If System.IO.File.Exists(TnTron) Then
            ProjectFile = TnTron
            QuickStart = True
            ' With QuickStart set and ProjectFile already filled in, the Open handler skips its
            ' prompt and dialog and loads this file directly.
            Button2_Click(sso, sea)
        End If


    End Sub

    ''' <summary>
    ''' Fixed relative folder names inside a project folder; they are stored in SubDirectory with a
    ''' trailing backslash so they can be appended to ProjectDir.
    ''' </summary>
    Private Sub Start_Up()
        SubDirectory.Archives = "Archives\"
        SubDirectory.Graphics = "Graphics\"
        SubDirectory.Pages = "Pages\"
        SubDirectory.Recipes = "Recipes\"
        SubDirectory.Sounds = "Sounds\"
        SubDirectory.Tags = "Tags\"
    End Sub

    ''' <summary>
    ''' Collapses GroupBox2 to a 16-pixel strip; the 144 pixels freed (160 - 16) are handed to the
    ''' panels through pb_var.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        GroupBox2.Height = 16
        GroupBox2.Top = Me.Height - 64
        PictureBox1.Visible = True
        PictureBox2.Visible = False
        ' 144 is the difference between the expanded height of 160 and the collapsed height of 16.
        pb_var = 0 + 144
        ' Called explicitly so the panel sizes follow the new pb_var without waiting for a real
        ' resize.
        Form1_Resize(sso, sea)
    End Sub
    ''' <summary>
    ''' Expands GroupBox2 back to 160 pixels, 208 above the form's bottom edge, and takes the extra
    ''' panel height away again.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        GroupBox2.Top = Me.Height - 208
        GroupBox2.Height = 160
        PictureBox2.Visible = True
        PictureBox1.Visible = False
        pb_var = 0
        Form1_Resize(sso, sea)
    End Sub
    ''' <summary>
    ''' Recomputes the layout from the current window size; each control keeps its size at 800 x 600
    ''' and grows or shrinks pixel for pixel beyond that.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' The visible picture box tells which state GroupBox2 is in: PictureBox2 shows while it is
        ' expanded, PictureBox1 while it is collapsed.
        If PictureBox2.Visible = True Then
            GroupBox2.Top = Me.Height - 208
        End If

        If PictureBox1.Visible = True Then
            GroupBox2.Top = Me.Height - 64
        End If

        ' Example: at a width of 1000, Shape01 gets 992 and the 664-based panels get 864.
        Shape01.Width = (792 + Me.Width - 800)
        ' Example: at a height of 700 with GroupBox2 collapsed, the height is 365 + 100 + 144 =
        ' 609.
        Shape02.Height = (365 + Me.Height - 600) + pb_var
        Shape03.Height = (365 + Me.Height - 600) + pb_var
        Shape03.Width = (664 + Me.Width - 800)
        NavGear.Height = (365 + Me.Height - 600) + pb_var
        Label_DataGridView.Width = (664 + Me.Width - 800)
        RegistryPanel.Height = (365 + Me.Height - 600) + pb_var
        RegistryPanel.Width = (664 + Me.Width - 800)
        Panel_Grundeinstellung.Height = (365 + Me.Height - 600) + pb_var
        Panel_Grundeinstellung.Width = (664 + Me.Width - 800)
        Panel_Steuerungen.Height = (365 + Me.Height - 600) + pb_var
        Panel_Steuerungen.Width = (664 + Me.Width - 800)
        ' The grid sits under Label_DataGridView, so the label's height is taken off and one pixel
        ' is added back so the two fit together.
        DataGridView_General.Height = (365 + Me.Height - 600) + pb_var - Label_DataGridView.Height + 1
        DataGridView_General.Width = (464 + Me.Width - 800)
        ListView_General.Height = (365 + Me.Height - 600) + pb_var
        ListView_General.Width = (664 + Me.Width - 800)
        TreeView_Steuerungen.Height = (365 + Me.Height - 600) + pb_var

    End Sub


    ''' <summary>
    ''' Creates a new project: asks before discarding an open one, asks for a .tvl file name that
    ''' does not yet exist, derives the project folder from it and writes the first save.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If IsOpenOrNew = True Then

            If MsgBox("Eine Visu ist noch aktiv. Die Daten könnten verloren gehen" & vbCr & "Soll die Visu verworfen werden und eine Neue erstellt werden?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        SaveFileDialog1.Filter = "BriroLixLauncher (*.tvl)|*.tvl"
        ' Cancel changes nothing; the open project is only cleared once a new name is chosen.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' A name that already exists ends the method silently, leaving the open project as it was.
        If System.IO.File.Exists(SaveFileDialog1.FileName) Then Exit Sub
        ' Inputs are cleared only when a project was already open; at first use they are still in
        ' the state Load left them in.
        If IsOpenOrNew = True Then Clear_All()

        Dim y As Integer

        'Erstellen den Projektpfad ohne Datei 
        ProjectDir = ""
        ' Forward slashes are turned into backslashes first so that a single split handles both
        ' separators.
        Dim SplitPath() As String = Split(Replace(SaveFileDialog1.FileName, "/", "\"), "\")

        ' Every part except the last (the file name) is joined back with a trailing backslash, so
        ' C:\Proj\a.tvl gives C:\Proj\.
        For y = 0 To UBound(SplitPath) - 1
            ProjectDir = ProjectDir & SplitPath(y) & "\"
        Next

        'Schreibt alle Variablen die vom Launcher verwendet werden
        ProjectFile = SaveFileDialog1.FileName
        ' ProjectDir and ProjectFile are both set before these two calls.
        CheckProjectDir()
        SaveTVL()

        Button3.Enabled = True
        Button4.Enabled = True
        ' Index 0 is the "Vorlage" entry that Clear_All inserts.
        ComboBox36.SelectedIndex = 0
        MenuItem7.Enabled = True
        MenuItem8.Enabled = True
        MenuItem17.Enabled = True
        MenuItem19.Enabled = True
        MenuItem20.Enabled = True
        MenuItem21.Enabled = True
        MenuItem23.Enabled = True
        MenuItem24.Enabled = True
        MenuItem33.Enabled = True
        RadioButton1.Checked = True
        ' From here on, New and Open will ask before discarding this project.
        IsOpenOrNew = True

        'Navigation
        NothingVisible()
        NavGear.Enabled = True
        NavGear.TopItem.Selected = True
        NavGear.TopItem.ForeColor = Color.White
        NavGear.TopItem.BackColor = Color.DarkBlue
        Panel_Grundeinstellung.Visible = True

    End Sub

    ''' <summary>
    ''' Opens a project: either the file chosen in the dialog, or, when QuickStart is set, the file
    ''' Load already put into ProjectFile.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If QuickStart = False Then

            'Wenn schon ne Visu geöffnet ist oder ein neues angelegt worden ist kann nicht einfach geöffnet werden
            If IsOpenOrNew = True Then
                If MsgBox("Eine Visu ist noch aktiv. Die Daten könnten verloren gehen" & vbCr & "Soll die Visu verworfen werden und eine göffnet werden?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            OpenFileDialog1.Filter = "BriroLixLauncher (*.tvl)|*.tvl"
            ' The dialog starts in the program's own folder.
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            If IsOpenOrNew = True Then Clear_All()
            ProjectFile = OpenFileDialog1.FileName

        End If
        ' Reset right away so that later calls, including those from the menu, go through the
        ' prompt and the dialog again.
        QuickStart = False

        Dim y As Integer

        ProjectDir = ""
        ' Same derivation as in New: C:\Proj\a.tvl becomes C:\Proj\.
        Dim SplitPath() As String = Split(Replace(ProjectFile, "/", "\"), "\")


        For y = 0 To UBound(SplitPath) - 1
            ProjectDir = ProjectDir & SplitPath(y) & "\"
        Next

        CheckProjectDir()
        OpenTVL()
        ' Runs after OpenTVL so that ComboBox36 lists the .tvp files in the Pages folder of the
        ' loaded project.
        PageCombo_Refresh()

        Button3.Enabled = True
        Button4.Enabled = True
        MenuItem7.Enabled = True
        MenuItem8.Enabled = True
        MenuItem17.Enabled = True
        MenuItem19.Enabled = True
        MenuItem20.Enabled = True
        MenuItem21.Enabled = True
        MenuItem23.Enabled = True
        MenuItem24.Enabled = True
        MenuItem33.Enabled = True
        RadioButton1.Checked = True
        IsOpenOrNew = True

        'Navigation
        NothingVisible()
        NavGear.Enabled = True
        NavGear.TopItem.Selected = True
        NavGear.TopItem.ForeColor = Color.White
        NavGear.TopItem.BackColor = Color.DarkBlue
        Panel_Grundeinstellung.Visible = True


    End Sub

    ''' <summary>
    ''' Saves to the current ProjectFile without asking.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SaveTVL()
    End Sub

    ''' <summary>
    ''' Save As: if the chosen file already exists, it is moved aside to $$tvl$$.tmp in the user's
    ''' temp folder and SaveOverWrite is set before saving to the new name.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        SaveFileDialog1.Filter = "BriroLixLauncher (*.tvl)|*.tvl"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If System.IO.File.Exists(SaveFileDialog1.FileName) Then
            ' File.Move throws when the destination exists, so a leftover temp file from an
            ' earlier Save As is deleted first.
            If System.IO.File.Exists(System.IO.Path.GetTempPath() & "$$tvl$$.tmp") Then
                System.IO.File.Delete(System.IO.Path.GetTempPath() & "$$tvl$$.tmp")
            End If
            System.IO.File.Move(SaveFileDialog1.FileName, System.IO.Path.GetTempPath() & "$$tvl$$.tmp")
            SaveOverWrite = True
        End If
        ' Later plain saves go to this new name as well.
        ProjectFile = SaveFileDialog1.FileName
        SaveTVL()

    End Sub
#End Region

#Region "Hilfsfunktionen"
    ''' <summary>
    ''' Resets the basic settings inputs to their empty defaults and removes all grid columns; both
    ''' New and Open call it before loading another project.
    ''' </summary>
    Private Sub Clear_All()
        'Grunddaten löschen
        ComboBox36.Items.Clear()
        ' "Vorlage" is put back at index 0 so that SelectedIndex = 0 below has an item to select.
        ComboBox36.Items.Insert(0, "Vorlage")
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox12.Text = ""
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox6.Clear()
        TextBox7.Clear()
        TextBox13.Clear()
        TextBox35.Clear()
        TextBox54.Clear()
        TextBox58.Clear()
        TextBox63.Clear()
        TextBox64.Clear()

        'Registry clearen
        DataGridView_General.Columns.Clear()

        ComboBox1.SelectedIndex = 0
        ComboBox36.SelectedIndex = 0
        RadioButton1.Checked = True
        ' Defaults: first connection option, CheckBox8 on, CheckBox9 off.
        CheckBox8.Checked = True
        CheckBox9.Checked = False


    End Sub

#End Region

#Region "Rechtsklick Menü"
    ''' <summary>
    ''' Opens a one-row pop-up next to the mouse whose single label depends on the NavGear item
    ''' under focus; item 0 has no pop-up.
    ''' </summary>
    Private Sub NavGear_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NavGear.MouseClick
        'Meldet Rechtsklicks an den Navigationstreee

        If ProjectDir = "" Then Exit Sub

        ' The pop-up is placed in form coordinates by adding the list's position to the mouse
        ' position inside it.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If NavGear.FocusedItem.Index = 1 Then
                ' The item index is passed on as the option code, so the pop-up's click handlers
                ' can tell the categories 1 to 6 apart.
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Neue Steuerung")
            ElseIf NavGear.FocusedItem.Index = 2 Then
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Neue Seite")

            ElseIf NavGear.FocusedItem.Index = 3 Then
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Grafik einfügen")

            ElseIf NavGear.FocusedItem.Index = 4 Then
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Sound einfügen")
            ElseIf NavGear.FocusedItem.Index = 5 Then
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Neues Archiv")
            ElseIf NavGear.FocusedItem.Index = 6 Then
                NavRightClick(NavGear.Left + e.X, NavGear.Top + e.Y, NavGear.FocusedItem.Index, 1, "Neues Rezept")
            End If
        End If
    End Sub

    ''' <summary>
    ''' For controllers this brings the edit panel to the front; for graphics and sounds it refills
    ''' the file list from the matching project folder.
    ''' </summary>
    Private Sub NavGear_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NavGear.MouseDoubleClick
        If NavGear.FocusedItem.Index = 1 Then
            Panel_Steuerungen.Visible = True
            Panel_Steuerungen.BringToFront()

        ElseIf NavGear.FocusedItem.Index = 3 Then 'Grafiken
            IconRefresh(ProjectDir & "Graphics\", "*.jpg", "*.bmp", "*.gif")

        ElseIf NavGear.FocusedItem.Index = 4 Then 'Sounds
            IconRefresh(ProjectDir & "Sounds\", "*.mp3", "*.wav", "*.wma")


        End If
    End Sub

    ''' <summary>
    ''' Hides all panels, highlights the focused item and shows the view for its category; indexes 2
    ''' to 6 list files of the matching extension from the matching project subfolder.
    ''' </summary>
    Private Sub NavGear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavGear.SelectedIndexChanged
        If ProjectDir = "" Then Exit Sub

        'Will alle Paneele ausblenden und nur das richtige Panel ein blenden
        Try

            NothingVisible()
            NavGear.FocusedItem.ForeColor = Color.White
            NavGear.FocusedItem.BackColor = Color.DarkBlue
            If NavGear.FocusedItem.Index = 0 Then 'Alle Einstellungen
                PageCombo_Refresh()
                Panel_Grundeinstellung.Visible = True

            ElseIf NavGear.FocusedItem.Index = 1 Then 'Alle Steuerungen
                ' Controllers are listed in the tree view rather than in ListView_General.
                IconRefresh_LV2()
                TreeView_Steuerungen.Visible = True
                Panel2.Visible = True


            ElseIf NavGear.FocusedItem.Index = 2 Then 'Seiten
                ' Empty extension arguments leave only one pattern active for pages, archives and
                ' recipes.
                IconRefresh(ProjectDir & "Pages\", "*.tvp", "", "")
                ListView_General.Visible = True
                Panel3.Visible = True

            ElseIf NavGear.FocusedItem.Index = 3 Then 'Grafiken
                IconRefresh(ProjectDir & "Graphics\", "*.jpg", "*.bmp", "*.gif")
                ListView_General.Visible = True
                Panel23.Visible = True


            ElseIf NavGear.FocusedItem.Index = 4 Then 'Sounds
                IconRefresh(ProjectDir & "Sounds\", "*.mp3", "*.wav", "*.wma")
                ListView_General.Visible = True
                Panel24.Visible = True

            ElseIf NavGear.FocusedItem.Index = 5 Then 'Archive
                IconRefresh(ProjectDir & "Archives\", "*.tvarc", "", "")
                ListView_General.Visible = True

            ElseIf NavGear.FocusedItem.Index = 6 Then 'Rezepte
                IconRefresh(ProjectDir & "Recipes\", "*.tvrez", "", "")
                ListView_General.Visible = True
            End If

        Catch ex As Exception
            'Do Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Fills the five pop-up labels, gives each the same option code in its Tag and shows the panel
    ''' at the given spot with room for HowMany rows.
    ''' </summary>
    Private Sub NavRightClick(ByVal PosX As Integer, ByVal PosY As Integer, ByVal NavOption As Byte, ByVal HowMany As Byte, Optional ByVal Label1 As String = "", Optional ByVal Label2 As String = "", Optional ByVal Label3 As String = "", Optional ByVal Label4 As String = "", Optional ByVal Label5 As String = "")

        NavRightClick_Label1.Text = Label1
        NavRightClick_Label2.Text = Label2
        NavRightClick_Label3.Text = Label3
        NavRightClick_Label4.Text = Label4
        NavRightClick_Label5.Text = Label5

        ' The click handlers read only Label1's Tag, so every label has to carry the same code.
        NavRightClick_Label1.Tag = NavOption
        NavRightClick_Label2.Tag = NavOption
        NavRightClick_Label3.Tag = NavOption
        NavRightClick_Label4.Tag = NavOption
        NavRightClick_Label5.Tag = NavOption

        NavRightClick_Label1.BackColor = Color.Silver
        NavRightClick_Label2.BackColor = Color.Silver
        NavRightClick_Label3.BackColor = Color.Silver
        NavRightClick_Label4.BackColor = Color.Silver
        NavRightClick_Label5.BackColor = Color.Silver

        NavRightClick_Panel.Top = PosY
        NavRightClick_Panel.Left = PosX
        ' Each row is 16 pixels plus a 1-pixel margin: one row gives 17, five rows give 81.
        NavRightClick_Panel.Height = 1 + HowMany * 16
        NavRightClick_Panel.Visible = True
        ' Focus is needed so that clicking elsewhere raises LostFocus, which hides the pop-up.
        NavRightClick_Panel.Focus()

    End Sub

    Private Sub NavRightClick_Panel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Panel.LostFocus
        NavRightClick_Panel.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the first pop-up entry for the option code in Tag: 1 opens the controller panel, 2
    ''' shows Panel4, 3 and 4 import a graphic or a sound file, 11 loads the selected controller for
    ''' editing; other codes only close the pop-up.
    ''' </summary>
    Private Sub NavRightClick_Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label1.Click

        ' Tag holds an Object, so this comparison with an integer is evaluated late-bound.
        If NavRightClick_Label1.Tag = 1 Then 'Steuerung

            Panel_Steuerungen.Visible = True
            Panel_Steuerungen.BringToFront()
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 2 Then 'Seiten

            Panel4.Visible = True
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 3 Then 'Grafiken

            NavRightClick_Panel.Visible = False
            DateiEinfuegen("Grafiken (*.jpg;*.bmp;*.gif)|*.jpg;*.bmp;*.gif", "Graphics\")


        ElseIf NavRightClick_Label1.Tag = 4 Then 'Sound

            NavRightClick_Panel.Visible = False
            DateiEinfuegen("Sounds (*.mp3;*.wav;*.wma)|*.mp3;*.wav;*.wma", "Sounds\")

        ElseIf NavRightClick_Label1.Tag = 5 Then 'Archiv
            NavRightClick_Panel.Visible = False


        ElseIf NavRightClick_Label1.Tag = 6 Then 'Rezept
            NavRightClick_Panel.Visible = False


        ElseIf NavRightClick_Label1.Tag = 11 Then 'Steuerung Bearbeiten 

            ' The controller's files live in Tags\ under the project folder, in a subfolder named
            ' after the selected tree node.
            OpenPLCTable(ProjectDir & "Tags\" & TreeView_Steuerungen.SelectedNode.Text)
            TextBox13.Text = TreeView_Steuerungen.SelectedNode.Text
            ' The name box is locked while an existing controller is edited.
            TextBox13.Enabled = False
            Button10.Visible = True
            Panel_Steuerungen.Visible = True
            Panel_Steuerungen.BringToFront()
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 21 Then 'Seiten Copy
            NavRightClick_Panel.Visible = False

        End If
    End Sub

    'Kopiert die gewählte Datei in den Projektordner und zeigt dessen Liste neu an
    Private Sub DateiEinfuegen(ByVal Filter As String, ByVal Ordner As String)
        ' Cancel returns before anything is copied.
        OpenFileDialog1.Filter = Filter
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The third argument True overwrites a file of the same name already in the target folder.
        System.IO.File.Copy(OpenFileDialog1.FileName, ProjectDir & Ordner & System.IO.Path.GetFileName(OpenFileDialog1.FileName), True)
        ' Re-running the selection handler refreshes the list, so the copied file shows up.
        NavGear_SelectedIndexChanged(sso, sea)
    End Sub

    ''' <summary>
    ''' Runs the second pop-up entry; for code 11 it deletes the selected controller's folder after
    ''' asking.
    ''' </summary>
    Private Sub NavRightClick_Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label2.Click

        ' Reads Label1's Tag, which always matches this label's, since NavRightClick gives all
        ' five the same code.
        If NavRightClick_Label1.Tag = 1 Then 'Steuerung
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 2 Then 'Seiten

            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 5 Then 'Archiv
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 6 Then 'Rezept
            NavRightClick_Panel.Visible = False

        ElseIf NavRightClick_Label1.Tag = 11 Then 'Steuerung Bearbeiten 

            Dim x As MsgBoxResult
            x = MsgBox("Sind sie Sicher das sie die komplette Steuerung <" & TreeView_Steuerungen.SelectedNode.Text & "> löschen wollen?" & vbCrLf & "Es werden alle zugehörigen Dateien auf der Festplatte gelöscht.", MsgBoxStyle.YesNo, "Sicherheitsabfrage")

            If x = MsgBoxResult.Yes Then
                Dim di As New IO.DirectoryInfo(ProjectDir & "Tags\" & TreeView_Steuerungen.SelectedNode.Text)
                ' Only files directly inside the folder are removed; subfolders are not touched.
                Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
                Dim fi As IO.FileInfo

                For Each fi In aryFi
                    IO.File.Delete(ProjectDir & "Tags\" & TreeView_Steuerungen.SelectedNode.Text & "\" & fi.Name)
                Next

                ' Directory.Delete without the recursive flag succeeds only on an empty folder, so
                ' the files are deleted first.
                System.IO.Directory.Delete(ProjectDir & "Tags\" & TreeView_Steuerungen.SelectedNode.Text)
                Panel_Steuerungen.Visible = False
                ' Refreshes the tree so that the deleted controller disappears.
                IconRefresh_LV2()
            End If
            NavRightClick_Panel.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Highlights the entry under the mouse and resets the other four, so only one entry is
    ''' highlighted at a time; the four handlers below do the same for their own label.
    ''' </summary>
    Private Sub NavRightClick_Label1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label1.MouseHover
        NavRightClick_Label1.BackColor = Color.LightGray
        NavRightClick_Label2.BackColor = Color.Silver
        NavRightClick_Label3.BackColor = Color.Silver
        NavRightClick_Label4.BackColor = Color.Silver
        NavRightClick_Label5.BackColor = Color.Silver
    End Sub

    Private Sub NavRightClick_Label2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label2.MouseHover
        NavRightClick_Label1.BackColor = Color.Silver
        NavRightClick_Label2.BackColor = Color.LightGray
        NavRightClick_Label3.BackColor = Color.Silver
        NavRightClick_Label4.BackColor = Color.Silver
        NavRightClick_Label5.BackColor = Color.Silver
    End Sub

    Private Sub NavRightClick_Label3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label3.MouseHover
        NavRightClick_Label1.BackColor = Color.Silver
        NavRightClick_Label2.BackColor = Color.Silver
        NavRightClick_Label3.BackColor = Color.LightGray
        NavRightClick_Label4.BackColor = Color.Silver
        NavRightClick_Label5.BackColor = Color.Silver
    End Sub

    Private Sub NavRightClick_Label4_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label4.MouseHover
        NavRightClick_Label1.BackColor = Color.Silver
        NavRightClick_Label2.BackColor = Color.Silver
        NavRightClick_Label3.BackColor = Color.Silver
        NavRightClick_Label4.BackColor = Color.LightGray
        NavRightClick_Label5.BackColor = Color.Silver
    End Sub

    Private Sub NavRightClick_Label5_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NavRightClick_Label5.MouseHover
        NavRightClick_Label1.BackColor = Color.Silver
        NavRightClick_Label2.BackColor = Color.Silver
        NavRightClick_Label3.BackColor = Color.Silver
        NavRightClick_Label4.BackColor = Color.Silver
        NavRightClick_Label5.BackColor = Color.LightGray
    End Sub
#End Region

#Region "PanelShowing"
    ''' <summary>
    ''' Hides every content panel, disables the panel buttons and resets all NavGear items to black
    ''' on azure; callers then show one panel and highlight its item.
    ''' </summary>
    Private Sub NothingVisible()
        'Versteckt alle Paneele und lässt nur eins Sichtbar werden um Verwechslungen zu vermeiden
        GroupBox2.Text = "Einstellungen:"
        RegistryPanel.Visible = False
        Panel_Grundeinstellung.Visible = False
        Panel_Steuerungen.Visible = False
        ListView_General.Visible = False
        DataGridView_General.Visible = False
        TreeView_Steuerungen.Visible = False
        Label_DataGridView.Visible = False
        Panel1.Visible = False
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
        Panel22.Visible = False
        Panel23.Visible = False
        Panel24.Visible = False
        Panel25.Visible = False

        Button11.Enabled = False
        Button12.Enabled = False
        Button13.Enabled = False
        Button17.Enabled = False
        Button18.Enabled = False
        Button27.Enabled = False

        ' Resetting every item clears the highlight of whichever item was chosen before.
        For i As Integer = 0 To NavGear.Items.Count - 1
            NavGear.Items(i).ForeColor = Color.Black
            NavGear.Items(i).BackColor = Color.Azure
        Next

    End Sub

#End Region

#Region "Menü"
    ''' <summary>
    ''' The File menu entries simply run the matching buttons, so the prompts and enabling rules
    ''' stay in one place.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Button1_Click(sso, sea)
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Button2_Click(sso, sea)
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Button3_Click(sso, sea)
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Button4_Click(sso, sea)
    End Sub

    ''' <summary>
    ''' End stops the program at once, without the usual form closing events.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        End
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        ' Shows the About form through its default instance.
        My.Forms.About.Visible = True
    End Sub

    ''' <summary>
    ''' These menu entries repeat what the NavGear selection handler does for each category, but
    ''' they only move the focus to the matching item instead of selecting and highlighting it.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        NothingVisible()
        NavGear.Items(0).Focused = True
        Panel_Grundeinstellung.Visible = True
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        NothingVisible()
        NavGear.Items(5).Focused = True
        IconRefresh(ProjectDir & "Archives\", "*.tvarc", "", "")
        ListView_General.Visible = True
    End Sub
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        NothingVisible()
        NavGear.Items(2).Focused = True
        IconRefresh(ProjectDir & "Pages\", "*.tvp", "", "")
        ListView_General.Visible = True
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        NothingVisible()
        NavGear.Items(1).Focused = True
        IconRefresh_LV2()
        TreeView_Steuerungen.Visible = True
    End Sub
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        NothingVisible()
        NavGear.Items(3).Focused = True
        IconRefresh(ProjectDir & "Graphics\", "*.jpg", "*.bmp", "*.gif")
        ListView_General.Visible = True
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        NothingVisible()
        NavGear.Items(4).Focused = True
        IconRefresh(ProjectDir & "Sounds\", "*.mp3", "*.wav", "*.wma")
        ListView_General.Visible = True
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Button34_Click(sso, sea)
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        NothingVisible()
        NavGear.Items(6).Focused = True
        IconRefresh(ProjectDir & "Recipes\", "*.tvrez", "", "")
        ListView_General.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds ComboBox36 from the .tvp files in the Pages folder while keeping the text that was
    ''' shown before.
    ''' </summary>
    Private Sub PageCombo_Refresh()
        'Durchsucht den Ordner Pages nach *.tvp und refreshed die Combo36
        Dim fileList As String()
        Dim x As Integer
        Dim SplitRefresh() As String

        fileList = System.IO.Directory.GetFiles(ProjectDir & "Pages", "*.tvp")
        ' The text is saved before the list is cleared, since clearing the items can reset what
        ' the combo box shows.
        Dim OldText As String = ComboBox36.Text
        ComboBox36.Items.Clear()
        ComboBox36.Items.Insert(0, "Vorlage")

        ' Files follow "Vorlage" from index 1 on: a.tvp and b.tvp give Vorlage, a.tvp, b.tvp.
        For x = 0 To fileList.Length - 1
            SplitRefresh = Split(Replace(fileList(x), "/", "\"), "\")
            ' Only the last path segment, the file name with its extension, is listed.
            ComboBox36.Items.Insert(x + 1, SplitRefresh(SplitRefresh.Length - 1))
        Next

        ComboBox36.Text = OldText

    End Sub

    ''' <summary>
    ''' Layout for MPI/PPI connections: the two combo boxes and TextBox3 are shown, TextBox4 and its
    ''' label are hidden.
    ''' </summary>
    Private Sub MpiPpi_Config()
        Label11.Visible = True
        Label12.Visible = True
        Label13.Visible = True
        Label14.Visible = False

        Label15.Visible = True

        ComboBox2.Visible = True
        ComboBox3.Visible = True
        TextBox3.Visible = True
        TextBox4.Visible = False
        TextBox5.Visible = True

    End Sub
    ''' <summary>
    ''' The opposite layout: TextBox4 and Label14 are shown, the combo boxes, TextBox3 and Labels 11
    ''' to 13 are hidden; TextBox5 and Label15 stay visible in both.
    ''' </summary>
    Private Sub Net_Config()
        Label11.Visible = False
        Label12.Visible = False
        Label13.Visible = False
        Label14.Visible = True

        Label15.Visible = True

        ComboBox2.Visible = False
        ComboBox3.Visible = False
        TextBox3.Visible = False
        TextBox4.Visible = True
        TextBox5.Visible = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button that turns off as well as for the one that turns on; the
    ''' test makes only the newly checked button set the layout.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' sender is typed as Object, so Checked is resolved late-bound at run time.
        If sender.Checked Then MpiPpi_Config()
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If sender.Checked Then MpiPpi_Config()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If sender.Checked Then MpiPpi_Config()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If sender.Checked Then MpiPpi_Config()
    End Sub
#End Region

End Class
