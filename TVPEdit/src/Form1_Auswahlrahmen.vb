' Sets up and drives the selection frame around a control on the design panel Panel_Window.
' Panel_Window_Grundstellung empties the panel and rebuilds hidden helper labels: eight 7-pixel
' grab handles, four 1-pixel frame lines and four cross lines, each wired to mouse handlers in
' Form1. While the control held in GCIndex is dragged with Control held or Scroll Lock on, the
' Top*_MouseMove handlers shift it by the pointer offset from mPos, clamp it to the panel and call
' ShowResizer. ShowResizer places the handles around the new bounds and passes the frame rectangle
' to ResizeNetz; ResizerActive records whether handles are shown, so visibility is only switched
' on after HideResizer. The MouseUp handlers restore the cursor from mOldCursor and write the
' final position into the position text boxes, and GlobalObjectSettings enables the edit commands
' and refreshes the active property tab.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the design panel and recreates the selection frame's helper labels: it drops the
    ''' background image, disposes every child, clears the Top* references, then builds Auswahl,
    ''' eight grab handles, four frame lines and four cross lines, all hidden. ShowResizer,
    ''' HideResizer, ResizerToFront and ResizeNetz work on these fields, so this must run before
    ''' them; calling it again replaces the old labels with new ones.
    ''' </summary>
    Private Sub Panel_Window_Grundstellung()
        'Formular Bereinigen
        Panel_Window.BackgroundImage = Nothing
        'Alle Steuerelemente entfernen
        For i As Integer = Panel_Window.Controls.Count - 1 To 0 Step -1
            Panel_Window.Controls(i).Dispose()
        Next
        ' Clears anything the disposal loop left behind, so the panel holds only the labels added
        ' below.
        Panel_Window.Controls.Clear()
        'Leere Platzhalter setzen
        TopLabel = Nothing
        TopTextEA = Nothing
        TopButton = Nothing
        'Steuer-Elemente erstellen
        'Lösch-Label
        Auswahl = New Label

        ' A Windows Forms control has a single parent, so the second add below moves the label
        ' from the form into Panel_Window; the same pairing repeats for every label in this
        ' method.
        Me.Controls.Add(Auswahl) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Auswahl}) 'Neues Label einfügen
        With Auswahl
            .BackColor = Color.Transparent
            .BorderStyle = BorderStyle.FixedSingle
            .Height = 16
            .Width = 16
            .Top = 560
            .Left = 8
            .Text = ""
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        'Canvas Verschieben und vergrößern
        Shape_NW = New Label
        ' Each grab handle gets its own MouseDown, MouseMove and MouseUp handlers, so a drag on a
        ' handle goes to the methods named for its direction rather than to the handlers of the
        ' edited control.
        AddHandler Shape_NW.MouseDown, AddressOf Shape_NW_MouseDown
        AddHandler Shape_NW.MouseMove, AddressOf Shape_NW_MouseMove
        AddHandler Shape_NW.MouseUp, AddressOf Shape_NW_MouseUp

        Me.Controls.Add(Shape_NW) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_NW}) 'Neues Label einfügen
        With Shape_NW
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            ' The cursor follows the handle's position: NW and SO get the NW–SE diagonal arrow, SW
            ' and NO the NE–SW one, N and S the vertical arrow, W and O the horizontal arrow.
            .Cursor = System.Windows.Forms.Cursors.SizeNWSE
            .Height = 7
            .Width = 7
            ' These Top and Left values only park the handle; ShowResizer overwrites them from the
            ' selected control's bounds before the handle is made visible.
            .Top = 528
            .Left = 8
            .Text = ""
            ' Tag holds the direction code matching the handle's field name; each of the eight
            ' handles carries a different code.
            .Tag = "NW"
            .AllowDrop = True
            ' The handle stays hidden until ShowResizer runs while ResizerActive is False.
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_SW = New Label
        AddHandler Shape_SW.MouseDown, AddressOf Shape_SW_MouseDown
        AddHandler Shape_SW.MouseMove, AddressOf Shape_SW_MouseMove
        AddHandler Shape_SW.MouseUp, AddressOf Shape_SW_MouseUp
        Me.Controls.Add(Shape_SW) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_SW}) 'Neues Label einfügen
        With Shape_SW
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeNESW
            .Height = 7
            .Width = 7
            .Top = 528
            .Left = 16
            .Text = ""
            .Tag = "SW"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_NO = New Label
        AddHandler Shape_NO.MouseDown, AddressOf Shape_NO_MouseDown
        AddHandler Shape_NO.MouseMove, AddressOf Shape_NO_MouseMove
        AddHandler Shape_NO.MouseUp, AddressOf Shape_NO_MouseUp
        Me.Controls.Add(Shape_NO) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_NO}) 'Neues Label einfügen
        With Shape_NO
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeNESW
            .Height = 7
            .Width = 7
            .Top = 528
            .Left = 24
            .Text = ""
            .Tag = "NO"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_SO = New Label
        AddHandler Shape_SO.MouseDown, AddressOf Shape_SO_MouseDown
        AddHandler Shape_SO.MouseMove, AddressOf Shape_SO_MouseMove
        AddHandler Shape_SO.MouseUp, AddressOf Shape_SO_MouseUp
        Me.Controls.Add(Shape_SO) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_SO}) 'Neues Label einfügen
        With Shape_SO
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeNWSE
            .Height = 7
            .Width = 7
            .Top = 528
            .Left = 32
            .Text = ""
            .Tag = "SO"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_N = New Label
        AddHandler Shape_N.MouseDown, AddressOf Shape_N_MouseDown
        AddHandler Shape_N.MouseMove, AddressOf Shape_N_MouseMove
        AddHandler Shape_N.MouseUp, AddressOf Shape_N_MouseUp
        Me.Controls.Add(Shape_N) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_N}) 'Neues Label einfügen
        With Shape_N
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeNS
            .Height = 7
            .Width = 7
            .Top = 515
            .Left = 8
            .Text = ""
            .Tag = "N"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_S = New Label
        AddHandler Shape_S.MouseDown, AddressOf Shape_S_MouseDown
        AddHandler Shape_S.MouseMove, AddressOf Shape_S_MouseMove
        AddHandler Shape_S.MouseUp, AddressOf Shape_S_MouseUp
        Me.Controls.Add(Shape_S) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_S}) 'Neues Label einfügen
        With Shape_S
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeNS
            .Height = 7
            .Width = 7
            .Top = 515
            .Left = 16
            .Text = ""
            .Tag = "S"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_W = New Label
        AddHandler Shape_W.MouseDown, AddressOf Shape_W_MouseDown
        AddHandler Shape_W.MouseMove, AddressOf Shape_W_MouseMove
        AddHandler Shape_W.MouseUp, AddressOf Shape_W_MouseUp
        Me.Controls.Add(Shape_W) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_W}) 'Neues Label einfügen
        With Shape_W
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeWE
            .Height = 7
            .Width = 7
            .Top = 515
            .Left = 24
            .Text = ""
            .Tag = "W"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        Shape_O = New Label
        AddHandler Shape_O.MouseDown, AddressOf Shape_O_MouseDown
        AddHandler Shape_O.MouseMove, AddressOf Shape_O_MouseMove
        AddHandler Shape_O.MouseUp, AddressOf Shape_O_MouseUp
        Me.Controls.Add(Shape_O) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Shape_O}) 'Neues Label einfügen
        With Shape_O
            .BackColor = Color.White
            .BorderStyle = BorderStyle.FixedSingle
            .Cursor = System.Windows.Forms.Cursors.SizeWE
            .Height = 7
            .Width = 7
            .Top = 515
            .Left = 32
            .Text = ""
            .Tag = "O"
            .AllowDrop = True
            .Visible = False 'Nach dem Kontruktor
            'Ein Label ist Transparent!
        End With

        ' The frame lines are 1-pixel black labels around the selected control; unlike the handles
        ' they are wired only for MouseMove.
        Line_Left = New Label
        AddHandler Line_Left.MouseMove, AddressOf Line1_MouseMove
        Me.Controls.Add(Line_Left) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Left}) 'Neues Label einfügen
        With Line_Left
            .BackColor = Color.Black
            .Height = 10
            ' Width 1 and Height 10 make a vertical line here; ResizeNetz later sets the length
            ' from the frame size.
            .Width = 1
            .Top = 528
            .Left = 48
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Right = New Label
        AddHandler Line_Right.MouseMove, AddressOf Line2_MouseMove
        Me.Controls.Add(Line_Right) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Right}) 'Neues Label einfügen
        With Line_Right
            .BackColor = Color.Black
            .Height = 10
            .Width = 1
            .Top = 528
            .Left = 56
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Top = New Label
        AddHandler Line_Top.MouseMove, AddressOf Line3_MouseMove
        Me.Controls.Add(Line_Top) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Top}) 'Neues Label einfügen
        With Line_Top
            .BackColor = Color.Black
            .Height = 1
            .Width = 10
            .Top = 528
            .Left = 64
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Bottom = New Label
        AddHandler Line_Bottom.MouseMove, AddressOf Line4_MouseMove
        Me.Controls.Add(Line_Bottom) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Bottom}) 'Neues Label einfügen
        With Line_Bottom
            .BackColor = Color.Black
            ' Line_Bottom starts out vertical like the side lines; ResizeNetz gives it the frame
            ' width and a height of 1, so this initial shape is replaced once the frame is drawn.
            .Height = 10
            .Width = 1
            .Top = 536
            .Left = 48
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        'Cross
        Line_Cross_N = New Label
        ' The cross lines start with zero size at the panel origin; none of the sizing methods in
        ' this class move or show them, and ResizerToFront only raises them in the z-order.
        AddHandler Line_Cross_N.MouseMove, AddressOf Line10_MouseMove
        Me.Controls.Add(Line_Cross_N) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Cross_N}) 'Neues Label einfügen
        With Line_Cross_N
            .BackColor = Color.Black
            .Height = 0
            .Width = 0
            .Top = 0
            .Left = 0
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Cross_W = New Label
        AddHandler Line_Cross_W.MouseMove, AddressOf Line11_MouseMove
        Me.Controls.Add(Line_Cross_W) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Cross_W}) 'Neues Label einfügen
        With Line_Cross_W
            .BackColor = Color.Black
            .Height = 0
            .Width = 0
            .Top = 0
            .Left = 0
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Cross_S = New Label
        AddHandler Line_Cross_S.MouseMove, AddressOf Line12_MouseMove
        Me.Controls.Add(Line_Cross_S) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Cross_S}) 'Neues Label einfügen
        With Line_Cross_S
            .BackColor = Color.Black
            .Height = 0
            .Width = 0
            .Top = 0
            .Left = 0
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        Line_Cross_O = New Label
        AddHandler Line_Cross_O.MouseMove, AddressOf Line13_MouseMove
        Me.Controls.Add(Line_Cross_O) 'Neues Label einfügen
        Panel_Window.Controls.AddRange(New Control() {Line_Cross_O}) 'Neues Label einfügen
        With Line_Cross_O
            .BackColor = Color.Black
            .Height = 0
            .Width = 0
            .Top = 0
            .Left = 0
            .Text = ""
            .Visible = False 'Nach dem Kontruktor
        End With

        ' Called only after every helper label above has been created and added to the panel.
        ReDimensioning()  'Bei Aufrufen und Veränderungen

    End Sub
    ''' <summary>
    ''' Switches the form into object-editing mode after a selection: edit commands in tool strip
    ''' and menu are enabled with Cut kept off, the active property tab is filled again, and the
    ''' object panel replaces the page setup panel.
    ''' </summary>
    Private Sub GlobalObjectSettings()

        ' The tool strip buttons and the menu items below get the same states, so both command
        ' sets always agree.
        ToolStripButton_Cut.Enabled = False
        ToolStripButton_Copy.Enabled = True
        ToolStripButton_Paste.Enabled = True
        ToolStripButton_Delete.Enabled = True
        ToolStripButton_Vordergrund.Enabled = True
        ToolStripButton_Hintergrund.Enabled = True

        MenuItem_Cut.Enabled = False
        MenuItem_Copy.Enabled = True
        MenuItem_Paste.Enabled = True
        MenuItem_Delete.Enabled = True
        MenuItem_Vordergrund.Enabled = True
        MenuItem_Hintergrund.Enabled = True

        'Nach Objektwahl Register auffüllen
        If Label_Allgemein.BackColor = Color.Gainsboro Then
            ' The tab label with a Gainsboro background counts as the active tab, and its click
            ' handler is called again to reload the fields for the selected object; only the first
            ' match in this order is refreshed, and if none is Gainsboro nothing is reloaded.
            Label_Allgemein_Click(sso, sea)
        ElseIf Label_SchriftColor.BackColor = Color.Gainsboro Then
            Label_SchriftColor_Click(sso, sea)
        ElseIf Label_Steuern.BackColor = Color.Gainsboro Then
            Label_Steuern_Click(sso, sea)
        ElseIf Label_Sonstiges.BackColor = Color.Gainsboro Then
            Label_Sonstiges_Click(sso, sea)
        End If

        ' The object panel is shown last, after its tab contents have been filled.
        P_Objekte.Visible = True
        P_Setup_Seite.Visible = False
    End Sub
    ''' <summary>
    ''' Ends a label drag: the cursor saved in mOldCursor is put back on GCIndex and the final Left
    ''' and Top go into the position text boxes. Unlike the button, picture box and combo box
    ''' versions, GCIndex stays set afterwards.
    ''' </summary>
    Private Sub TopLabel_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Cursor Resetten
        GCIndex.Cursor = mOldCursor
        'Positionswerte anzeigen
        TextBox_Obj_Left.Text = GCIndex.Left
        TextBox_Obj_Top.Text = GCIndex.Top
    End Sub
    ''' <summary>
    ''' Drags the control held in GCIndex, but only while the left button is down and either Control
    ''' is the only modifier or Scroll Lock is on; otherwise a mouse move changes nothing here.
    ''' </summary>
    Private Sub TopLabel_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' ObjectsMove runs on every mouse move while CrossCursor is set, whether or not the drag
        ' condition below holds.
        If CrossCursor Then 'Bei Bedarf das Absolute Kreuz einblenden
            Call ObjectsMove(DirectCast(Sender, Control), e)
        End If

        ' The comparison binds tighter than Or, so this reads as (ModifierKeys equals Control) Or
        ' ScrollLock; Control with Shift or Alt does not count, while Scroll Lock alone does.
        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then
            If e.Button = MouseButtons.Left Then
                ' MaxX and MaxY are the largest Left and Top that keep the control fully inside
                ' the panel; the clamps below allow one pixel beyond them, and one pixel past
                ' zero.
                MaxX = Panel_Window.Width - GCIndex.Width
                MaxY = Panel_Window.Height - GCIndex.Height

                ' e.X minus mPos.X is the pointer's shift relative to mPos, and Left moves by that
                ' amount. Example: panel width 400 and control width 100 give MaxX 300; Left 290
                ' with e.X 30 and mPos.X 10 gives 310, clamped to 301, while a result of -5
                ' becomes -1.
                Lefti = GCIndex.Left + (e.X - mPos.X)
                If Lefti < -1 Then
                    Lefti = -1
                ElseIf Lefti > MaxX + 1 Then
                    Lefti = MaxX + 1
                End If
                Topi = GCIndex.Top + (e.Y - mPos.Y)
                If Topi < -1 Then
                    Topi = -1
                ElseIf Topi > MaxY + 1 Then
                    Topi = MaxY + 1
                End If
                ' Left and Top are written only after both clamps, then the handles and frame are
                ' rebuilt from the new bounds.
                GCIndex.Left = Lefti
                GCIndex.Top = Topi

                ' ShowResizer takes top, left, height, width in that order, not left, top, width,
                ' height.
                Call ShowResizer(GCIndex.Top, GCIndex.Left, GCIndex.Height, GCIndex.Width)
                'Positionswerte anzeigen
                TextBox_Obj_Left.Text = GCIndex.Left
                TextBox_Obj_Top.Text = GCIndex.Top
                'Aktualisieren
                TextBox_Obj_Left.Refresh()
                ' These Refresh calls repaint the text boxes at once, so the coordinates update
                ' while the mouse is still moving.
                TextBox_Obj_Top.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same end-of-drag steps as for a label: cursor restored from mOldCursor, position shown,
    ''' GCIndex kept.
    ''' </summary>
    Private Sub TopTextEA_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Cursor Resetten
        GCIndex.Cursor = mOldCursor
        'Positionswerte anzeigen
        TextBox_Obj_Left.Text = GCIndex.Left
        TextBox_Obj_Top.Text = GCIndex.Top

    End Sub
    ''' <summary>
    ''' Text box counterpart of TopLabel_MouseMove, with the same condition, offset and clamp to the
    ''' panel.
    ''' </summary>
    Private Sub TopTextEA_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor Then 'Bei Bedarf das Absolute Kreuz einblenden
            Call ObjectsMove(DirectCast(Sender, Control), e)
        End If

        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then
            If e.Button = MouseButtons.Left Then
                MaxX = Panel_Window.Width - GCIndex.Width
                MaxY = Panel_Window.Height - GCIndex.Height

                Lefti = GCIndex.Left + (e.X - mPos.X)
                If Lefti < -1 Then
                    Lefti = -1
                ElseIf Lefti > MaxX + 1 Then
                    Lefti = MaxX + 1
                End If
                Topi = GCIndex.Top + (e.Y - mPos.Y)
                If Topi < -1 Then
                    Topi = -1
                ElseIf Topi > MaxY + 1 Then
                    Topi = MaxY + 1
                End If
                GCIndex.Left = Lefti
                GCIndex.Top = Topi

                Call ShowResizer(GCIndex.Top, GCIndex.Left, GCIndex.Height, GCIndex.Width)
                'Positionswerte anzeigen
                TextBox_Obj_Left.Text = GCIndex.Left
                TextBox_Obj_Top.Text = GCIndex.Top
                'Aktualisieren
                TextBox_Obj_Left.Refresh()
                TextBox_Obj_Top.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends a button drag: cursor restored, the caption kept in ButtonTextTemp written back,
    ''' position shown, and only then GCIndex cleared, since every step before reads it.
    ''' </summary>
    Private Sub TopButton_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Cursor Resetten
        GCIndex.Cursor = mOldCursor
        'Text wieder Einsetzen
        GCIndex.Text = ButtonTextTemp
        'Positionswerte anzeigen
        TextBox_Obj_Left.Text = GCIndex.Left
        TextBox_Obj_Top.Text = GCIndex.Top

        ' Clearing GCIndex ends the link between the mouse handlers and this button until a new
        ' control is assigned.
        GCIndex = Nothing

    End Sub
    ''' <summary>
    ''' Button counterpart of the drag handler; it differs from the label and text box versions only
    ''' by the extra 2 pixels taken off MaxX and MaxY.
    ''' </summary>
    Private Sub TopButton_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor Then 'Bei Bedarf das Absolute Kreuz einblenden
            Call ObjectsMove(DirectCast(Sender, Control), e)
        End If

        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then
            If e.Button = MouseButtons.Left Then
                ' With the extra 2, a 400-pixel panel and a 100-pixel-wide button give MaxX 298,
                ' so Left is capped at 299 instead of 301.
                MaxX = Panel_Window.Width - GCIndex.Width - 2
                MaxY = Panel_Window.Height - GCIndex.Height - 2

                Lefti = GCIndex.Left + (e.X - mPos.X)
                If Lefti < -1 Then
                    Lefti = -1
                ElseIf Lefti > MaxX + 1 Then
                    Lefti = MaxX + 1
                End If
                Topi = GCIndex.Top + (e.Y - mPos.Y)
                If Topi < -1 Then
                    Topi = -1
                ElseIf Topi > MaxY + 1 Then
                    Topi = MaxY + 1
                End If
                GCIndex.Left = Lefti
                GCIndex.Top = Topi

                Call ShowResizer(GCIndex.Top, GCIndex.Left, GCIndex.Height, GCIndex.Width)
                'Positionswerte anzeigen
                TextBox_Obj_Left.Text = GCIndex.Left
                TextBox_Obj_Top.Text = GCIndex.Top
                'Aktualisieren
                TextBox_Obj_Left.Refresh()
                TextBox_Obj_Top.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same as the button's MouseUp without the caption step: cursor and position, then GCIndex is
    ''' cleared.
    ''' </summary>
    Private Sub TopPictureBox_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Cursor Resetten
        GCIndex.Cursor = mOldCursor
        'Positionswerte anzeigen
        TextBox_Obj_Left.Text = GCIndex.Left
        TextBox_Obj_Top.Text = GCIndex.Top

        GCIndex = Nothing

    End Sub
    ''' <summary>
    ''' Picture box drag, with the same 2-pixel tighter limits as the button.
    ''' </summary>
    Private Sub TopPictureBox_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor Then 'Bei Bedarf das Absolute Kreuz einblenden
            Call ObjectsMove(DirectCast(Sender, Control), e)
        End If
        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then
            If e.Button = MouseButtons.Left Then
                MaxX = Panel_Window.Width - GCIndex.Width - 2
                MaxY = Panel_Window.Height - GCIndex.Height - 2

                Lefti = GCIndex.Left + (e.X - mPos.X)
                If Lefti < -1 Then
                    Lefti = -1
                ElseIf Lefti > MaxX + 1 Then
                    Lefti = MaxX + 1
                End If
                Topi = GCIndex.Top + (e.Y - mPos.Y)
                If Topi < -1 Then
                    Topi = -1
                ElseIf Topi > MaxY + 1 Then
                    Topi = MaxY + 1
                End If
                GCIndex.Left = Lefti
                GCIndex.Top = Topi

                Call ShowResizer(GCIndex.Top, GCIndex.Left, GCIndex.Height, GCIndex.Width)
                'Positionswerte anzeigen
                TextBox_Obj_Left.Text = GCIndex.Left
                TextBox_Obj_Top.Text = GCIndex.Top
                'Aktualisieren
                TextBox_Obj_Left.Refresh()
                TextBox_Obj_Top.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Combo box end of drag, identical in effect to the picture box version.
    ''' </summary>
    Private Sub TopComboBox_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Cursor Resetten
        GCIndex.Cursor = mOldCursor
        'Positionswerte anzeigen
        TextBox_Obj_Left.Text = GCIndex.Left
        TextBox_Obj_Top.Text = GCIndex.Top

        GCIndex = Nothing

    End Sub
    ''' <summary>
    ''' Combo box drag with the button's limits, but the whole move step sits in a Try block.
    ''' </summary>
    Private Sub TopComboBox_MouseMove(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor Then 'Bei Bedarf das Absolute Kreuz einblenden
            Call ObjectsMove(DirectCast(Sender, Control), e)
        End If

        If ModifierKeys = Keys.Control Or My.Computer.Keyboard.ScrollLock Then
            If e.Button = MouseButtons.Left Then
                ' Any exception while computing or applying the position is caught and dropped, so
                ' that mouse move ends where it stopped and the next move starts the step again.
                Try
                    MaxX = Panel_Window.Width - GCIndex.Width - 2
                    MaxY = Panel_Window.Height - GCIndex.Height - 2

                    Lefti = GCIndex.Left + (e.X - mPos.X)
                    If Lefti < -1 Then
                        Lefti = -1
                    ElseIf Lefti > MaxX + 1 Then
                        Lefti = MaxX + 1
                    End If
                    Topi = GCIndex.Top + (e.Y - mPos.Y)
                    If Topi < -1 Then
                        Topi = -1
                    ElseIf Topi > MaxY + 1 Then
                        Topi = MaxY + 1
                    End If
                    GCIndex.Left = Lefti
                    GCIndex.Top = Topi

                    Call ShowResizer(GCIndex.Top, GCIndex.Left, GCIndex.Height, GCIndex.Width)
                    'Positionswerte anzeigen
                    TextBox_Obj_Left.Text = GCIndex.Left
                    TextBox_Obj_Top.Text = GCIndex.Top
                    'Aktualisieren
                    TextBox_Obj_Left.Refresh()
                    TextBox_Obj_Top.Refresh()
                Catch
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts the eight handles on the border of the rectangle topz, leftz, heightz, widthz and draws
    ''' the frame through ResizeNetz. Example with top 50, left 100, width 80, height 40: NW at Top
    ''' 47, Left 97; SO at 86, 176; N at 47, 137; W at 67, 97. Visibility only changes while
    ''' ResizerActive is False, so repeated calls during a drag just move the labels.
    ''' </summary>
    Private Sub ShowResizer(ByVal topz As Integer, ByVal leftz As Integer, ByVal heightz As Integer, ByVal widthz As Integer)
        'groundmodulziffern für Resize ein aufblenden
        'leftnw,topnw
        Shape_NW.Top = topz - 3
        ' Subtracting 3 from a 7-pixel handle puts its centre pixel on the rectangle's top-left
        ' corner.
        Shape_NW.Left = leftz - 3
        'leftsw,topsw
        Shape_SW.Top = topz - 4 + heightz
        ' The far edges use minus 4 plus the size, which centres the handle on the last pixel row
        ' or column, one less than the size.
        Shape_SW.Left = leftz - 3
        'leftno,topno
        Shape_NO.Top = topz - 3
        Shape_NO.Left = leftz - 4 + widthz
        'leftso,topso
        Shape_SO.Top = topz - 4 + heightz
        Shape_SO.Left = leftz - 4 + widthz
        'leftn,topn
        Shape_N.Top = topz - 3
        ' widthz / 2 is a Double division and CInt rounds halves to even; with left 100 and width
        ' 81 the sum is 137.5 and N lands at 138.
        Shape_N.Left = CInt(leftz - 3 + (widthz / 2))
        'lefts,tops
        Shape_S.Top = topz - 4 + heightz
        Shape_S.Left = CInt(leftz - 3 + (widthz / 2))
        'leftw,topw
        Shape_W.Top = CInt(topz - 3 + (heightz / 2))
        Shape_W.Left = leftz - 3
        'lefto,topo
        Shape_O.Top = CInt(topz - 3 + (heightz / 2))
        ' Once O is placed, ResizeNetz gets the frame top as N.Top + 3, left as W.Left + 3, width
        ' O.Left - W.Left and height S.Top - N.Top; in the example that is 50, 100, 79 and 39, one
        ' pixel less than the control in each size.
        Shape_O.Left = leftz - 4 + widthz

        'Netzlinien
        ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
        'Sichtanzeiger für Handler, die sonst wirkungslos wegen Position sind.
        If ResizerActive = False Then
            ' The flag makes the handles and frame lines visible once; they stay shown until
            ' HideResizer clears it. The cross lines are not shown here.
            ResizerActive = True
            Shape_NW.Visible = True
            Shape_SW.Visible = True
            Shape_NO.Visible = True
            Shape_SO.Visible = True
            'XY Resize Labels einschalten
            Shape_N.Visible = True
            Shape_S.Visible = True
            Shape_W.Visible = True
            Shape_O.Visible = True

            'Netzlinien einfügen
            Line_Left.Visible = True
            Line_Right.Visible = True
            Line_Top.Visible = True
            Line_Bottom.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Hides all eight handles and four frame lines and clears ResizerActive, so the next
    ''' ShowResizer call shows them again; the cross lines keep their state.
    ''' </summary>
    Private Sub HideResizer()
        ResizerActive = False
        Shape_NW.Visible = False
        Shape_SW.Visible = False
        Shape_NO.Visible = False
        Shape_SO.Visible = False
        'XY Resize Labels ausschalten
        Shape_N.Visible = False
        Shape_S.Visible = False
        Shape_W.Visible = False
        Shape_O.Visible = False
        'Netzlinien ausschalten
        Line_Left.Visible = False
        Line_Right.Visible = False
        Line_Top.Visible = False
        Line_Bottom.Visible = False
    End Sub
    ''' <summary>
    ''' Each BringToFront puts a label above its siblings, so the call order sets the stacking:
    ''' frame lines lowest, handles above them, cross lines on top. Swapping the order would let
    ''' lines cover the handles.
    ''' </summary>
    Private Sub ResizerToFront()
        Line_Left.BringToFront()
        Line_Right.BringToFront()
        Line_Top.BringToFront()
        Line_Bottom.BringToFront()
        Shape_NW.BringToFront()
        Shape_SW.BringToFront()
        Shape_NO.BringToFront()
        Shape_SO.BringToFront()
        Shape_N.BringToFront()
        Shape_S.BringToFront()
        Shape_W.BringToFront()
        Shape_O.BringToFront()
        Line_Cross_N.BringToFront()
        Line_Cross_W.BringToFront()
        Line_Cross_S.BringToFront()
        Line_Cross_O.BringToFront()
    End Sub
    ''' <summary>
    ''' Draws the frame as four 1-pixel labels: vertical lines at left and left + width spanning
    ''' height, horizontal lines at top and top + height spanning width. The parameter order is top,
    ''' left, width, height.
    ''' </summary>
    Private Sub ResizeNetz(ByVal top As Integer, ByVal left As Integer, ByVal width As Integer, ByVal height As Integer)
        Line_Left.Top = top
        Line_Left.Height = height 'Größe angleichen
        Line_Left.Left = left

        Line_Right.Top = top
        Line_Right.Height = height
        ' The right line sits at left + width, so with width 79 it is 79 pixels right of the left
        ' line; the bottom line is offset by height the same way.
        Line_Right.Left = left + width

        Line_Top.Top = top
        Line_Top.Left = left
        Line_Top.Width = width

        Line_Bottom.Top = top + height
        Line_Bottom.Left = left
        Line_Bottom.Width = width

        ' Thickness is set to 1 pixel at the end; Line_Bottom is created 10 pixels high and 1
        ' wide, and these lines turn it into a horizontal 1-pixel line like Line_Top.
        Line_Left.Width = 1
        Line_Right.Width = 1
        Line_Top.Height = 1
        Line_Bottom.Height = 1
    End Sub
End Class
