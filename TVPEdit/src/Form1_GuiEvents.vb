' Event handlers for the page editor form. They play and stop the page sound, open picker forms
' for variables, graphics and sounds, and apply typed background picture and sound names to the
' page. They also copy color settings onto the selected object and move or resize that object with
' the arrow keys. Most handlers share two pieces of selection state: Gindex is the index of the
' selected object, and -1 makes them do nothing; ConNow says which object array that index belongs
' to. The MCP flag links focus to keyboard editing: form load sets it, focusing one of several
' input controls clears it, and the key timer only moves the object while it is set. File names
' are checked against ProjectDirectory plus a SubDirectory folder, and the result is shown through
' the text box's color and font.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Deklarationen"
#Region "GUI Einbundung"
#End Region
#Region "GraphicsVar"
#End Region
#End Region
#Region "GUI-Events"
#Region "SoundPlayer"
    ''' <summary>
    ''' Runs only while a sound plays. It shows position and duration rounded to whole numbers, so
    ''' 12.6 of 30.2 shows "13 / 30". Once the position reaches the duration it resets the same
    ''' state as the stop branch of Button_Sound_Play_Click, so the next click starts playback
    ''' again.
    ''' </summary>
    Private Sub SndTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SndTimer.Tick
        Label_Sound_Time.Text = CInt(AxMediaPlayer1.CurrentPosition) & " / " & CInt(AxMediaPlayer1.Duration)
        If AxMediaPlayer1.CurrentPosition >= AxMediaPlayer1.Duration Then
            sndstop()
            Label_Sound_Time.Visible = False
            Button_Sound_Play.Tag = 0
            SndTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tag holds the play state: 0 means stopped and 1 means playing. Each click flips the state
    ''' and starts or stops SndTimer and the time label along with it. If the name in
    ''' TextBox_Page_Sound is not a file in the project's sound folder, the click does nothing at
    ''' all.
    ''' </summary>
    Private Sub Button_Sound_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Sound_Play.Click
        If IO.File.Exists(ProjectDirectory & SubDirectory.Sounds & TextBox_Page_Sound.Text) Then
            If Button_Sound_Play.Tag = 0 Then
                sndplay(ProjectDirectory & SubDirectory.Sounds & TextBox_Page_Sound.Text)
                SndTimer.Enabled = True
                Label_Sound_Time.Visible = True
                Button_Sound_Play.Tag = 1
            ElseIf Button_Sound_Play.Tag = 1 Then
                sndstop()
                SndTimer.Enabled = False
                Label_Sound_Time.Visible = False
                Button_Sound_Play.Tag = 0
            End If
        End If
    End Sub
