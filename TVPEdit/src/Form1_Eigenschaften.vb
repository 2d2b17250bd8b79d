' Event handlers of the editor's main form for the property side panel, the menu, the page
' settings and the design surface Panel_Window. They share one selection state. ConNow holds the
' kind of the selected object: 1 to 5 per the case comments, and 0 after a click on the empty
' page. Gindex indexes the per-kind arrays such as TopLabel or ExtButton, and CurrentControl is
' the selected control itself. Tab labels switch the property panels, menu items forward to the
' toolbar handlers, and mouse events on the page either draw a selection rectangle or go to
' Shape_SO. Property edits exit early when Gindex is -1 and write straight into the selected
' control, its Ext entry or Pages.
Imports AxSHOCKWAVEFLASHLib
Imports Microsoft.Win32
Imports libnodave.net

Partial Public Class Form1
   Inherits System.Windows.Forms.Form


   ''' <summary>
   ''' Opens the font and colour tab and adapts it to the selected kind. The border checkbox shows
   ''' only for labels (1) and the flat checkbox only for buttons (3). The six top-row and
   ''' bottom-row alignment buttons are enabled only for those two kinds. With ConNow 0 no case
   ''' matches, so these controls and P_Obj_Fonts keep whatever state they already had.
   ''' </summary>
   Private Sub Label_SchriftColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_SchriftColor.Click

      Select Case ConNow
         Case 1 'Label
            CheckBox_SchriftColor_Rand.Visible = True
            CheckBox_SchriftColor_Flach.Visible = False

            Button_SchriftColor_Text_NW.Enabled = True
            Button_SchriftColor_Text_N.Enabled = True
            Button_SchriftColor_Text_NO.Enabled = True
            Button_SchriftColor_Text_SW.Enabled = True
            Button_SchriftColor_Text_S.Enabled = True
            Button_SchriftColor_Text_SO.Enabled = True

            P_Obj_Fonts.Visible = True

         ' Text boxes get neither checkbox and none of the top-row or bottom-row alignment
         ' buttons. The W, C and O buttons are never disabled here, and they are the only ones
         ' their alignment handlers support.
         Case 2 'TextEA

            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            Button_SchriftColor_Text_NW.Enabled = False
            Button_SchriftColor_Text_N.Enabled = False
            Button_SchriftColor_Text_NO.Enabled = False
            Button_SchriftColor_Text_SW.Enabled = False
            Button_SchriftColor_Text_S.Enabled = False
            Button_SchriftColor_Text_SO.Enabled = False

            P_Obj_Fonts.Visible = True

         Case 3 'Button
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = True

            Button_SchriftColor_Text_NW.Enabled = True
            Button_SchriftColor_Text_N.Enabled = True
            Button_SchriftColor_Text_NO.Enabled = True
            Button_SchriftColor_Text_SW.Enabled = True
            Button_SchriftColor_Text_S.Enabled = True
            Button_SchriftColor_Text_SO.Enabled = True

            P_Obj_Fonts.Visible = True

         ' A picture box is the only kind for which the whole font panel is hidden.
         Case 4 'PictureBox
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            Button_SchriftColor_Text_NW.Enabled = False
            Button_SchriftColor_Text_N.Enabled = False
            Button_SchriftColor_Text_NO.Enabled = False
            Button_SchriftColor_Text_SW.Enabled = False
            Button_SchriftColor_Text_S.Enabled = False
            Button_SchriftColor_Text_SO.Enabled = False

            P_Obj_Fonts.Visible = False

         Case 5 'VideoWindow
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            Button_SchriftColor_Text_NW.Enabled = False
            Button_SchriftColor_Text_N.Enabled = False
            Button_SchriftColor_Text_NO.Enabled = False
            Button_SchriftColor_Text_SW.Enabled = False
            Button_SchriftColor_Text_S.Enabled = False
            Button_SchriftColor_Text_SO.Enabled = False

            P_Obj_Fonts.Visible = True

      End Select

      ' The position panel stays visible with this tab. All other property panels are hidden, so
      ' only this tab's panel remains next to it.
      P_Obj_Position.Visible = True

      P_Obj_Allgemein1.Visible = False
      P_Obj_Allgemein2.Visible = False
      P_Obj_Allgemein3.Visible = False
      P_Obj_Sonstiges.Visible = False
      P_Obj_Steuern.Visible = False

      ' The active tab label is drawn Gainsboro and the other three Silver. Each tab handler
      ' repeats this block with its own label highlighted.
      Label_Allgemein.BackColor = Color.Silver
      Label_SchriftColor.BackColor = Color.Gainsboro
      Label_Steuern.BackColor = Color.Silver
      Label_Sonstiges.BackColor = Color.Silver
   End Sub

   ''' <summary>
   ''' Opens the control tab. The border and flat checkboxes follow the same per-kind rule as in the
   ''' font tab. P_Obj_Steuern opens for all five kinds.
   ''' </summary>
   Private Sub Label_Steuern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Steuern.Click

      Select Case ConNow
         Case 1 'Label
            CheckBox_SchriftColor_Rand.Visible = True
            CheckBox_SchriftColor_Flach.Visible = False

            Label_Steuern_EVar.Visible = False
            Label_Steuern_AVar.Visible = False
            TextBox_Steuern_EVar.Visible = False
            TextBox_Steuern_AVar.Visible = False
            Button_Call_Variablen_05.Visible = False
            Button_Call_Variablen_06.Visible = False

            P_Obj_Steuern.Visible = True

         Case 2 'TextEA
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            ' The EVar and AVar labels, their text boxes and Button_Call_Variablen_05 and _06
            ' appear only for text boxes. Every other kind hides them.
            Label_Steuern_EVar.Visible = True
            Label_Steuern_AVar.Visible = True
            TextBox_Steuern_EVar.Visible = True
            TextBox_Steuern_AVar.Visible = True
            Button_Call_Variablen_05.Visible = True
            Button_Call_Variablen_06.Visible = True

            P_Obj_Steuern.Visible = True

         Case 3 'Button
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = True

            Label_Steuern_EVar.Visible = False
            Label_Steuern_AVar.Visible = False
            TextBox_Steuern_EVar.Visible = False
            TextBox_Steuern_AVar.Visible = False
            Button_Call_Variablen_05.Visible = False
            Button_Call_Variablen_06.Visible = False

            P_Obj_Steuern.Visible = True

         Case 4 'PictureBox
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            Label_Steuern_EVar.Visible = False
            Label_Steuern_AVar.Visible = False
            TextBox_Steuern_EVar.Visible = False
            TextBox_Steuern_AVar.Visible = False
            Button_Call_Variablen_05.Visible = False
            Button_Call_Variablen_06.Visible = False

            P_Obj_Steuern.Visible = True

         Case 5 'VideoWindow
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False

            Label_Steuern_EVar.Visible = False
            Label_Steuern_AVar.Visible = False
            TextBox_Steuern_EVar.Visible = False
            TextBox_Steuern_AVar.Visible = False
            Button_Call_Variablen_05.Visible = False
            Button_Call_Variablen_06.Visible = False

            P_Obj_Steuern.Visible = True
      End Select

      P_Obj_Position.Visible = True

      P_Obj_Allgemein1.Visible = False
      P_Obj_Allgemein2.Visible = False
      P_Obj_Allgemein3.Visible = False
      ' This handler hides P_Obj_Fonts explicitly, because its own panel is P_Obj_Steuern.
      P_Obj_Fonts.Visible = False
      P_Obj_Sonstiges.Visible = False

      Label_Allgemein.BackColor = Color.Silver
      Label_SchriftColor.BackColor = Color.Silver
      Label_Steuern.BackColor = Color.Gainsboro
      Label_Sonstiges.BackColor = Color.Silver
   End Sub

   ''' <summary>
   ''' Opens the miscellaneous tab. Only the two checkboxes depend on the selected kind; panel
   ''' visibility is the same for every kind.
   ''' </summary>
   Private Sub Label_Sonstiges_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Sonstiges.Click

      Select Case ConNow
         Case 1 'Label
            CheckBox_SchriftColor_Rand.Visible = True
            CheckBox_SchriftColor_Flach.Visible = False
         Case 2 'TextEA
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False
         Case 3 'Button
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = True
         Case 4 'PictureBox
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False
         Case 5 'VideoWindow
            CheckBox_SchriftColor_Rand.Visible = False
            CheckBox_SchriftColor_Flach.Visible = False
      End Select

      ' Position is hidden here and shown again further down, before the handler returns. It
      ' therefore ends up visible, as on the other tabs.
      P_Obj_Position.Visible = False

      P_Obj_Allgemein1.Visible = False
      P_Obj_Allgemein2.Visible = False
      P_Obj_Allgemein3.Visible = False
      P_Obj_Fonts.Visible = False
      P_Obj_Sonstiges.Visible = True
      P_Obj_Steuern.Visible = False

      P_Obj_Position.Visible = True

      Label_Allgemein.BackColor = Color.Silver
      Label_SchriftColor.BackColor = Color.Silver
      Label_Steuern.BackColor = Color.Silver
      Label_Sonstiges.BackColor = Color.Gainsboro
   End Sub

   ''' <summary>
   ''' Each menu item here forwards to the matching toolbar handler and passes the sso and sea
   ''' fields instead of its own sender and arguments. Menu and toolbar therefore run the same code.
   ''' </summary>
   Private Sub MenuItem_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_New.Click
      ToolStripButton_New_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Open_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Open.Click
      ToolStripButton_Open_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Save.Click
      ToolStripButton_Save_Click(sso, sea)
   End Sub

   Private Sub MenuItem_SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_SaveAs.Click
      ToolStripButton_SaveAs_Click(sso, sea)
   End Sub

   ''' <summary>
   ''' End stops the application at once. FormClosing and FormClosed are not raised on the open
   ''' forms.
   ''' </summary>
   Private Sub MenuItem_Beenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Beenden.Click
      End
   End Sub

   Private Sub MenuItem_Cut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Cut.Click

   End Sub

   Private Sub MenuItem_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Copy.Click
      ToolStripButton_Copy_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Paste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Paste.Click
      ToolStripButton_Paste_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Delete.Click
      ToolStripButton_Delete_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Vordergrund_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Vordergrund.Click
      ToolStripButton_Vordergrund_Click(sso, sea)
   End Sub

   Private Sub MenuItem_Hintergrund_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Hintergrund.Click
      ToolStripButton_Hintergrund_Click(sso, sea)
   End Sub

   ''' <summary>
   ''' Toggles CrossCursor and the four guide lines together. The menu text is set to "aus" when
   ''' switching off and "an" when switching on, so it names the state just entered. While
   ''' CrossCursor is True, Panel_Window_MouseMove passes every move to ObjectsMove.
   ''' </summary>
   Private Sub MenuItem_Hilfskreuz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Hilfskreuz.Click
      If CrossCursor = True Then
         CrossCursor = False
         Line_Cross_N.Visible = False
         Line_Cross_W.Visible = False
         Line_Cross_S.Visible = False
         Line_Cross_O.Visible = False
         MenuItem_Hilfskreuz.Text = "Hilfskreuz aus"
      ElseIf CrossCursor = False Then
         CrossCursor = True
         Line_Cross_N.Visible = True
         Line_Cross_W.Visible = True
         Line_Cross_S.Visible = True
         Line_Cross_O.Visible = True
         MenuItem_Hilfskreuz.Text = "Hilfskreuz an"
      End If
   End Sub

   Private Sub MenuItem_Info_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem_Info.Click
      ' Shows the default My.Forms instance of About without blocking. Repeated clicks reuse that
      ' same window.
      My.Forms.About.Visible = True
   End Sub

   ''' <summary>
   ''' Only Enter commits the typed width, to both the visible panel and Pages.PageWidth; other keys
   ''' just edit the text. Nothing happens while Panel_Window is hidden. Text that is not a number
   ''' makes CInt throw InvalidCastException.
   ''' </summary>
   Private Sub TextBox_Seiten_Breite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Seiten_Breite.KeyPress
      If Panel_Window.Visible = True Then
         If e.KeyChar = ChrW(Keys.Enter) Then
            Panel_Window.Width = CInt(TextBox_Seiten_Breite.Text)
            Pages.PageWidth = CLng(TextBox_Seiten_Breite.Text)
         End If
      End If
   End Sub


   ''' <summary>
   ''' Works like the width box, for the panel height and Pages.PageHeight.
   ''' </summary>
   Private Sub TextBox_Seiten_Hohe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Seiten_Hohe.KeyPress
      If Panel_Window.Visible = True Then
         If e.KeyChar = ChrW(Keys.Enter) Then
            Panel_Window.Height = CInt(TextBox_Seiten_Hohe.Text)
            Pages.PageHeight = CLng(TextBox_Seiten_Hohe.Text)
         End If
      End If
   End Sub

   ''' <summary>
   ''' Handles mouse moves on the page. With the guide cross on, every move goes to ObjectsMove
   ''' first. With the left button down and SelectedDrawType 0, the Auswahl rectangle stretches
   ''' between aPos and the pointer. Any other draw type hands the move to Shape_SO_MouseMove.
   ''' </summary>
   Private Sub Panel_Window_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Window.MouseMove
      Dim pwc As Control = CType(sender, Control)
      If CrossCursor = True Then
         ObjectsMove(pwc, e)
      End If
      ' Moves without the left button only feed the guide cross and change neither the selection
      ' nor any shape.
      If e.Button = MouseButtons.Left Then

         If SelectedDrawType = 0 Then
            pwc.Cursor = Cursors.Cross

            ' Auswahl is sent to the back so that it lies behind the page's objects while it is
            ' dragged.
            Auswahl.SendToBack()

            ' Top and height are normalised so that dragging up or down both give a positive
            ' height. Example: aPos.Y 40 and e.Y 70 give Top 40 and Height 31. aPos.Y 70 and e.Y
            ' 40 give Top 40 and Height 30, because only the first branch adds 1.
            If aPos.Y <= e.Y Then
               Auswahl.Top = aPos.Y
               Auswahl.Height = e.Y - aPos.Y + 1
            ElseIf aPos.Y > e.Y Then
               Auswahl.Top = e.Y
               Auswahl.Height = aPos.Y - e.Y
            End If

            ' Left and width follow the same rule. Example: aPos.X 50 and e.X 20 give Left 20 and
            ' Width 30. aPos.X 20 and e.X 50 give Left 20 and Width 31.
            If aPos.X <= e.X Then
               Auswahl.Left = aPos.X
               Auswahl.Width = e.X - aPos.X + 1
            ElseIf aPos.X > e.X Then
               Auswahl.Left = e.X
               Auswahl.Width = aPos.X - e.X
            End If

            Auswahl.Visible = True

         Else

            ' AutoSelected is raised only around the forwarded call and reset straight after it.
            ' It is therefore True just while Shape_SO_MouseMove runs from here.
            AutoSelected = True

            Call Shape_SO_MouseMove(Shape_SO, e)

            AutoSelected = False

         End If

      End If
   End Sub

   ''' <summary>
   ''' Ends a drag. In selection mode the rectangle is hidden; otherwise the release goes to
   ''' Shape_SO_MouseUp. In both cases the cursor, set to Cross during a selection drag, goes back
   ''' to Default.
   ''' </summary>
   Private Sub Panel_Window_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Window.MouseUp
      Dim pwc As Control = CType(sender, Control)
      If SelectedDrawType = 0 Then
         Auswahl.Visible = False
      Else
         Call Shape_SO_MouseUp(Shape_SO, e)
      End If
      pwc.Cursor = Cursors.Default
   End Sub

   ''' <summary>
   ''' A click on the empty page in selection mode clears the selection. CurrentControl becomes
   ''' Nothing, Gindex -1 and ConNow 0, so every Gindex guard below exits early until another object
   ''' is selected.
   ''' </summary>
   Private Sub Panel_Window_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Window.Click
      If SelectedDrawType = 0 Then
         HideResizer()
         GroupBox_Einstellungen.Text = "Einstellungen Hintergrund:"
         ' The swatch takes the panel's current background so that it shows the page colour while
         ' the page settings panel is open.
         Label_Page_PickColor.BackColor = Panel_Window.BackColor
         CurrentControl = Nothing
         Gindex = -1
         ConNow = 0
         ' GCIndex is reset to EmptyIndex together with Gindex.
         GCIndex = EmptyIndex

         ' Paste is disabled as well, so with nothing selected none of the edit or z-order
         ' commands can run from the toolbar or the menu.
         ToolStripButton_Cut.Enabled = False
         ToolStripButton_Copy.Enabled = False
         ToolStripButton_Paste.Enabled = False
         ToolStripButton_Delete.Enabled = False
         ToolStripButton_Vordergrund.Enabled = False
         ToolStripButton_Hintergrund.Enabled = False

         MenuItem_Cut.Enabled = False
         MenuItem_Copy.Enabled = False
         MenuItem_Paste.Enabled = False
         MenuItem_Delete.Enabled = False
         MenuItem_Vordergrund.Enabled = False
         MenuItem_Hintergrund.Enabled = False

         ' The page settings panel replaces the object property panel.
         P_Objekte.Visible = False
         P_Setup_Seite.Visible = True
      End If
   End Sub

   ''' <summary>
   ''' Every keystroke writes the name into Pages.PageName. Nothing is written while Panel_Window is
   ''' hidden.
   ''' </summary>
   Private Sub TextBox_Page_Name_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Page_Name.TextChanged
      If Panel_Window.Visible = False Then Exit Sub
      Pages.PageName = TextBox_Page_Name.Text
   End Sub

   Private Sub Label_Page_PickColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_Page_PickColor.Click
      If Panel_Window.Visible = False Then Exit Sub

      ' The dialog starts at the current background. Only OK changes anything, and then the panel,
      ' the swatch and Pages.PageColor are set together.
      ColorDialog1.Color = Panel_Window.BackColor

      If ColorDialog1.ShowDialog = DialogResult.OK Then
         Panel_Window.BackColor = ColorDialog1.Color
         Label_Page_PickColor.BackColor = ColorDialog1.Color
         Pages.PageColor = Panel_Window.BackColor
      End If
   End Sub

   Private Sub CheckBox_BG_Stretch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_BG_Stretch.CheckedChanged
      ' Changes made while IsOpening is 1 or the panel is hidden touch neither the panel nor
      ' Pages.
      If Panel_Window.Visible = False Or IsOpening = 1 Then Exit Sub
      If CheckBox_BG_Stretch.Checked Then
         ' The stored number is the ImageLayout value, so Pages.BackgroundImageLayout can be cast
         ' straight back when a page is loaded.
         Panel_Window.BackgroundImageLayout = ImageLayout.Stretch
         Pages.BackgroundImageLayout = ImageLayout.Stretch
      ElseIf CheckBox_BG_Stretch.Checked = False Then
         ' Unchecked draws the background image unscaled from the top-left corner instead of
         ' stretching it.
         Panel_Window.BackgroundImageLayout = ImageLayout.None
         Pages.BackgroundImageLayout = ImageLayout.None
      End If
   End Sub

   ''' <summary>
   ''' Stores the loop option in Pages.BackgroundSoundAttrib as 1 when checked and 0 when unchecked.
   ''' It is skipped while the panel is hidden or IsOpening is 1.
   ''' </summary>
   Private Sub CheckBox_Page_SoundLoop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Page_SoundLoop.CheckedChanged
      If Panel_Window.Visible = False Then Exit Sub
      If IsOpening = 1 Then Exit Sub
      If CheckBox_Page_SoundLoop.Checked Then
         Pages.BackgroundSoundAttrib = 1
      ElseIf CheckBox_Page_SoundLoop.Checked = False Then
         Pages.BackgroundSoundAttrib = 0
      End If
   End Sub

   ''' <summary>
   ''' Each property text box clears MCP when it gains focus. The same one-line handler repeats for
   ''' the top, width, height, help text and offset boxes.
   ''' </summary>
   Private Sub TextBox_Obj_Left_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Obj_Left.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' Enter applies the typed left position to CurrentControl, writes the control's actual Left
   ''' back into the box and moves the resizer. The read-back shows the value the control really
   ''' took. While the panel is hidden, Enter just resets the box to the current value. Non-numeric
   ''' text makes CInt throw.
   ''' </summary>
   Private Sub TextBox_Obj_Left_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Obj_Left.KeyPress
      If Gindex = -1 Then Exit Sub
      If e.KeyChar = ChrW(Keys.Enter) Then
         If Panel_Window.Visible = True Then
            CurrentControl.Left = CInt(TextBox_Obj_Left.Text)
         End If
         TextBox_Obj_Left.Text = CStr(CurrentControl.Left)
         ' ShowResizer takes top, left, height and width in that order, which is not the order of
         ' the four boxes.
         ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
      End If
   End Sub

   Private Sub TextBox_Obj_Top_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Obj_Top.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' Works like the left box, for Top.
   ''' </summary>
   Private Sub TextBox_Obj_Top_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Obj_Top.KeyPress
      If Gindex = -1 Then Exit Sub
      If e.KeyChar = ChrW(Keys.Enter) Then
         If Panel_Window.Visible = True Then
            CurrentControl.Top = CInt(TextBox_Obj_Top.Text)
         End If
         TextBox_Obj_Top.Text = CStr(CurrentControl.Top)
         ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
      End If
   End Sub

   Private Sub TextBox_Obj_Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Obj_Width.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' Works like the left box, for Width.
   ''' </summary>
   Private Sub TextBox_Obj_Width_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Obj_Width.KeyPress
      If Gindex = -1 Then Exit Sub
      If e.KeyChar = ChrW(Keys.Enter) Then
         If Panel_Window.Visible = True Then
            CurrentControl.Width = CInt(TextBox_Obj_Width.Text)
         End If
         TextBox_Obj_Width.Text = CStr(CurrentControl.Width)
         ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
      End If
   End Sub

   Private Sub TextBox_Obj_Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Obj_Height.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' Works like the left box, for Height.
   ''' </summary>
   Private Sub TextBox_Obj_Height_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Obj_Height.KeyPress
      If Gindex = -1 Then Exit Sub
      If e.KeyChar = ChrW(Keys.Enter) Then
         If Panel_Window.Visible = True Then
            CurrentControl.Height = CInt(TextBox_Obj_Height.Text)
         End If
         TextBox_Obj_Height.Text = CStr(CurrentControl.Height)
         ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
      End If
   End Sub

   ''' <summary>
   ''' The dialog starts at the selected control's text colour. On OK the control and the swatch
   ''' label both take the new colour; Cancel leaves both unchanged.
   ''' </summary>
   Private Sub Label_SchriftColor_Choose_TC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_SchriftColor_Choose_TC.Click
      If Gindex = -1 Then Exit Sub

      ColorDialog1.Color = CurrentControl.ForeColor

      If ColorDialog1.ShowDialog = DialogResult.OK Then
         CurrentControl.ForeColor = ColorDialog1.Color
         Label_SchriftColor_Choose_TC.BackColor = ColorDialog1.Color
      End If
   End Sub

   ''' <summary>
   ''' Works like the text colour swatch, for the selected control's background colour.
   ''' </summary>
   Private Sub Label_SchriftColor_Choose_BGC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_SchriftColor_Choose_BGC.Click
      If Gindex = -1 Then Exit Sub

      ColorDialog1.Color = CurrentControl.BackColor

      If ColorDialog1.ShowDialog = DialogResult.OK Then
         CurrentControl.BackColor = ColorDialog1.Color
         Label_SchriftColor_Choose_BGC.BackColor = ColorDialog1.Color
      End If
   End Sub

   ''' <summary>
   ''' The font dialog hides its colour choice because the text colour has its own swatch. Any
   ''' result other than Cancel applies the chosen font.
   ''' </summary>
   Private Sub Button_SchriftColor_Schrift_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Schrift.Click
      If Gindex = -1 Then Exit Sub

      FontDialog1.ShowColor = False
      FontDialog1.Font = CurrentControl.Font

      If FontDialog1.ShowDialog <> DialogResult.Cancel Then
         CurrentControl.Font = FontDialog1.Font
      End If
   End Sub

   ''' <summary>
   ''' Alignment buttons are named by compass point. NW, N and NO form the top row, W, C and O the
   ''' middle row, and SW, S and SO the bottom row. ConNow picks TopLabel for 1 or TopButton for 3,
   ''' indexed by Gindex. Other kinds are ignored.
   ''' </summary>
   Private Sub Button_SchriftColor_Text_NW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_NW.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.TopLeft

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.TopLeft

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_N_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_N.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.TopCenter

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.TopCenter

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_NO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_NO.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.TopRight

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.TopRight

      End If
   End Sub

   ''' <summary>
   ''' The middle-row buttons also handle text boxes (ConNow 2). A text box only takes
   ''' HorizontalAlignment Left, Center or Right, which is why only these three handlers have a
   ''' TopTextEA branch.
   ''' </summary>
   Private Sub Button_SchriftColor_Text_W_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_W.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.MiddleLeft

      ElseIf ConNow = 2 Then

         TopTextEA(Gindex).TextAlign = HorizontalAlignment.Left

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.MiddleLeft

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_C.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.MiddleCenter

      ElseIf ConNow = 2 Then

         TopTextEA(Gindex).TextAlign = HorizontalAlignment.Center

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.MiddleCenter

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_O_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_O.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.MiddleRight

      ElseIf ConNow = 2 Then

         TopTextEA(Gindex).TextAlign = HorizontalAlignment.Right

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.MiddleRight

      End If
   End Sub

   ''' <summary>
   ''' The bottom row works like the top row: labels and buttons only.
   ''' </summary>
   Private Sub Button_SchriftColor_Text_SW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_SW.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.BottomLeft

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.BottomLeft

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_S_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_S.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.BottomCenter

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.BottomCenter

      End If
   End Sub

   Private Sub Button_SchriftColor_Text_SO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SchriftColor_Text_SO.Click
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         TopLabel(Gindex).TextAlign = ContentAlignment.BottomRight

      ElseIf ConNow = 3 Then

         TopButton(Gindex).TextAlign = ContentAlignment.BottomRight

      End If
   End Sub

   Private Sub TextBox_Sonstiges_Hilfetext_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Sonstiges_Hilfetext.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' The help text is stored on every keystroke as ToolTipText on the Ext entry of the selected
   ''' kind. Video windows (5) have no branch, so their help text is not stored here.
   ''' </summary>
   Private Sub TextBox_Sonstiges_Hilfetext_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Sonstiges_Hilfetext.TextChanged
      If Gindex = -1 Then Exit Sub

      ' Panel_Window.Visible is checked inside each branch. While it is hidden no tooltip changes.
      If ConNow = 1 Then
         If Panel_Window.Visible = True Then
            ExtLabel(Gindex).ToolTipText = TextBox_Sonstiges_Hilfetext.Text
         End If
      ElseIf ConNow = 2 Then
         If Panel_Window.Visible = True Then
            ExtTextEA(Gindex).ToolTipText = TextBox_Sonstiges_Hilfetext.Text
         End If
      ElseIf ConNow = 3 Then
         If Panel_Window.Visible = True Then
            ExtButton(Gindex).ToolTipText = TextBox_Sonstiges_Hilfetext.Text
         End If
      ElseIf ConNow = 4 Then
         If Panel_Window.Visible = True Then
            ExtPictureBox(Gindex).ToolTipText = TextBox_Sonstiges_Hilfetext.Text
         End If
      End If
   End Sub

   'TextBox_Steuern_Offset_X_Var
   Private Sub TextBox_Steuern_Offset_X_Var_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_X_Var.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' The X offset variable is stored as raw text on each keystroke for kinds 1 to 4. Video windows
   ''' are not covered.
   ''' </summary>
   Private Sub TextBox_Steuern_Offset_X_Var_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_X_Var.TextChanged
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         If Panel_Window.Visible = True Then
            ExtLabel(Gindex).Offset_X_Var = TextBox_Steuern_Offset_X_Var.Text
         End If
      ElseIf ConNow = 2 Then

         If Panel_Window.Visible = True Then
            ExtTextEA(Gindex).Offset_X_Var = TextBox_Steuern_Offset_X_Var.Text
         End If
      ElseIf ConNow = 3 Then

         If Panel_Window.Visible = True Then
            ExtButton(Gindex).Offset_X_Var = TextBox_Steuern_Offset_X_Var.Text
         End If
      ElseIf ConNow = 4 Then

         If Panel_Window.Visible = True Then
            ExtPictureBox(Gindex).Offset_X_Var = TextBox_Steuern_Offset_X_Var.Text
         End If
      End If
   End Sub

   'TextBox_Steuern_Offset_X
   Private Sub TextBox_Steuern_Offset_X_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_X.GotFocus
      MCP = False
   End Sub

   ''' <summary>
   ''' CInt runs on every keystroke, so an empty box or a lone minus sign raises
   ''' InvalidCastException before the number is finished. Valid text is stored as Offset_X on the
   ''' Ext entry for kinds 1 to 4.
   ''' </summary>
   Private Sub TextBox_Steuern_Offset_X_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_X.TextChanged
      If Gindex = -1 Then Exit Sub

      If ConNow = 1 Then

         If Panel_Window.Visible = True Then
            ExtLabel(Gindex).Offset_X = CInt(TextBox_Steuern_Offset_X.Text)
         End If
      ElseIf ConNow = 2 Then

         If Panel_Window.Visible = True Then
            ExtTextEA(Gindex).Offset_X = CInt(TextBox_Steuern_Offset_X.Text)
         End If
      ElseIf ConNow = 3 Then

         If Panel_Window.Visible = True Then
            ExtButton(Gindex).Offset_X = CInt(TextBox_Steuern_Offset_X.Text)
         End If
      ElseIf ConNow = 4 Then

         If Panel_Window.Visible = True Then
            ExtPictureBox(Gindex).Offset_X = CInt(TextBox_Steuern_Offset_X.Text)
         End If
      End If
   End Sub

   'TextBox_Steuern_Offset_Y_Var
   Private Sub TextBox_Steuern_Offset_Y_Var_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Steuern_Offset_Y_Var.GotFocus
      ' Clears MCP on focus, like the other property boxes.
      MCP = False
   End Sub


End Class
