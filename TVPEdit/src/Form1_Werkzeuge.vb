' Keeps the form's design surface in step with its property panels and toolbar. Each TextChanged,
' CheckedChanged or SelectedIndexChanged handler copies one edited value into the currently
' selected control. That control is found through Gindex, its slot in the parallel Top* control
' arrays and Ext* record arrays, and through ConNow, its kind (1 label, 2 EA field, 3 button, 4
' picture box). Handlers return at once when Gindex is -1, and most write only while Panel_Window
' is visible. The Add toolbar buttons set SelectedDrawType, which CreateDrawType reads to build a
' control of that kind in the next free slot, place it on Panel_Window and replay the creating
' mouse event through the control's own handlers.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Vom Form-Designer generierter Code "

#End Region


    
    ''' <summary>
    ''' Stores the raw text as the Y offset variable of the selected control, and ConNow picks which
    ''' Ext* array receives it. For example, ConNow = 2 and Gindex = 4 put the text in
    ''' ExtTextEA(4).Offset_Y_Var. Any ConNow outside 1 to 4 matches no branch, so the text is
    ''' dropped.
    ''' </summary>
    Private Sub TextBox_Steuern_Offset_Y_Var_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_Y_Var.TextChanged
        ' Gindex of -1 means no control is selected, so there is no array slot to write to.
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            ' Edits made while Panel_Window is hidden are not copied into the record.
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Offset_Y_Var = TextBox_Steuern_Offset_Y_Var.Text
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Offset_Y_Var = TextBox_Steuern_Offset_Y_Var.Text
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Offset_Y_Var = TextBox_Steuern_Offset_Y_Var.Text
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Offset_Y_Var = TextBox_Steuern_Offset_Y_Var.Text
        End If
    End Sub

    Private Sub TextBox_Steuern_Offset_Y_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_Y.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Converts the entered text with CInt and stores it as the selected control's Y offset. For
    ''' example, "25" with ConNow = 3 sets ExtButton(Gindex).Offset_Y to 25. An empty or non-numeric
    ''' entry, which occurs while the box is being cleared, makes CInt raise an exception.
    ''' </summary>
    Private Sub TextBox_Steuern_Offset_Y_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_Y.TextChanged
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Offset_Y = CInt(TextBox_Steuern_Offset_Y.Text)
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Offset_Y = CInt(TextBox_Steuern_Offset_Y.Text)
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Offset_Y = CInt(TextBox_Steuern_Offset_Y.Text)
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Offset_Y = CInt(TextBox_Steuern_Offset_Y.Text)
        End If
    End Sub

    Private Sub ComboBox_Steuern_Objekt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Steuern_Objekt.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Stores the dropdown's SelectedIndex as the control's Visible mode byte, so the order of the
    ''' dropdown entries defines the stored codes: the first entry saves 0. CType to Byte accepts 0
    ''' to 255, and a SelectedIndex of -1, reported when the selection is cleared, raises an
    ''' OverflowException.
    ''' </summary>
    Private Sub ComboBox_Steuern_Objekt_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Steuern_Objekt.SelectedIndexChanged
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Visible = CType(ComboBox_Steuern_Objekt.SelectedIndex, Byte)
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Visible = CType(ComboBox_Steuern_Objekt.SelectedIndex, Byte)
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Visible = CType(ComboBox_Steuern_Objekt.SelectedIndex, Byte)
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Visible = CType(ComboBox_Steuern_Objekt.SelectedIndex, Byte)
        End If
    End Sub

    Private Sub TextBox_Steuern_Visible_Var_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Visible_Var.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Copies the visibility variable text unchanged into Visible_Var of the selected control; an
    ''' empty box stores an empty string.
    ''' </summary>
    Private Sub TextBox_Steuern_Visible_Var_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Visible_Var.TextChanged
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Visible_Var = TextBox_Steuern_Visible_Var.Text
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Visible_Var = TextBox_Steuern_Visible_Var.Text
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Visible_Var = TextBox_Steuern_Visible_Var.Text
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Visible_Var = TextBox_Steuern_Visible_Var.Text
        End If
    End Sub

    Private Sub TextBox_Steuern_WertVon_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_WertVon.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Sets Visible_From from the WertVon box, parsed with CInt. The WertBis handler below fills
    ''' Visible_To the same way, and neither handler compares the two values.
    ''' </summary>
    Private Sub TextBox_Steuern_WertVon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_WertVon.TextChanged
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Visible_From = CInt(TextBox_Steuern_WertVon.Text)
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Visible_From = CInt(TextBox_Steuern_WertVon.Text)
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Visible_From = CInt(TextBox_Steuern_WertVon.Text)
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Visible_From = CInt(TextBox_Steuern_WertVon.Text)
        End If
    End Sub

    Private Sub TextBox_Steuern_WertBis_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_WertBis.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    Private Sub TextBox_Steuern_WertBis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_WertBis.TextChanged
        If Gindex = -1 Then Return
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then ExtLabel(Gindex).Visible_To = CInt(TextBox_Steuern_WertBis.Text)
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then ExtTextEA(Gindex).Visible_To = CInt(TextBox_Steuern_WertBis.Text)
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then ExtButton(Gindex).Visible_To = CInt(TextBox_Steuern_WertBis.Text)
        ElseIf ConNow = 4 Then
            If Panel_Window.Visible = True Then ExtPictureBox(Gindex).Visible_To = CInt(TextBox_Steuern_WertBis.Text)
        End If

    End Sub
    
    ''' <summary>
    ''' Only picture boxes take a colour here. The dialog opens on the control's current BackColor.
    ''' On OK the chosen colour goes to both the design-surface control and this label, which acts
    ''' as a swatch; on Cancel neither changes.
    ''' </summary>
    Private Sub Label_Object_PickColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Object_PickColor.Click
        If Gindex = -1 Then Return
        If ConNow = 4 Then ' PictureBox
            ColorDialog1.Color = TopPictureBox(Gindex).BackColor
            If ColorDialog1.ShowDialog() = _
                Windows.Forms.DialogResult.OK Then
                TopPictureBox(Gindex).BackColor = ColorDialog1.Color
                Label_Object_PickColor.BackColor = ColorDialog1.Color
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the named image on the selected picture box and records the file name. The path is a
    ''' plain string join of ProjectDirectory, SubDirectory.Graphics and the typed name, so any
    ''' separators must already be part of those pieces.
    ''' </summary>
    Private Sub TextBox_Object_Picture_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Object_Picture.TextChanged
        If Gindex = -1 Then Return
        If ConNow = 4 Then
            If System.IO.File.Exists(ProjectDirectory & SubDirectory.Graphics & TextBox_Object_Picture.Text) Then
                TopPictureBox(Gindex).BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & TextBox_Object_Picture.Text, 0, 0)
            Else
                ' A name without a matching file clears the shown image. For example, while
                ' "logo.png" is typed letter by letter, "l", "lo" and so on find no file and leave
                ' the box empty until the full name matches.
                TopPictureBox(Gindex).BackgroundImage = Nothing
            End If

            ' The name is stored even when no file was found, so the record keeps what was typed
            ' rather than what could be loaded.
            ExtPictureBox(Gindex).BackgroundImage = TextBox_Object_Picture.Text
        End If
    End Sub

    ''' <summary>
    ''' Switches the selected picture box between stretching its background image over the whole
    ''' control and drawing it at natural size from the top left. The second test is the exact
    ''' complement of the first, so one branch runs on every change.
    ''' </summary>
    Private Sub CheckBox_Object_Stretch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Object_Stretch.CheckedChanged
        If Gindex = -1 Then Return
        If ConNow = 4 Then
            If CheckBox_Object_Stretch.Checked Then
                TopPictureBox(Gindex).BackgroundImageLayout = ImageLayout.Stretch
            ElseIf CheckBox_Object_Stretch.Checked = False Then
                TopPictureBox(Gindex).BackgroundImageLayout = ImageLayout.None
            End If
        End If
    End Sub

    Private Sub TextBox_Allgemein1_NurText_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_NurText.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Only labels take this text. It goes straight onto TopLabel(Gindex).Text, and nothing is
    ''' written to ExtLabel here.
    ''' </summary>
    Private Sub TextBox_Allgemein1_NurText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_NurText.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 1 Then
            TopLabel(Gindex).Text = TextBox_Allgemein1_NurText.Text
        End If
    End Sub

    ''' <summary>
    ''' Gives the selected label a single-line border when checked and removes it when cleared; the
    ''' two separate tests together cover both states.
    ''' </summary>
    Private Sub CheckBox_SchriftColor_Rand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SchriftColor_Rand.CheckedChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 1 Then 'Label
            If CheckBox_SchriftColor_Rand.Checked = True Then
                TopLabel(Gindex).BorderStyle = BorderStyle.FixedSingle
            End If
            If CheckBox_SchriftColor_Rand.Checked = False Then
                TopLabel(Gindex).BorderStyle = BorderStyle.None
            End If
        End If
    End Sub

    Private Sub TextBox_Allgemein2_Untergrenze_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Untergrenze.GotFocus
        MCP = False
    End Sub

    ''' <summary>
    ''' Reads the lower limit of an EA field with CLng, so values beyond the Integer range fit. As
    ''' with the other numeric boxes, an empty or non-numeric entry raises an exception.
    ''' </summary>
    Private Sub TextBox_Allgemein2_Untergrenze_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Untergrenze.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).LowerLimit = CLng(TextBox_Allgemein2_Untergrenze.Text)
        End If
    End Sub

    Private Sub TextBox_Allgemein2_Obergrenze_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Obergrenze.GotFocus
        MCP = False
    End Sub

    ''' <summary>
    ''' The upper limit follows the same rules as the lower one, and nothing here checks that it is
    ''' not below the lower limit.
    ''' </summary>
    Private Sub TextBox_Allgemein2_Obergrenze_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Obergrenze.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).UpperLimit = CLng(TextBox_Allgemein2_Obergrenze.Text)
        End If
    End Sub

    Private Sub ComboBox_Allgemein2_Feldtyp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Allgemein2_Feldtyp.GotFocus
        MCP = False
    End Sub

    ''' <summary>
    ''' Stores the field type as the combo's displayed text rather than its index, so the saved
    ''' value matches the entry wording, such as the "EA Feld" default set in CreateDrawType.
    ''' TextChanged also fires when an item is picked from the list.
    ''' </summary>
    Private Sub ComboBox_Allgemein2_Feldtyp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Allgemein2_Feldtyp.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).FieldTyp = ComboBox_Allgemein2_Feldtyp.Text
        End If
    End Sub

    Private Sub ComboBox_Allgemein2_Datentyp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Allgemein2_Datentyp.GotFocus
        MCP = False
    End Sub

    ''' <summary>
    ''' Like the field type, the data type is kept as text; new EA fields default to "Dezimal".
    ''' </summary>
    Private Sub ComboBox_Allgemein2_Datentyp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Allgemein2_Datentyp.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).DataTyp = ComboBox_Allgemein2_Datentyp.Text
        End If
    End Sub
    
    Private Sub TextBox_Steuern_EVar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_EVar.GotFocus
        MCP = False
    End Sub

    ''' <summary>
    ''' Input_Var and Output_Var below are stored only for EA fields (ConNow = 2). With any other
    ''' kind selected, the text stays only in the box.
    ''' </summary>
    Private Sub TextBox_Steuern_EVar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_EVar.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).Input_Var = TextBox_Steuern_EVar.Text
        End If
    End Sub

    Private Sub TextBox_Steuern_AVar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_AVar.GotFocus
        MCP = False
    End Sub

    Private Sub TextBox_Steuern_AVar_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_AVar.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 2 Then
            ExtTextEA(Gindex).Output_Var = TextBox_Steuern_AVar.Text
        End If
    End Sub

    Private Sub TextBox_Allgemein1_Text_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_Text.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    ''' <summary>
    ''' Button captions go straight onto TopButton(Gindex).Text. The pushed caption handled below is
    ''' kept separately in ExtButton as PushedText.
    ''' </summary>
    Private Sub TextBox_Allgemein1_Text_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_Text.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 3 Then
            TopButton(Gindex).Text = TextBox_Allgemein1_Text.Text
        End If
    End Sub

    ''' <summary>
    ''' Switches the selected button to FlatStyle.Flat when checked and back to FlatStyle.Standard
    ''' when cleared.
    ''' </summary>
    Private Sub CheckBox_SchriftColor_Flach_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_SchriftColor_Flach.CheckedChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 3 Then 'Button
            If CheckBox_SchriftColor_Flach.Checked = True Then
                TopButton(Gindex).FlatStyle = FlatStyle.Flat
            End If
            If CheckBox_SchriftColor_Flach.Checked = False Then
                TopButton(Gindex).FlatStyle = FlatStyle.Standard
            End If
        End If
    End Sub

    Private Sub TextBox_Allgemein1_Gedruckt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_Gedruckt.GotFocus
        MCP = False ' Flag gegen mehrfache Textchanged-Durchgänge
    End Sub

    Private Sub TextBox_Allgemein1_Gedruckt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein1_Gedruckt.TextChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 3 Then
            ExtButton(Gindex).PushedText = TextBox_Allgemein1_Gedruckt.Text
        End If
    End Sub

    ''' <summary>
    ''' Stores the checkbox state as the selected button's Switch flag.
    ''' </summary>
    Private Sub CheckBox_Schalter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_Schalter.CheckedChanged
        If Gindex = -1 Then Return
        If Panel_Window.Visible = True And ConNow = 3 Then
            ExtButton(Gindex).Switch = CheckBox_Schalter.Checked
        End If
    End Sub

    ''' <summary>
    ''' Builds a new control of the kind held in SelectedDrawType at the mouse position in e. Each
    ''' case follows the same order: take the next free slot from NextFreeIndex and create the
    ''' control there, then mark its Ext record Used with an empty ControlCommandos list. Next it
    ''' attaches the kind's mouse handlers, parents the control and sets starting properties. Last,
    ''' it replays e through the new control's MouseDown and MouseUp handlers. Value 6 and any
    ''' unlisted value, including 0, create nothing.
    ''' </summary>
    Private Sub CreateDrawType(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Index As Integer ' für die Labels,Textfelder....
        Select Case SelectedDrawType
            Case Is = 1 'Textfeld
                ' The returned Index addresses both TopLabel and ExtLabel, so the two arrays must
                ' be in step and at least Index + 1 long.
                Index = NextFreeIndex(TopLabel, 0)
                TopLabel(Index) = New Label
                ExtLabel(Index).Used = True
                ' A fresh ArrayList replaces any command list left in this slot, so the new
                ' control starts with no commands.
                ExtLabel(Index).ControlCommandos = New ArrayList
                AddHandler TopLabel(Index).MouseDown, AddressOf TopLabel_MouseDown
                AddHandler TopLabel(Index).MouseMove, AddressOf TopLabel_MouseMove
                AddHandler TopLabel(Index).MouseUp, AddressOf TopLabel_MouseUp
                Me.Controls.Add(TopLabel(Index))
                ' A control has only one parent, so adding it to Panel_Window.Controls moves it
                ' off the form's own collection. It ends up on Panel_Window, and Left and Top
                ' below are taken as panel coordinates.
                Panel_Window.Controls.AddRange(New Control() {TopLabel(Index)})
                With TopLabel(Index)
                    .Left = e.X
                    .Top = e.Y
                    ' Width and height start at 0, so the new control has no visible area until it
                    ' is given a size.
                    .Height = 0
                    .Width = 0
                    .Text = "Textfeld"
                    .AllowDrop = True
                    ' Tag holds the slot number, so code receiving the control as sender can
                    ' recover its Top* and Ext* entries.
                    .Tag = Index
                    .BringToFront()
                End With
                ' Visible mode 0 is the starting value, the same code the first entry of
                ' ComboBox_Steuern_Objekt stores.
                ExtLabel(Index).Visible = 0
                ' The tooltip names the kind and the slot; for example, slot 3 shows "Textfeld_3".
                ToolTip1.SetToolTip(TopLabel(Index), "Textfeld_" & Index)
                ResizerToFront()
                ' The creating click is passed through the new label's MouseDown and then MouseUp
                ' handlers, in that order, with the same event arguments.
                TopLabel_MouseDown(TopLabel(Index), e)
                TopLabel_MouseUp(TopLabel(Index), e)

            Case Is = 2 ' EA Feld
                ' EA fields are TextBoxes made multiline, read-only and out of the tab order, so
                ' on the design surface they can be placed and sized but not typed into.
                Index = NextFreeIndex(TopTextEA, 0)
                TopTextEA(Index) = New TextBox

                ExtTextEA(Index).Used = True
                ExtTextEA(Index).ControlCommandos = New ArrayList
                AddHandler TopTextEA(Index).MouseDown, AddressOf TopTextEA_MouseDown
                AddHandler TopTextEA(Index).MouseMove, AddressOf TopTextEA_MouseMove
                AddHandler TopTextEA(Index).MouseUp, AddressOf TopTextEA_MouseUp
                Me.Controls.Add(TopTextEA(Index))
                Panel_Window.Controls.AddRange(New Control() {TopTextEA(Index)})
                With TopTextEA(Index)
                    .Multiline = True
                    .Left = e.X
                    .Top = e.Y
                    .Height = 0
                    .Width = 0
                    .Text = ""
                    .AllowDrop = True
                    .TabStop = False
                    .ReadOnly = True
                    .BackColor = Color.White
                    .Tag = Index
                    .BringToFront()
                End With
                ExtTextEA(Index).Visible = 0
                ' New EA fields get text defaults that match entries of the Feldtyp and Datentyp
                ' combos, which store their values as text.
                ExtTextEA(Index).FieldTyp = "EA Feld"
                ExtTextEA(Index).DataTyp = "Dezimal"
                ToolTip1.SetToolTip(TopTextEA(Index), "EA-Feld_" & Index)
                ResizerToFront()
                TopTextEA_MouseDown(TopTextEA(Index), e)
                TopTextEA_MouseUp(TopTextEA(Index), e)

            Case Is = 3  ' Button
                Index = NextFreeIndex(TopButton, 0)
                TopButton(Index) = New Button
                ExtButton(Index).Used = True
                ExtButton(Index).ControlCommandos = New ArrayList
                AddHandler TopButton(Index).MouseDown, AddressOf TopButton_MouseDown
                AddHandler TopButton(Index).MouseMove, AddressOf TopButton_MouseMove
                AddHandler TopButton(Index).MouseUp, AddressOf TopButton_MouseUp
                Me.Controls.Add(TopButton(Index))
                Panel_Window.Controls.AddRange(New Control() {TopButton(Index)})
                With TopButton(Index)
                    .Left = e.X
                    .Top = e.Y
                    .Height = 0
                    .Width = 0
                    .Text = "Button"
                    .AllowDrop = True
                    .TabStop = False
                    .BackColor = Color.Silver
                    .Tag = Index
                    .BringToFront()
                End With
                ExtButton(Index).Visible = 0
                ToolTip1.SetToolTip(TopButton(Index), "Button_" & Index)
                ResizerToFront()
                TopButton_MouseDown(TopButton(Index), e)
                TopButton_MouseUp(TopButton(Index), e)

            Case Is = 4 ' PictureBox
                Index = NextFreeIndex(TopPictureBox, 0)
                TopPictureBox(Index) = New PictureBox

                ExtPictureBox(Index).Used = True
                ExtPictureBox(Index).ControlCommandos = New ArrayList
                AddHandler TopPictureBox(Index).MouseDown, AddressOf TopPictureBox_MouseDown
                AddHandler TopPictureBox(Index).MouseMove, AddressOf TopPictureBox_MouseMove
                AddHandler TopPictureBox(Index).MouseUp, AddressOf TopPictureBox_MouseUp
                Me.Controls.Add(TopPictureBox(Index))
                Panel_Window.Controls.AddRange(New Control() {TopPictureBox(Index)})
                With TopPictureBox(Index)
                    .Left = e.X
                    .Top = e.Y
                    .Height = 0
                    .Width = 0
                    .AllowDrop = True
                    .TabStop = False
                    .BackColor = Color.Silver
                    .Tag = Index
                    .BringToFront()
                End With
                ExtPictureBox(Index).Visible = 0
                ToolTip1.SetToolTip(TopPictureBox(Index), "PictureBox_" & Index)
                ResizerToFront()
                TopPictureBox_MouseDown(TopPictureBox(Index), e)
                TopPictureBox_MouseUp(TopPictureBox(Index), e)

            Case Is = 5 ' ComboBox
                Index = NextFreeIndex(TopComboBox, 0)
                TopComboBox(Index) = New ComboBox

                ExtComboBox(Index).Used = True
                ExtComboBox(Index).ControlCommandos = New ArrayList
                AddHandler TopComboBox(Index).MouseDown, AddressOf TopComboBox_MouseDown
                AddHandler TopComboBox(Index).MouseMove, AddressOf TopComboBox_MouseMove
                AddHandler TopComboBox(Index).MouseUp, AddressOf TopComboBox_MouseUp
                Me.Controls.Add(TopComboBox(Index))
                Panel_Window.Controls.AddRange(New Control() {TopComboBox(Index)})
                With TopComboBox(Index)
                    .Left = e.X
                    .Top = e.Y
                    .Height = 0
                    .Width = 0
                    ' DropDownList style means the combo's text cannot be typed into directly.
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .AllowDrop = True
                    .TabStop = False
                    .BackColor = Color.Silver
                    .Tag = Index
                    .BringToFront()
                End With
                ExtComboBox(Index).Visible = 0
                ToolTip1.SetToolTip(TopComboBox(Index), "ComboBox_" & Index)
                ResizerToFront()
                TopComboBox_MouseDown(TopComboBox(Index), e)
                TopComboBox_MouseUp(TopComboBox(Index), e)

            ' No control is built for this value.
            Case Is = 6 ' Zeichenoperation

        End Select
    End Sub

    ''' <summary>
    ''' Clears the active draw type to 0 and turns all six add buttons silver. A tool handler below
    ''' then highlights only its own button, so at most one button is lime at a time.
    ''' </summary>
    Private Sub Reset_SelectedDrawType()
        SelectedDrawType = 0
        ToolStripButton_AddLabel.BackColor = Color.Silver
        ToolStripButton_AddButton.BackColor = Color.Silver
        ToolStripButton_AddComboBox.BackColor = Color.Silver
        ToolStripButton_AddEA.BackColor = Color.Silver
        ToolStripButton_AddGrafik.BackColor = Color.Silver
        ToolStripButton_AddLine.BackColor = Color.Silver
    End Sub

    ''' <summary>
    ''' Toggles the label tool. From any other state it resets the rest, selects 1 and highlights
    ''' this button in lime; clicked again while 1 is active, it only resets, leaving no tool
    ''' selected. For example, AddLabel then AddEA moves SelectedDrawType from 1 to 2 and moves the
    ''' highlight with it.
    ''' </summary>
    Private Sub ToolStripButton_AddLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddLabel.Click
        If SelectedDrawType <> 1 Then
            Reset_SelectedDrawType()
            SelectedDrawType = 1
            ToolStripButton_AddLabel.BackColor = Color.Lime
            Exit Sub
        End If
        Reset_SelectedDrawType()
    End Sub

    ''' <summary>
    ''' The same toggle for the EA field tool, value 2.
    ''' </summary>
    Private Sub ToolStripButton_AddEA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddEA.Click
        If SelectedDrawType <> 2 Then
            Reset_SelectedDrawType()
            SelectedDrawType = 2
            ToolStripButton_AddEA.BackColor = Color.Lime
            Exit Sub
        End If
        Reset_SelectedDrawType()
    End Sub

    ''' <summary>
    ''' The same toggle for the button tool, value 3.
    ''' </summary>
    Private Sub ToolStripButton_AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddButton.Click
        If SelectedDrawType <> 3 Then
            Reset_SelectedDrawType()
            SelectedDrawType = 3
            ToolStripButton_AddButton.BackColor = Color.Lime
            Exit Sub
        End If
        Reset_SelectedDrawType()
    End Sub

    ''' <summary>
    ''' The same toggle for the picture box tool, value 4.
    ''' </summary>
    Private Sub ToolStripButton_AddGrafik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddGrafik.Click
        If SelectedDrawType <> 4 Then
            Reset_SelectedDrawType()
            SelectedDrawType = 4
            ToolStripButton_AddGrafik.BackColor = Color.Lime
            Exit Sub
        End If
        Reset_SelectedDrawType()
    End Sub

    ''' <summary>
    ''' The same toggle for the combo box tool, value 5.
    ''' </summary>
    Private Sub ToolStripButton_AddComboBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddComboBox.Click
        If SelectedDrawType <> 5 Then
            Reset_SelectedDrawType()
            SelectedDrawType = 5
            ToolStripButton_AddComboBox.BackColor = Color.Lime
            Exit Sub
        End If
        Reset_SelectedDrawType()
    End Sub

End Class