#End Region
#Region "Steuern"
    ''' <summary>
    ''' Clearing MCP stops Timer_GlobalKey_Tick from moving the selected object, so arrow keys used
    ''' inside this list do not also shift the object. Every GotFocus handler below that clears MCP
    ''' has the same purpose.
    ''' </summary>
    Private Sub ListBox_Steuern_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Steuern.GotFocus
        MCP = False
    End Sub
    Private Sub ListBox_Steuern_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox_Steuern.MouseDoubleClick
        ' Shows the existing Form_Steuern instance rather than creating a new one.
        Form_Steuern.Visible = True
    End Sub
#End Region
    Private Sub ToolStripButton_AddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_AddLine.Click
        Dim pen1 As New Pen(Color.CadetBlue, 1)
        ' The panel is repainted first, so the line drawn afterwards through g lands on top of
        ' that repaint. The line runs from (20,20) to (180,70) in g's coordinates.
        Panel_Window.Refresh()
        g.DrawLine(pen1, 20, 20, 180, 70)
    End Sub
#Region "Call Variablen"
    Private Sub Button_Call_Variablen_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_01.Click
        ' Each Call Variablen handler stores a different text box in the shared VarHandler field
        ' and then shows the same Form_Variablen. The handlers differ only in which text box they
        ' store.
        VarHandler = TextBox_SchriftColor_Textfarbe
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_02.Click
        VarHandler = TextBox_SchriftColor_BGfarbe
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_05.Click
        VarHandler = TextBox_Steuern_EVar
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_06.Click
        VarHandler = TextBox_Steuern_AVar
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_07.Click
        VarHandler = TextBox_Steuern_Offset_X_Var
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_08.Click
        VarHandler = TextBox_Steuern_Offset_Y_Var
        Form_Variablen.Visible = True
    End Sub

    Private Sub Button_Call_Variablen_09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Variablen_09.Click
        VarHandler = TextBox_Steuern_Visible_Var
        Form_Variablen.Visible = True
    End Sub
#End Region
#Region "Call Grafiken"
    Private Sub Button_Call_Graphics_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Graphics_01.Click
        ' Same pattern as the variable buttons, using VarHandlerGfx and Form_Graphics for the two
        ' picture text boxes.
        VarHandlerGfx = TextBox_BG_Picture
        Form_Graphics.Visible = True
    End Sub
    Private Sub Button_Call_Graphics_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Graphics_02.Click
        VarHandlerGfx = TextBox_Object_Picture
        Form_Graphics.Visible = True
    End Sub
#End Region
#Region "Call Sounds"
    Private Sub Button_Call_Sounds_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Call_Sounds_01.Click
        ' Same pattern for sounds, using VarHandlerSnd and Form_Sounds.
        VarHandlerSnd = TextBox_Page_Sound
        Form_Sounds.Visible = True
    End Sub
#End Region
#Region "Background"
    Private Sub TextBox_BG_Picture_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_BG_Picture.KeyPress
        ' Enter re-checks the name and colors the box: black with Font_Good when the file exists
        ' in the graphics folder, dark red with Font_Bad when it does not. The name is written to
        ' Pages.BackgroundImage either way, so a missing file is still stored.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If IO.File.Exists(ProjectDirectory & SubDirectory.Graphics & (TextBox_BG_Picture.Text)) Then
                Panel_Window.BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & (TextBox_BG_Picture.Text), 0, 0)
                TextBox_BG_Picture.ForeColor = Color.Black
                TextBox_BG_Picture.Font = Font_Good
            Else
                Panel_Window.BackgroundImage = Nothing
                TextBox_BG_Picture.ForeColor = Color.DarkRed
                TextBox_BG_Picture.Font = Font_Bad
            End If
            Pages.BackgroundImage = TextBox_BG_Picture.Text
        End If
    End Sub
    Private Sub TextBox_Page_Sound_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Page_Sound.KeyPress
        ' Sound counterpart of the Enter check above. It only gives color and font feedback and
        ' does not play anything.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If IO.File.Exists(ProjectDirectory & SubDirectory.Sounds & (TextBox_Page_Sound.Text)) Then
                TextBox_Page_Sound.ForeColor = Color.Black
                TextBox_Page_Sound.Font = Font_Good
            Else
                TextBox_Page_Sound.ForeColor = Color.DarkRed
                TextBox_Page_Sound.Font = Font_Bad
            End If
            Pages.BackgroundSound = TextBox_Page_Sound.Text
        End If
    End Sub
#End Region
#Region "ColorSet"
    Private Sub MenuItem_ColorSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ColorSet.Click
        Form_ColorSet.Visible = True
    End Sub
    Private Sub ComboBox_CS_Textfarbe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_CS_Textfarbe.GotFocus
        MCP = False
    End Sub
    Private Sub ComboBox_CS_Textfarbe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CS_Textfarbe.SelectedIndexChanged
        ' ConNow selects the array as in Timer_GlobalKey_Tick. Values 4 and 5 (pictures and combo
        ' boxes) receive no color here. The combo's Text is stored, not its index, and only while
        ' Panel_Window is visible.
        If Gindex = -1 Then Exit Sub
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then
                ExtLabel(Gindex).Forecolor_CS = ComboBox_CS_Textfarbe.Text
            End If
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then
                ExtTextEA(Gindex).Forecolor_CS = ComboBox_CS_Textfarbe.Text
            End If
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then
                ExtButton(Gindex).Forecolor_CS = ComboBox_CS_Textfarbe.Text
            End If
        End If
    End Sub
    Private Sub ComboBox_CS_Hintergrundfarbe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_CS_Hintergrundfarbe.GotFocus
        MCP = False
    End Sub
    Private Sub ComboBox_CS_Hintergrundfarbe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_CS_Hintergrundfarbe.SelectedIndexChanged
        ' Mirrors the text color handler, writing Backcolor_CS instead of Forecolor_CS.
        If Gindex = -1 Then Exit Sub
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then
                ExtLabel(Gindex).Backcolor_CS = ComboBox_CS_Hintergrundfarbe.Text
            End If
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then
                ExtTextEA(Gindex).Backcolor_CS = ComboBox_CS_Hintergrundfarbe.Text
            End If
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then
                ExtButton(Gindex).Backcolor_CS = ComboBox_CS_Hintergrundfarbe.Text
            End If
        End If
    End Sub
#End Region
#Region "Schriftfarbe"
    Private Sub TextBox_SchriftColor_Textfarbe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SchriftColor_Textfarbe.GotFocus
        MCP = False
    End Sub
    Private Sub TextBox_SchriftColor_Textfarbe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SchriftColor_Textfarbe.TextChanged
        ' TextChanged fires on every edit, so each intermediate value is written to Forecolor_Var
        ' as the user types. The same Gindex, ConNow and visibility checks apply as in the
        ' ColorSet handlers.
        If Gindex = -1 Then Exit Sub
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then
                ExtLabel(Gindex).Forecolor_Var = TextBox_SchriftColor_Textfarbe.Text
            End If
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then
                ExtTextEA(Gindex).Forecolor_Var = TextBox_SchriftColor_Textfarbe.Text
            End If
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then
                ExtButton(Gindex).Forecolor_Var = TextBox_SchriftColor_Textfarbe.Text
            End If
        End If
    End Sub
    Private Sub TextBox_SchriftColor_BGfarbe_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_SchriftColor_BGfarbe.GotFocus
        MCP = False
    End Sub
    Private Sub TextBox_SchriftColor_BGfarbe_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_SchriftColor_BGfarbe.TextChanged
        ' Mirrors the text color box, writing Backcolor_Var instead.
        If Gindex = -1 Then Exit Sub
        If ConNow = 1 Then
            If Panel_Window.Visible = True Then
                ExtLabel(Gindex).Backcolor_Var = TextBox_SchriftColor_BGfarbe.Text
            End If
        ElseIf ConNow = 2 Then
            If Panel_Window.Visible = True Then
                ExtTextEA(Gindex).Backcolor_Var = TextBox_SchriftColor_BGfarbe.Text
            End If
        ElseIf ConNow = 3 Then
            If Panel_Window.Visible = True Then
                ExtButton(Gindex).Backcolor_Var = TextBox_SchriftColor_BGfarbe.Text
            End If
        End If
    End Sub
#End Region
#End Region
#Region "TextChanged"
    Private Sub TextBox_BG_Picture_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_BG_Picture.TextChanged
        ' Loads the image like the Enter handler but without the color and font feedback. Because
        ' it runs on every change, the preview follows typing, and a partial name clears the
        ' background until it matches a file.
        If IO.File.Exists(ProjectDirectory & SubDirectory.Graphics & (TextBox_BG_Picture.Text)) Then
            Panel_Window.BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & (TextBox_BG_Picture.Text), 0, 0)
        Else
            Panel_Window.BackgroundImage = Nothing
        End If
        Pages.BackgroundImage = TextBox_BG_Picture.Text
    End Sub
    Private Sub TextBox_Page_Sound_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Page_Sound.TextChanged
        ' Stores the sound name on every change without checking that the file exists.
        Pages.BackgroundSound = TextBox_Page_Sound.Text
    End Sub
#End Region
#Region "Objekt findern"
    ''' <summary>
    ''' Applies arrow-key moves and resizes to the selected object once per tick. Gindex must be a
    ''' valid index into the array chosen by ConNow: 1 labels, 2 input fields, 3 buttons, 4
    ''' pictures, 5 combo boxes.
    ''' </summary>
    Private Sub Timer_GlobalKey_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_GlobalKey.Tick
        ' With nothing selected, arrow keys have no effect.
        If Gindex = -1 Then Exit Sub
        Dim obj As Control = Nothing
        If ConNow = 1 Then
            obj = TopLabel(Gindex)
        ElseIf ConNow = 2 Then
            obj = TopTextEA(Gindex)
        ElseIf ConNow = 3 Then
            obj = TopButton(Gindex)
        ElseIf ConNow = 4 Then
            obj = TopPictureBox(Gindex)
        ElseIf ConNow = 5 Then
            obj = TopComboBox(Gindex)
        End If
        '----
        Dim step1 As Byte = 1
        ' The step is 1 pixel normally and 10 pixels while Shift is held.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            step1 = 10
        End If
        '----
        Dim Pos As PosHeight
        ' Pos collects this tick's deltas from all four arrows, starting at zero. contr records
        ' whether any arrow was applied, so the resizer and position boxes are only updated then.
        Dim contr As Boolean
        '----
        If KeyCheck.Up = True Then
            ' KeyCheck.Up is raised outside this timer and cleared here on every tick. Up_Count
            ' counts consecutive ticks that saw it, and the second tick is skipped. A held key
            ' therefore acts on ticks 1, 3, 4, 5 and so on, leaving a short pause after the first
            ' step. A tick without the flag resets the count. With Ctrl held, Up shrinks the
            ' height instead of moving the object up. Presses made while MCP is False are dropped,
            ' not replayed later.
            If MCP = True Then
                KeyCheck.Up_Count += 1
                If KeyCheck.Up_Count <> 2 Then
                    contr = True
                    If My.Computer.Keyboard.CtrlKeyDown = True Then
                        Pos.Height -= step1
                    ElseIf My.Computer.Keyboard.CtrlKeyDown = False Then
                        Pos.Top -= step1
                    End If
                End If
            End If
            KeyCheck.Up = False
        Else
            KeyCheck.Up_Count = 0
        End If
        '----
        If KeyCheck.Down = True Then
            ' Down mirrors Up: with Ctrl it grows the height, otherwise it moves the object down.
            If MCP = True Then
                KeyCheck.Down_Count += 1
                If KeyCheck.Down_Count <> 2 Then
                    contr = True
                    If My.Computer.Keyboard.CtrlKeyDown = True Then
                        Pos.Height += step1
                    ElseIf My.Computer.Keyboard.CtrlKeyDown = False Then
                        Pos.Top += step1
                    End If
                End If
            End If
            KeyCheck.Down = False
        Else
            KeyCheck.Down_Count = 0
        End If
        '----
        If KeyCheck.Left = True Then
            ' With Ctrl, Left narrows the width. For example, Shift+Ctrl+Left on a first tick
            ' turns a width of 100 into 90. Without Ctrl it moves the object left.
            If MCP = True Then
                KeyCheck.Left_Count += 1
                If KeyCheck.Left_Count <> 2 Then
                    contr = True
                    If My.Computer.Keyboard.CtrlKeyDown = True Then
                        Pos.Width -= step1
                    ElseIf My.Computer.Keyboard.CtrlKeyDown = False Then
                        Pos.Left -= step1
                    End If
                End If
            End If
            KeyCheck.Left = False
        Else
            KeyCheck.Left_Count = 0
        End If
        '----
        If KeyCheck.Right = True Then
            ' With Ctrl, Right widens the object; otherwise it moves the object right.
            If MCP = True Then
                KeyCheck.Right_Count += 1
                If KeyCheck.Right_Count <> 2 Then
                    contr = True
                    If My.Computer.Keyboard.CtrlKeyDown = True Then
                        Pos.Width += step1
                    ElseIf My.Computer.Keyboard.CtrlKeyDown = False Then
                        Pos.Left += step1
                    End If
                End If
            End If
            KeyCheck.Right = False
        Else
            KeyCheck.Right_Count = 0
        End If
        '----
        If Pos.Top <> Nothing Then obj.Top += Pos.Top
        ' Comparing with Nothing compares with zero here, so only values with a net change are
        ' applied. Opposite arrows in one tick cancel out: Up and Down together give Top -1+1 = 0
        ' and leave Top alone, although contr is still set.
        If Pos.Left <> Nothing Then obj.Left += Pos.Left
        If Pos.Height <> Nothing Then obj.Height += Pos.Height
        If Pos.Width <> Nothing Then obj.Width += Pos.Width
        ' ShowResizer receives the new bounds. The four position boxes are refreshed immediately
        ' so they show current values while the timer keeps ticking.
        If MCP = True And contr = True Then
            contr = False
            ShowResizer(obj.Top, obj.Left, obj.Height, obj.Width)
            TextBox_Obj_Left.Text = obj.Left
            TextBox_Obj_Top.Text = obj.Top
            TextBox_Obj_Height.Text = obj.Height
            TextBox_Obj_Width.Text = obj.Width
            TextBox_Obj_Left.Refresh()
            TextBox_Obj_Top.Refresh()
            TextBox_Obj_Height.Refresh()
            TextBox_Obj_Width.Refresh()
        End If
    End Sub
    Private Sub TextBox_Allgemein2_Komma1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Komma1.GotFocus
        ' Clears MCP for the same reason as the other GotFocus handlers.
        MCP = False
    End Sub
    Private Sub TextBox_Allgemein2_Komma2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Allgemein2_Komma2.GotFocus
        MCP = False
    End Sub
#End Region
#Region "Load Defaults"
    Private Sub ToolStripContainer1_ContentPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripContainer1.ContentPanel.Load, MyBase.Load
        ' Handles both the content panel's Load and the form's own Load. MCP therefore starts
        ' True, and arrow keys move the selected object until a field that clears MCP gets focus.
        MCP = True
    End Sub
#End Region
End Class
