' Handles the editor's startup and its toolbar actions on the page shown in Panel_Window.
' Form1_Load sizes the window and page to 800 by 600, then runs Start_Up and Clear_All, and loads
' the project file named in GroundModul.TnTron if that file exists. New, Open and Save As set
' ProjectSaveFile and GroundModul.ProjectDirectory before OpenTVP or SaveTVP runs, and they switch
' the save and toolbox controls on or off. Copy, Paste, Delete and Label_Allgemein_Click share one
' type code, GroundModul.ConNow (1 label, 2 text field, 3 button, 4 picture box, 5 combo box),
' with an index, GroundModul.Gindex, into the parallel Top* control arrays and GroundModul.Ext*
' data arrays. Copy, Paste and Delete act only while Panel_Window is visible and GroundModul.MCP
' is True.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives each Top* control array and its matching GroundModul.Ext* data array the same upper
    ''' bound, because Paste and Delete use one index into both. ReDim without Preserve throws away
    ''' whatever the arrays held before.
    ''' </summary>
    Private Sub ReDimensioning()
        Dim Dim_Size As Integer
        ' This is the upper bound, not a count, so each array gets 1000 slots, indices 0 to 999.
        Dim_Size = 999
        ReDim TopLabel(Dim_Size)
        ReDim TopTextEA(Dim_Size)
        ReDim TopButton(Dim_Size)
        ReDim TopPictureBox(Dim_Size)
        ReDim TopComboBox(Dim_Size)
        ReDim GroundModul.ExtLabel(Dim_Size)
        ReDim GroundModul.ExtTextEA(Dim_Size)
        ReDim GroundModul.ExtButton(Dim_Size)
        ReDim GroundModul.ExtPictureBox(Dim_Size)
        ReDim GroundModul.ExtComboBox(Dim_Size)
        ' ColorSets gets the same bound as the object arrays.
        ReDim GroundModul.ColorSets(Dim_Size)
    End Sub

    ''' <summary>
    ''' The order matters here. The window, panel and page size are set first. Start_Up and
    ''' Clear_All then reset the form, the selection is set to none, and only after that is a
    ''' project loaded.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 800
        Me.Height = 600

        ' The Graphics object is taken from the panel's current handle and kept in g for drawing
        ' on the page.
        g = Panel_Window.CreateGraphics 'Init des Graph Objects fuer Panel_Window
        Panel_Window.Width = 800
        Panel_Window.Height = 600

        ' The size text boxes show the same 800 by 600 that is written into the page data just
        ' below.
        TextBox_Seiten_Breite.Text = 800
        TextBox_Seiten_Hohe.Text = 600
        GroundModul.Pages.PageWidth = 800
        GroundModul.Pages.PageHeight = 600

        Start_Up()
        Clear_All()

        Panel_Window.AllowDrop = True
        Button_Sound_Play.Tag = 0   'mSound_Status
        StartOver = 1

        HideResizer()
        GroupBox_Einstellungen.Text = "Einstellungen:"

        ' Gindex -1 with ConNow 0 means no object is selected. With ConNow 0,
        ' Label_Allgemein_Click matches none of its type branches, so only its common part runs.
        GroundModul.Gindex = -1
        GroundModul.ConNow = 0
        GCIndex = EmptyIndex
        Panel_Window.Visible = True
        P_Objekte.Visible = False
        P_Setup_Seite.Visible = True

        ' The click handler is called directly, with GroundModul.sso and GroundModul.sea as sender
        ' and event arguments, so the general settings tab starts out active.
        Call Label_Allgemein_Click(GroundModul.sso, GroundModul.sea)
        Panel_Window_Grundstellung()

        ' Every double-quote character (Chr(34)) is removed from the value, so a path wrapped in
        ' quotes becomes a bare path before File.Exists checks it.
        GroundModul.TnTron = Replace(GroundModul.TnTron, Chr(34), "")

        ' A missing or empty path skips loading, and the editor starts with nothing open. When the
        ' file exists, the save file and project directory are set before OpenTVP, in the same
        ' order the Open button uses.
        If IO.File.Exists(GroundModul.TnTron) = True Then
            ProjectSaveFile = GroundModul.TnTron
            GroundModul.ProjectDirectory = GroundModul.Check_Project(GroundModul.TnTron)
            OpenTVP()

            ' These are the same controls the Open button enables after loading.
            ToolStripButton_SaveAs.Enabled = True
            ToolStripButton_Save.Enabled = True
            ToolStrip_Toolbox.Enabled = True
            P_Setup_Seite.Enabled = True

            MenuItem_SaveAs.Enabled = True
            MenuItem_Save.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each subfolder name ends with a backslash (Chr(92)). The two fonts share one face and 8.25
    ''' pt size and differ only in weight: Font_Good is regular and Font_Bad is bold.
    ''' </summary>
    Private Sub Start_Up()
        GroundModul.SubDirectory.Archives = "Archives" & Chr(92)
        GroundModul.SubDirectory.Graphics = "Graphics" & Chr(92)
        GroundModul.SubDirectory.Pages = "Pages" & Chr(92)
        GroundModul.SubDirectory.Recipes = "Recipes" & Chr(92)
        GroundModul.SubDirectory.Sounds = "Sounds" & Chr(92)
        GroundModul.SubDirectory.Tags = "Tags" & Chr(92)

        GroundModul.Font_Good = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        GroundModul.Font_Bad = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

        HookKeyboard()    'F5 und F6
    End Sub


    ''' <summary>
    ''' Collapses the lower pane by putting the splitter 18 pixels above the container's bottom. For
    ''' example, a height of 600 gives a SplitterDistance of 582. Only one of the two arrow pictures
    ''' is visible at a time.
    ''' </summary>
    Private Sub PictureBox_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Down.Click
        PictureBox_Up.Visible = True
        PictureBox_Down.Visible = False
        SplitContainer1.SplitterDistance = SplitContainer1.Size.Height - 18
    End Sub

    ''' <summary>
    ''' Restores the lower pane to 165 pixels below the splitter. For example, a height of 600 gives
    ''' a SplitterDistance of 435.
    ''' </summary>
    Private Sub PictureBox_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox_Up.Click
        PictureBox_Down.Visible = True
        PictureBox_Up.Visible = False
        SplitContainer1.SplitterDistance = SplitContainer1.Size.Height - 165
    End Sub


    ''' <summary>
    ''' If a page is already active, the user must confirm discarding it, and answering No leaves
    ''' everything untouched. Otherwise the selection is cleared and all data reset before the new
    ''' page is set up. Save stays disabled because no file name exists yet, and only Save As is
    ''' offered.
    ''' </summary>
    Private Sub ToolStripButton_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_New.Click
        If IsOpenOrNew = True Then
            If MsgBox("Eine Visu ist noch aktiv. Die Daten könnten verloren gehen" & vbCr & "Soll die Visu verworfen werden und eine Neue erstellt werden?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            HideResizer()

            Call Panel_Window_Click(GroundModul.sso, GroundModul.sea)
            Clear_All()
            Text = "TVPEdit"
            ' The color set menu is disabled only when an existing page is discarded.
            MenuItem_ColorSet.Enabled = False
        End If

        ToolStripButton_SaveAs.Enabled = True
        ToolStripButton_Save.Enabled = False
        ToolStrip_Toolbox.Enabled = True
        P_Setup_Seite.Enabled = True

        MenuItem_SaveAs.Enabled = True
        MenuItem_Save.Enabled = False
        Text = "TVPEdit"

        ' A new page starts with a WhiteSmoke background. The color is copied into Pages.PageColor
        ' so the page data matches what the panel shows.
        GroupBox_Einstellungen.Text = "Einstellungen Hintergrund:"
        Panel_Window.BackColor = Color.WhiteSmoke
        GroundModul.Pages.PageColor = Panel_Window.BackColor

        ' From now on, New and Open ask for confirmation before discarding this page.
        IsOpenOrNew = True
    End Sub

    ''' <summary>
    ''' Asks before discarding an active page. The dialog lists only *.tvp files and starts in the
    ''' application folder.
    ''' </summary>
    Private Sub ToolStripButton_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Open.Click
        If IsOpenOrNew = True Then
            If MsgBox("Ein Bild ist noch aktiv. Die Daten könnten verloren gehen" & vbCr & "Soll das Bild verworfen werden?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        OpenFileDialog1.Filter = "BriroLixPagefile (*.tvp)|*.tvp"
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        ' Cancel or an empty name means no file was chosen.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If OpenFileDialog1.FileName = "" Then Exit Sub

        ' Deselecting and clearing happen only after a file was chosen, so cancelling the dialog
        ' keeps the current page intact.
        Call Panel_Window_Click(GroundModul.sso, GroundModul.sea)
        Clear_All()

        ' ProjectSaveFile and ProjectDirectory must be set before OpenTVP runs. ProjectDirectory
        ' comes from Check_Project applied to the chosen path.
        ProjectSaveFile = OpenFileDialog1.FileName
        GroundModul.ProjectDirectory = GroundModul.Check_Project(OpenFileDialog1.FileName)

        OpenTVP()

        ToolStripButton_SaveAs.Enabled = True
        ToolStripButton_Save.Enabled = True
        ToolStrip_Toolbox.Enabled = True
        P_Setup_Seite.Enabled = True

        MenuItem_SaveAs.Enabled = True
        MenuItem_Save.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes to the current ProjectSaveFile. This button is enabled only after a file name is
    ''' known, which happens after loading at startup, Open, or Save As.
    ''' </summary>
    Private Sub ToolStripButton_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Save.Click
        SaveTVP(True)   'Speichern
    End Sub

    ''' <summary>
    ''' The target file and project directory change only after the dialog returns OK with a
    ''' non-empty name, and cancelling keeps the previous ones. SaveTVP gets False here and True
    ''' from the plain Save button.
    ''' </summary>
    Private Sub ToolStripButton_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_SaveAs.Click
        SaveFileDialog1.Filter = "BriroLixPagefile (*.tvp)|*.tvp"
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If SaveFileDialog1.FileName = "" Then Exit Sub
        ProjectSaveFile = SaveFileDialog1.FileName
        GroundModul.ProjectDirectory = GroundModul.Check_Project(SaveFileDialog1.FileName)

        SaveTVP(False)

        ' Once a file name is known, plain Save becomes available.
        ToolStripButton_Save.Enabled = True
        MenuItem_Save.Enabled = True
    End Sub


    ''' <summary>
    ''' Only the selected object's type code and array index are stored, not a snapshot of it. Paste
    ''' reads the source object's properties at paste time, so edits made between copy and paste do
    ''' show up in the pasted object.
    ''' </summary>
    Private Sub ToolStripButton_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Copy.Click
        If Panel_Window.Visible = True And GroundModul.MCP = True Then
            'Sichern der Allgemeinen Daten
            ObjectCopy(0) = GroundModul.ConNow
            ObjectCopy(1) = GroundModul.Gindex
        End If
    End Sub

    ''' <summary>
    ''' ObjectCopy(0) picks which pair of arrays is used, and ObjectCopy(1) is the source index into
    ''' both. A code other than 1 to 5 matches no case, and nothing is pasted.
    ''' </summary>
    Private Sub ToolStripButton_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Paste.Click
        Dim Index_Array As Integer

        If Panel_Window.Visible = True And GroundModul.MCP = True Then
            Select Case ObjectCopy(0)
                Case 1
                    ' The free slot is looked up before PasteDrawType runs, and the copied
                    ' values are written into that slot afterwards. PasteDrawType must fill this
                    ' same slot, or the values land on a different entry.
                    Index_Array = GroundModul.NextFreeIndex(TopLabel, 0)
                    Call PasteDrawType(1)
                    ' Size, text and styling are copied, but the location is not, so the pasted
                    ' item stays where PasteDrawType placed it.
                    TopLabel(Index_Array).Width = TopLabel(ObjectCopy(1)).Width
                    TopLabel(Index_Array).Height = TopLabel(ObjectCopy(1)).Height
                    TopLabel(Index_Array).Text = TopLabel(ObjectCopy(1)).Text
                    TopLabel(Index_Array).Font = TopLabel(ObjectCopy(1)).Font
                    TopLabel(Index_Array).BackColor = TopLabel(ObjectCopy(1)).BackColor
                    TopLabel(Index_Array).ForeColor = TopLabel(ObjectCopy(1)).ForeColor
                    TopLabel(Index_Array).TextAlign = TopLabel(ObjectCopy(1)).TextAlign
                    TopLabel(Index_Array).BorderStyle = TopLabel(ObjectCopy(1)).BorderStyle

                    ' The matching GroundModul.ExtLabel entry is copied field by field. The pasted
                    ' label gets the same color-set, offset, tooltip and visibility settings,
                    ' including the Visible_From and Visible_To range.
                    GroundModul.ExtLabel(Index_Array).Backcolor_CS = GroundModul.ExtLabel(ObjectCopy(1)).Backcolor_CS
                    GroundModul.ExtLabel(Index_Array).Backcolor_Var = GroundModul.ExtLabel(ObjectCopy(1)).Backcolor_Var
                    GroundModul.ExtLabel(Index_Array).Forecolor_CS = GroundModul.ExtLabel(ObjectCopy(1)).Forecolor_CS
                    GroundModul.ExtLabel(Index_Array).Forecolor_Var = GroundModul.ExtLabel(ObjectCopy(1)).Forecolor_Var
                    GroundModul.ExtLabel(Index_Array).Offset_X = GroundModul.ExtLabel(ObjectCopy(1)).Offset_X
                    GroundModul.ExtLabel(Index_Array).Offset_X_Var = GroundModul.ExtLabel(ObjectCopy(1)).Offset_X_Var
                    GroundModul.ExtLabel(Index_Array).Offset_Y = GroundModul.ExtLabel(ObjectCopy(1)).Offset_Y
                    GroundModul.ExtLabel(Index_Array).Offset_Y_Var = GroundModul.ExtLabel(ObjectCopy(1)).Offset_Y_Var
                    GroundModul.ExtLabel(Index_Array).ToolTipText = GroundModul.ExtLabel(ObjectCopy(1)).ToolTipText
                    ' Used is taken from the source entry, not set separately for the new slot.
                    GroundModul.ExtLabel(Index_Array).Used = GroundModul.ExtLabel(ObjectCopy(1)).Used
                    GroundModul.ExtLabel(Index_Array).Visible = GroundModul.ExtLabel(ObjectCopy(1)).Visible
                    GroundModul.ExtLabel(Index_Array).Visible_From = GroundModul.ExtLabel(ObjectCopy(1)).Visible_From
                    GroundModul.ExtLabel(Index_Array).Visible_To = GroundModul.ExtLabel(ObjectCopy(1)).Visible_To
                    GroundModul.ExtLabel(Index_Array).Visible_Var = GroundModul.ExtLabel(ObjectCopy(1)).Visible_Var

                    ' AddRange appends the source's ControlCommandos entries to the new slot's
                    ' list, so that list must already exist. Any entries it already held stay in
                    ' front of the copied ones.
                    GroundModul.ExtLabel(Index_Array).ControlCommandos.AddRange(GroundModul.ExtLabel(ObjectCopy(1)).ControlCommandos)
                Case 2
                    ' Text fields follow the same slot-then-PasteDrawType-then-copy order as
                    ' labels, using the TopTextEA and ExtTextEA arrays.
                    Index_Array = GroundModul.NextFreeIndex(TopTextEA, 0)
                    Call PasteDrawType(2)
                    TopTextEA(Index_Array).Width = TopTextEA(ObjectCopy(1)).Width
                    TopTextEA(Index_Array).Height = TopTextEA(ObjectCopy(1)).Height
                    TopTextEA(Index_Array).Text = TopTextEA(ObjectCopy(1)).Text
                    TopTextEA(Index_Array).Font = TopTextEA(ObjectCopy(1)).Font
                    TopTextEA(Index_Array).BackColor = TopTextEA(ObjectCopy(1)).BackColor
                    TopTextEA(Index_Array).ForeColor = TopTextEA(ObjectCopy(1)).ForeColor
                    TopTextEA(Index_Array).TextAlign = TopTextEA(ObjectCopy(1)).TextAlign
                    TopTextEA(Index_Array).BorderStyle = TopTextEA(ObjectCopy(1)).BorderStyle

                    GroundModul.ExtTextEA(Index_Array).Backcolor_CS = GroundModul.ExtTextEA(ObjectCopy(1)).Backcolor_CS
                    GroundModul.ExtTextEA(Index_Array).Backcolor_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Backcolor_Var
                    GroundModul.ExtTextEA(Index_Array).Forecolor_CS = GroundModul.ExtTextEA(ObjectCopy(1)).Forecolor_CS
                    GroundModul.ExtTextEA(Index_Array).Forecolor_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Forecolor_Var
                    GroundModul.ExtTextEA(Index_Array).Offset_X = GroundModul.ExtTextEA(ObjectCopy(1)).Offset_X
                    GroundModul.ExtTextEA(Index_Array).Offset_X_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Offset_X_Var
                    GroundModul.ExtTextEA(Index_Array).Offset_Y = GroundModul.ExtTextEA(ObjectCopy(1)).Offset_Y
                    GroundModul.ExtTextEA(Index_Array).Offset_Y_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Offset_Y_Var
                    GroundModul.ExtTextEA(Index_Array).ToolTipText = GroundModul.ExtTextEA(ObjectCopy(1)).ToolTipText
                    GroundModul.ExtTextEA(Index_Array).Used = GroundModul.ExtTextEA(ObjectCopy(1)).Used
                    GroundModul.ExtTextEA(Index_Array).Visible = GroundModul.ExtTextEA(ObjectCopy(1)).Visible
                    GroundModul.ExtTextEA(Index_Array).Visible_From = GroundModul.ExtTextEA(ObjectCopy(1)).Visible_From
                    GroundModul.ExtTextEA(Index_Array).Visible_To = GroundModul.ExtTextEA(ObjectCopy(1)).Visible_To
                    GroundModul.ExtTextEA(Index_Array).Visible_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Visible_Var
                    ' Besides the shared fields, a text field also carries its data type, field
                    ' type, input and output variable names, and lower and upper limits.
                    GroundModul.ExtTextEA(Index_Array).DataTyp = GroundModul.ExtTextEA(ObjectCopy(1)).DataTyp
                    GroundModul.ExtTextEA(Index_Array).FieldTyp = GroundModul.ExtTextEA(ObjectCopy(1)).FieldTyp
                    GroundModul.ExtTextEA(Index_Array).Input_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Input_Var
                    GroundModul.ExtTextEA(Index_Array).LowerLimit = GroundModul.ExtTextEA(ObjectCopy(1)).LowerLimit
                    GroundModul.ExtTextEA(Index_Array).Output_Var = GroundModul.ExtTextEA(ObjectCopy(1)).Output_Var
                    GroundModul.ExtTextEA(Index_Array).UpperLimit = GroundModul.ExtTextEA(ObjectCopy(1)).UpperLimit

                    GroundModul.ExtTextEA(Index_Array).ControlCommandos.AddRange(GroundModul.ExtTextEA(ObjectCopy(1)).ControlCommandos)
                Case 3
                    ' Buttons copy FlatStyle where labels and text fields copy BorderStyle. Their
                    ' data entries also carry PushedText and Switch.
                    Index_Array = GroundModul.NextFreeIndex(TopButton, 0)
                    Call PasteDrawType(3)
                    TopButton(Index_Array).Width = TopButton(ObjectCopy(1)).Width
                    TopButton(Index_Array).Height = TopButton(ObjectCopy(1)).Height
                    TopButton(Index_Array).Text = TopButton(ObjectCopy(1)).Text
                    TopButton(Index_Array).Font = TopButton(ObjectCopy(1)).Font
                    TopButton(Index_Array).BackColor = TopButton(ObjectCopy(1)).BackColor
                    TopButton(Index_Array).ForeColor = TopButton(ObjectCopy(1)).ForeColor
                    TopButton(Index_Array).TextAlign = TopButton(ObjectCopy(1)).TextAlign
                    TopButton(Index_Array).FlatStyle = TopButton(ObjectCopy(1)).FlatStyle

                    GroundModul.ExtButton(Index_Array).Backcolor_CS = GroundModul.ExtButton(ObjectCopy(1)).Backcolor_CS
                    GroundModul.ExtButton(Index_Array).Backcolor_Var = GroundModul.ExtButton(ObjectCopy(1)).Backcolor_Var
                    GroundModul.ExtButton(Index_Array).Forecolor_CS = GroundModul.ExtButton(ObjectCopy(1)).Forecolor_CS
                    GroundModul.ExtButton(Index_Array).Forecolor_Var = GroundModul.ExtButton(ObjectCopy(1)).Forecolor_Var
                    GroundModul.ExtButton(Index_Array).Offset_X = GroundModul.ExtButton(ObjectCopy(1)).Offset_X
                    GroundModul.ExtButton(Index_Array).Offset_X_Var = GroundModul.ExtButton(ObjectCopy(1)).Offset_X_Var
                    GroundModul.ExtButton(Index_Array).Offset_Y = GroundModul.ExtButton(ObjectCopy(1)).Offset_Y
                    GroundModul.ExtButton(Index_Array).Offset_Y_Var = GroundModul.ExtButton(ObjectCopy(1)).Offset_Y_Var
                    GroundModul.ExtButton(Index_Array).ToolTipText = GroundModul.ExtButton(ObjectCopy(1)).ToolTipText
                    GroundModul.ExtButton(Index_Array).Used = GroundModul.ExtButton(ObjectCopy(1)).Used
                    GroundModul.ExtButton(Index_Array).Visible = GroundModul.ExtButton(ObjectCopy(1)).Visible
                    GroundModul.ExtButton(Index_Array).Visible_From = GroundModul.ExtButton(ObjectCopy(1)).Visible_From
                    GroundModul.ExtButton(Index_Array).Visible_To = GroundModul.ExtButton(ObjectCopy(1)).Visible_To
                    GroundModul.ExtButton(Index_Array).Visible_Var = GroundModul.ExtButton(ObjectCopy(1)).Visible_Var
                    GroundModul.ExtButton(Index_Array).PushedText = GroundModul.ExtButton(ObjectCopy(1)).PushedText
                    GroundModul.ExtButton(Index_Array).Switch = GroundModul.ExtButton(ObjectCopy(1)).Switch

                    GroundModul.ExtButton(Index_Array).ControlCommandos.AddRange(GroundModul.ExtButton(ObjectCopy(1)).ControlCommandos)
                Case 4
                    ' Picture boxes have no text or font, so only size, back color, border and
                    ' background image settings are copied.
                    Index_Array = GroundModul.NextFreeIndex(TopPictureBox, 0)
                    Call PasteDrawType(4)
                    TopPictureBox(Index_Array).Width = TopPictureBox(ObjectCopy(1)).Width
                    TopPictureBox(Index_Array).Height = TopPictureBox(ObjectCopy(1)).Height
                    TopPictureBox(Index_Array).BackColor = TopPictureBox(ObjectCopy(1)).BackColor
                    TopPictureBox(Index_Array).BorderStyle = TopPictureBox(ObjectCopy(1)).BorderStyle
                    TopPictureBox(Index_Array).BackgroundImageLayout = TopPictureBox(ObjectCopy(1)).BackgroundImageLayout
                    ' Image is a reference type, so after this assignment the source and the
                    ' pasted picture box refer to the same Image object.
                    TopPictureBox(Index_Array).BackgroundImage = TopPictureBox(ObjectCopy(1)).BackgroundImage

                    ' The data entry's BackgroundImage field is copied as well, so the stored page
                    ' data matches the control.
                    GroundModul.ExtPictureBox(Index_Array).BackgroundImage = GroundModul.ExtPictureBox(ObjectCopy(1)).BackgroundImage
                    GroundModul.ExtPictureBox(Index_Array).Backcolor_CS = GroundModul.ExtPictureBox(ObjectCopy(1)).Backcolor_CS
                    GroundModul.ExtPictureBox(Index_Array).Backcolor_Var = GroundModul.ExtPictureBox(ObjectCopy(1)).Backcolor_Var
                    GroundModul.ExtPictureBox(Index_Array).Offset_X = GroundModul.ExtPictureBox(ObjectCopy(1)).Offset_X
                    GroundModul.ExtPictureBox(Index_Array).Offset_X_Var = GroundModul.ExtPictureBox(ObjectCopy(1)).Offset_X_Var
                    GroundModul.ExtPictureBox(Index_Array).Offset_Y = GroundModul.ExtPictureBox(ObjectCopy(1)).Offset_Y
                    GroundModul.ExtPictureBox(Index_Array).Offset_Y_Var = GroundModul.ExtPictureBox(ObjectCopy(1)).Offset_Y_Var
                    GroundModul.ExtPictureBox(Index_Array).ToolTipText = GroundModul.ExtPictureBox(ObjectCopy(1)).ToolTipText
                    GroundModul.ExtPictureBox(Index_Array).Used = GroundModul.ExtPictureBox(ObjectCopy(1)).Used
                    GroundModul.ExtPictureBox(Index_Array).Visible = GroundModul.ExtPictureBox(ObjectCopy(1)).Visible
                    GroundModul.ExtPictureBox(Index_Array).Visible_From = GroundModul.ExtPictureBox(ObjectCopy(1)).Visible_From
                    GroundModul.ExtPictureBox(Index_Array).Visible_To = GroundModul.ExtPictureBox(ObjectCopy(1)).Visible_To
                    GroundModul.ExtPictureBox(Index_Array).Visible_Var = GroundModul.ExtPictureBox(ObjectCopy(1)).Visible_Var

                    GroundModul.ExtPictureBox(Index_Array).ControlCommandos.AddRange(GroundModul.ExtPictureBox(ObjectCopy(1)).ControlCommandos)
                Case 5
                    ' Combo boxes copy only size, font, back color and flat style. Their data
                    ' entries have no fore-color fields to copy.
                    Index_Array = GroundModul.NextFreeIndex(TopComboBox, 0)
                    Call PasteDrawType(5)
                    TopComboBox(Index_Array).Width = TopComboBox(ObjectCopy(1)).Width
                    TopComboBox(Index_Array).Height = TopComboBox(ObjectCopy(1)).Height
                    TopComboBox(Index_Array).Font = TopComboBox(ObjectCopy(1)).Font
                    TopComboBox(Index_Array).BackColor = TopComboBox(ObjectCopy(1)).BackColor
                    TopComboBox(Index_Array).FlatStyle = TopComboBox(ObjectCopy(1)).FlatStyle

                    GroundModul.ExtComboBox(Index_Array).Backcolor_CS = GroundModul.ExtComboBox(ObjectCopy(1)).Backcolor_CS
                    GroundModul.ExtComboBox(Index_Array).Backcolor_Var = GroundModul.ExtComboBox(ObjectCopy(1)).Backcolor_Var
                    GroundModul.ExtComboBox(Index_Array).Offset_X = GroundModul.ExtComboBox(ObjectCopy(1)).Offset_X
                    GroundModul.ExtComboBox(Index_Array).Offset_X_Var = GroundModul.ExtComboBox(ObjectCopy(1)).Offset_X_Var
                    GroundModul.ExtComboBox(Index_Array).Offset_Y = GroundModul.ExtComboBox(ObjectCopy(1)).Offset_Y
                    GroundModul.ExtComboBox(Index_Array).Offset_Y_Var = GroundModul.ExtComboBox(ObjectCopy(1)).Offset_Y_Var
                    GroundModul.ExtComboBox(Index_Array).ToolTipText = GroundModul.ExtComboBox(ObjectCopy(1)).ToolTipText
                    GroundModul.ExtComboBox(Index_Array).Used = GroundModul.ExtComboBox(ObjectCopy(1)).Used
                    GroundModul.ExtComboBox(Index_Array).Visible = GroundModul.ExtComboBox(ObjectCopy(1)).Visible
                    GroundModul.ExtComboBox(Index_Array).Visible_From = GroundModul.ExtComboBox(ObjectCopy(1)).Visible_From
                    GroundModul.ExtComboBox(Index_Array).Visible_To = GroundModul.ExtComboBox(ObjectCopy(1)).Visible_To
                    GroundModul.ExtComboBox(Index_Array).Visible_Var = GroundModul.ExtComboBox(ObjectCopy(1)).Visible_Var

                    GroundModul.ExtComboBox(Index_Array).ControlCommandos.AddRange(GroundModul.ExtComboBox(ObjectCopy(1)).ControlCommandos)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Delete does not clear the array slot. It tags the selected object "remove" and hides it.
    ''' ConNow selects the array and Gindex the slot.
    ''' </summary>
    Private Sub ToolStripButton_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Delete.Click
        If Panel_Window.Visible = True And GroundModul.MCP = True Then
            ' If ConNow is 0, meaning nothing is selected, no object is tagged, but the panel
            ' removal, HideResizer and deselect below still run.
            If GroundModul.ConNow = 1 Then
                TopLabel(GroundModul.Gindex).Tag = "remove"
                TopLabel(GroundModul.Gindex).Visible = False
            ElseIf GroundModul.ConNow = 2 Then
                TopTextEA(GroundModul.Gindex).Tag = "remove"
                TopTextEA(GroundModul.Gindex).Visible = False
            ElseIf GroundModul.ConNow = 3 Then
                TopButton(GroundModul.Gindex).Tag = "remove"
                TopButton(GroundModul.Gindex).Visible = False
            ElseIf GroundModul.ConNow = 4 Then
                TopPictureBox(GroundModul.Gindex).Tag = "remove"
                TopPictureBox(GroundModul.Gindex).Visible = False
            ElseIf GroundModul.ConNow = 5 Then
                TopComboBox(GroundModul.Gindex).Tag = "remove"
                TopComboBox(GroundModul.Gindex).Visible = False
            End If

            ' This removes whatever control GCIndex refers to from the panel's control collection.
            ' It then hides the resize handles and clears the selection through the panel click
            ' handler.
            Panel_Window.Controls.Remove(GCIndex)
            HideResizer()
            Call Panel_Window_Click(GroundModul.sso, GroundModul.sea)
        End If
    End Sub

    ''' <summary>
    ''' Moves the current control to the top of the panel's z-order. Unlike Copy, Paste and Delete,
    ''' this checks only that the panel is visible, not GroundModul.MCP.
    ''' </summary>
    Private Sub ToolStripButton_Vordergrund_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Vordergrund.Click
        If Panel_Window.Visible = True Then
            CurrentControl.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Moves the current control to the bottom of the panel's z-order, behind every other object on
    ''' the page.
    ''' </summary>
    Private Sub ToolStripButton_Hintergrund_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Hintergrund.Click
        If Panel_Window.Visible = True Then
            CurrentControl.SendToBack()
        End If
    End Sub


    ''' <summary>
    ''' Resets the editor to an empty state. The selection is set to none (-1 and 0), and color
    ''' sets, page data, project file info and both paths are cleared. The page size goes back to
    ''' the same 800 by 600 that Form1_Load uses.
    ''' </summary>
    Private Sub Clear_All()
        GroundModul.Gindex = -1
        GroundModul.ConNow = 0
        GroundModul.ColorSets = Nothing
        GroundModul.Pages = Nothing
        GroundModul.Pages.PageWidth = 800
        GroundModul.Pages.PageHeight = 600
        GroundModul.ProjFileInfo = Nothing
        GroundModul.ProjectDirectory = ""
        ProjectSaveFile = ""

        ' The property fields go back to their defaults: the first object entry, field type "EA
        ' Feld" and data type "Dezimal". Numeric boxes are set to 0, and free-text boxes are
        ' emptied.
        ComboBox_Steuern_Objekt.SelectedIndex = 0
        ComboBox_Allgemein2_Feldtyp.Text = "EA Feld"
        ComboBox_Allgemein2_Datentyp.Text = "Dezimal"
        ' The color-set lists are emptied along with GroundModul.ColorSets above.
        ComboBox_CS_Hintergrundfarbe.Items.Clear()
        ComboBox_CS_Textfarbe.Items.Clear()

        TextBox_Page_Name.Clear()
        TextBox_BG_Picture.Clear()
        TextBox_Page_Sound.Clear()

        TextBox_Allgemein1_Gedruckt.Clear()
        TextBox_Allgemein1_NurText.Clear()
        TextBox_Allgemein1_Text.Clear()

        TextBox_Allgemein2_Komma1.Text = 0
        TextBox_Allgemein2_Komma2.Text = 0
        TextBox_Allgemein2_Obergrenze.Text = 0
        TextBox_Allgemein2_Untergrenze.Text = 0

        TextBox_SchriftColor_BGfarbe.Clear()
        TextBox_SchriftColor_Textfarbe.Clear()

        TextBox_Steuern_Visible_Var.Clear()
        TextBox_Steuern_WertBis.Text = 0
        TextBox_Steuern_WertVon.Text = 0
        TextBox_Steuern_Offset_X_Var.Clear()
        TextBox_Steuern_Offset_X.Text = 0
        TextBox_Steuern_Offset_Y_Var.Clear()
        TextBox_Steuern_Offset_Y.Text = 0

        TextBox_Steuern_AVar.Clear()
        TextBox_Steuern_EVar.Clear()

        TextBox_Sonstiges_Hilfetext.Clear()

        CheckBox_BG_Stretch.Checked = False
        CheckBox_Page_SoundLoop.Checked = False

        ' The panel is set back to its base state only after all data and fields are reset.
        Panel_Window_Grundstellung()
    End Sub


    ''' <summary>
    ''' Shows the "general" tab contents for the selected object type. Type 1 (label) gets panel 1
    ''' with the plain text box and the border checkbox. Type 2 (text field) gets panel 2, type 3
    ''' (button) gets panel 1 with the text and pushed-text boxes and the flat checkbox, type 4
    ''' (picture box) gets panel 3, and type 5 (combo box) gets none of the three.
    ''' </summary>
    Private Sub Label_Allgemein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Allgemein.Click
        '                       Vorbereitung
        If GroundModul.ConNow = 1 Then
            '                                   Label
            CheckBox_SchriftColor_Rand.Visible = True
            CheckBox_SchriftColor_Flach.Visible = False

            Label_Allgemein1_Text.Visible = True
            Label_Allgemein1_Gedruckt.Visible = False

            TextBox_Allgemein1_Text.Visible = False
            TextBox_Allgemein1_Gedruckt.Visible = False
            TextBox_Allgemein1_NurText.Visible = True

            ' The switch checkbox is hidden for labels and buttons. Types 2, 4 and 5 leave its
            ' visibility as it was.
            CheckBox_Schalter.Visible = False

            P_Obj_Allgemein2.Visible = False
            P_Obj_Allgemein3.Visible = False
            P_Obj_Allgemein1.Visible = True
        ElseIf GroundModul.ConNow = 2 Then
            '                                   EA - Feld
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            P_Obj_Allgemein1.Visible = False
            P_Obj_Allgemein3.Visible = False
            P_Obj_Allgemein2.Visible = True
        ElseIf GroundModul.ConNow = 3 Then
            '                                   Button
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = True

            Label_Allgemein1_Text.Visible = True
            Label_Allgemein1_Gedruckt.Visible = True

            TextBox_Allgemein1_Text.Visible = True
            TextBox_Allgemein1_Gedruckt.Visible = True
            TextBox_Allgemein1_NurText.Visible = False

            CheckBox_Schalter.Visible = False

            P_Obj_Allgemein2.Visible = False
            P_Obj_Allgemein3.Visible = False
            P_Obj_Allgemein1.Visible = True
        ElseIf GroundModul.ConNow = 4 Then
            '                                   Grafik
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            P_Obj_Allgemein1.Visible = False
            P_Obj_Allgemein2.Visible = False
            P_Obj_Allgemein3.Visible = True
        ElseIf GroundModul.ConNow = 5 Then
            '                                   ComboBox
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            P_Obj_Allgemein1.Visible = False
            P_Obj_Allgemein2.Visible = False
            P_Obj_Allgemein3.Visible = False
        End If

        ' This part runs for every ConNow value, including 0 at startup. It shows the position
        ' panel and hides the font, misc and control panels.
        P_Obj_Position.Visible = True
        P_Obj_Fonts.Visible = False
        P_Obj_Sonstiges.Visible = False
        P_Obj_Steuern.Visible = False

        ' The active tab's label turns Gainsboro and the other three turn Silver, which marks the
        ' general tab as selected.
        Label_Allgemein.BackColor = Color.Gainsboro
        Label_SchriftColor.BackColor = Color.Silver
        Label_Steuern.BackColor = Color.Silver
        Label_Sonstiges.BackColor = Color.Silver
    End Sub
End Class
