Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Zeichnen und Auswahl"

    ''' <summary>
    ''' Mit gewähltem Werkzeug wird das Element am Mauspunkt erzeugt und über den SO-Anfasser
    ''' aufgezogen; ohne Werkzeug ist der Punkt der Anker des Auswahlrahmens.
    ''' </summary>
    Private Sub Panel_Window_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Window.MouseDown
        ' Only a left press starts an element or a selection frame; presses with the right or
        ' middle button end here.
        If e.Button <> MouseButtons.Left Then Exit Sub
        If SelectedDrawType = 0 Then
            aPos = e.Location
        Else
            ' The same panel event arguments go on to the SO handle's handler, so its press point
            ' is e.Location in panel coordinates, not a point inside the handle.
            CreateDrawType(e)
            Call Shape_SO_MouseDown(Shape_SO, e)
        End If
    End Sub

    Private Sub TopLabel_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' ConNow picks the branch in ObjektWahl: 1 label, 2 TextEA, 3 button, 4 picture box, 5
        ' combo box. It must be set before the call.
        ConNow = 1
        ObjektWahl(Sender, e)
    End Sub

    Private Sub TopTextEA_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ConNow = 2
        ObjektWahl(Sender, e)
    End Sub

    Private Sub TopButton_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' ObjektWahl runs before the text swap because it sets GCIndex and Gindex, which the next
        ' lines use. An empty PushedText leaves the shown text as it is.
        ConNow = 3
        ObjektWahl(Sender, e)
        'Gedrückt-Text zeigen, MouseUp setzt den Text wieder ein
        ButtonTextTemp = GCIndex.Text
        If ExtButton(Gindex).PushedText <> "" Then GCIndex.Text = ExtButton(Gindex).PushedText
    End Sub

    Private Sub TopPictureBox_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ConNow = 4
        ObjektWahl(Sender, e)
    End Sub

    Private Sub TopComboBox_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ConNow = 5
        ObjektWahl(Sender, e)
    End Sub

    ''' <summary>
    ''' Wählt das Element: Zeiger, Index, Zugpunkt, Anfasser und Register. Die Felder werden mit
    ''' Gindex -1 gefüllt, damit ihre Änderungs-Handler nichts zurückschreiben.
    ''' </summary>
    Private Sub ObjektWahl(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Tag holds the index shared by the Top and Ext arrays. CInt throws if Tag is empty or not
        ' numeric.
        Dim Index As Integer = CInt(Sender.Tag)
        Dim Ext As Object = Nothing
        Gindex = -1
        GCIndex = Sender
        CurrentControl = Sender
        mPos = e.Location
        ' The cursor is saved before the next line may replace it.
        mOldCursor = GCIndex.Cursor
        ' ModifierKeys must equal Control exactly, so Ctrl+Shift does not count. Scroll Lock
        ' switched on gives the move cursor with no key held.
        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then GCIndex.Cursor = Cursors.SizeAll

        ' ShowResizer takes Top, Left, Height, Width in that order, not Left before Top.
        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        Select Case ConNow
            Case 1
                Ext = ExtLabel(Index)
                TextBox_Allgemein1_NurText.Text = TopLabel(Index).Text
                CheckBox_SchriftColor_Rand.Checked = (TopLabel(Index).BorderStyle = BorderStyle.FixedSingle)
            Case 2
                Ext = ExtTextEA(Index)
                TextBox_Allgemein2_Untergrenze.Text = ExtTextEA(Index).LowerLimit
                TextBox_Allgemein2_Obergrenze.Text = ExtTextEA(Index).UpperLimit
                ComboBox_Allgemein2_Feldtyp.Text = ExtTextEA(Index).FieldTyp
                ComboBox_Allgemein2_Datentyp.Text = ExtTextEA(Index).DataTyp
                TextBox_Steuern_EVar.Text = ExtTextEA(Index).Input_Var
                TextBox_Steuern_AVar.Text = ExtTextEA(Index).Output_Var
            Case 3
                Ext = ExtButton(Index)
                TextBox_Allgemein1_Text.Text = TopButton(Index).Text
                TextBox_Allgemein1_Gedruckt.Text = ExtButton(Index).PushedText
                CheckBox_Schalter.Checked = ExtButton(Index).Switch
                CheckBox_SchriftColor_Flach.Checked = (TopButton(Index).FlatStyle = FlatStyle.Flat)
            Case 4
                Ext = ExtPictureBox(Index)
                Label_Object_PickColor.BackColor = TopPictureBox(Index).BackColor
                TextBox_Object_Picture.Text = ExtPictureBox(Index).BackgroundImage
                CheckBox_Object_Stretch.Checked = (TopPictureBox(Index).BackgroundImageLayout = ImageLayout.Stretch)
            Case 5
                Ext = ExtComboBox(Index)
        End Select

        ' Only label, TextEA and button (1 to 3) fill the colour fields. Picture boxes and combo
        ' boxes skip them.
        If ConNow <= 3 Then
            Label_SchriftColor_Choose_TC.BackColor = CurrentControl.ForeColor
            Label_SchriftColor_Choose_BGC.BackColor = CurrentControl.BackColor
            TextBox_SchriftColor_Textfarbe.Text = Ext.Forecolor_Var
            TextBox_SchriftColor_BGfarbe.Text = Ext.Backcolor_Var
            ComboBox_CS_Textfarbe.Text = Ext.Forecolor_CS
            ComboBox_CS_Hintergrundfarbe.Text = Ext.Backcolor_CS
        End If
        ' These members are read late-bound from Ext for all five types, so every Ext type must
        ' provide them under these names.
        TextBox_Steuern_Offset_X_Var.Text = Ext.Offset_X_Var
        TextBox_Steuern_Offset_X.Text = Ext.Offset_X
        TextBox_Steuern_Offset_Y_Var.Text = Ext.Offset_Y_Var
        TextBox_Steuern_Offset_Y.Text = Ext.Offset_Y
        ' Visible is used as a list position, so it must be a valid index into
        ' ComboBox_Steuern_Objekt's items.
        ComboBox_Steuern_Objekt.SelectedIndex = Ext.Visible
        TextBox_Steuern_Visible_Var.Text = Ext.Visible_Var
        TextBox_Steuern_WertVon.Text = Ext.Visible_From
        TextBox_Steuern_WertBis.Text = Ext.Visible_To
        TextBox_Sonstiges_Hilfetext.Text = Ext.ToolTipText
        ListBox_Steuern.Items.Clear()
        ' Without commands the list is only cleared, so the previous element's entries do not
        ' remain.
        If Ext.ControlCommandos IsNot Nothing Then ListBox_Steuern.Items.AddRange(Ext.ControlCommandos.ToArray())

        ' Gindex gets its real value only after every field is filled. From here on, edits in the
        ' fields are written back to this element.
        Gindex = Index
        MCP = True
        'Fokus von den Eingabefeldern nehmen, die Pfeiltasten gehen dann an das Formular
        ActiveControl = Nothing
        ' GlobalObjectSettings runs last, after Gindex and GCIndex point at the new selection.
        GlobalObjectSettings()
    End Sub

#End Region

#Region "Anfasser"

    ''' <summary>
    ''' North and south handles store the vertical press point rPos_v; west and east handles store
    ''' rPos_h.
    ''' </summary>
    Private Sub Shape_N_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        rPos_v = e.Location
    End Sub

    Private Sub Shape_S_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        rPos_v = e.Location
    End Sub

    Private Sub Shape_W_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        rPos_h = e.Location
    End Sub

    Private Sub Shape_O_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        rPos_h = e.Location
    End Sub

#End Region

#Region "Tastatur"

    ''' <summary>
    ''' Ohne Windows-Hook: das Formular sieht die Tasten vor den Steuerelementen und meldet die
    ''' Pfeiltasten in KeyCheck, Timer_GlobalKey führt sie aus.
    ''' </summary>
    Private Sub HookKeyboard()
        ' With KeyPreview the form's KeyDown fires before the focused control's own key handling.
        Me.KeyPreview = True
        AddHandler Me.KeyDown, AddressOf HookKeyboard_KeyDown
    End Sub

    Private Sub HookKeyboard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Only the four arrow keys set a flag, and this handler never clears one. Any other key is
        ' ignored.
        Select Case e.KeyCode
            Case Keys.Up
                KeyCheck.Up = True
            Case Keys.Down
                KeyCheck.Down = True
            Case Keys.Left
                KeyCheck.Left = True
            Case Keys.Right
                KeyCheck.Right = True
        End Select
    End Sub

#End Region

#Region "Einfügen"

    ''' <summary>
    ''' Erzeugt für Einfügen ein Element des Typs neben dem gewählten Element.
    ''' </summary>
    Private Sub PasteDrawType(ByVal DrawType As Integer)
        ' SelectedDrawType is set before CreateDrawType, as in the panel's MouseDown, and reset
        ' right after it.
        SelectedDrawType = DrawType
        ' The offset comes from the selected control. For example, Left 100 and Top 50 give a
        ' synthetic left single click at (110, 60) with wheel delta 0.
        CreateDrawType(New MouseEventArgs(MouseButtons.Left, 1, CurrentControl.Left + 10, CurrentControl.Top + 10, 0))
        Reset_SelectedDrawType()
    End Sub

#End Region

End Class
