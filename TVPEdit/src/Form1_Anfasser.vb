' Lets the user resize the selected control, CurrentControl, inside Panel_Window by dragging eight
' handle controls: four edge handles (Shape_N, Shape_S, Shape_W, Shape_O) and four corners that
' combine them. Each edge MouseMove clamps the new handle position and moves the handles that
' share that edge. Unless a corner drag is active, it then derives the control rectangle from the
' four edge handles, recentres the side handles with the ShapePos helpers and mirrors the result
' into the TextBox_Obj fields. A corner drag sets MultiShape and ResizeID on MouseDown, runs the
' vertical edge move and then the horizontal one, and leaves the combined resize to
' GlobalShapeControl; its MouseUp syncs the text boxes, calls ShowResizer and clears that state.
' The shared fields Topi and Lefti carry the last clamped handle position from the move handlers
' into the ShapePos helpers, and when CrossCursor is set ObjectsMove draws a crosshair through the
' cursor.
Partial Public Class Form1
Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies a rectangle to CurrentControl. Its arguments run left, top, width, height, unlike
    ''' ResizeNetz and ShowResizer, which take top before left.
    ''' </summary>
    Private Sub ResizeControl(ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
        CurrentControl.Top = top
        CurrentControl.Height = height
        CurrentControl.Left = left
        CurrentControl.Width = width
    End Sub

#Region "Form Controls"

#Region "NW Control" 'Global Object Control

    ''' <summary>
    ''' MultiShape must be set before the edge MouseDown handlers run so that the later moves skip
    ''' their own resize. ResizeID 1 tells GlobalShapeControl that neither the south nor the east
    ''' edge is being dragged.
    ''' </summary>
    Private Sub Shape_NW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MultiShape = True
        ResizeID = 1
        Shape_N_MouseDown(sender, e)
        Shape_W_MouseDown(sender, e)
    End Sub
    ''' <summary>
    ''' The vertical move must come first: while MultiShape is set it only updates Topi and the
    ''' north handles, and the west move that follows calls GlobalShapeControl, which reads both
    ''' Topi and Lefti.
    ''' </summary>
    Private Sub Shape_NW_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Shape_N_MouseMove(sender, e)
        Shape_W_MouseMove(sender, e)
    End Sub
    ''' <summary>
    ''' Copies the final bounds into the text boxes and passes them to ShowResizer in its top, left,
    ''' height, width order.
    ''' </summary>
    Private Sub Shape_NW_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
        ' Resetting both lets a later single-edge drag resize on its own again instead of
        ' deferring to GlobalShapeControl.
        ResizeID = 0
        MultiShape = False
    End Sub

#End Region

#Region "SW Control"

    ''' <summary>
    ''' ResizeID 2 marks a south-west drag, so GlobalShapeControl measures the side handles from the
    ''' south edge.
    ''' </summary>
    Private Sub Shape_SW_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MultiShape = True
        ResizeID = 2
        Shape_S_MouseDown(sender, e)
        Shape_W_MouseDown(sender, e)
    End Sub
    Private Sub Shape_SW_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Shape_S_MouseMove(sender, e)
        Shape_W_MouseMove(sender, e)
    End Sub
    Private Sub Shape_SW_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
        ResizeID = 0
        MultiShape = False
    End Sub

#End Region

#Region "NO Control"

    ''' <summary>
    ''' ResizeID 3 marks a north-east drag: the east edge is the dragged one, so GlobalShapeControl
    ''' uses ShapePosC for the north and south handles while the box is not flipped.
    ''' </summary>
    Private Sub Shape_NO_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MultiShape = True
        ResizeID = 3
        Shape_N_MouseDown(sender, e)
        Shape_O_MouseDown(sender, e)
    End Sub
    Private Sub Shape_NO_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Shape_N_MouseMove(sender, e)
        Shape_O_MouseMove(sender, e)
    End Sub
    Private Sub Shape_NO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
        ResizeID = 0
        MultiShape = False
    End Sub

#End Region

#Region "SO Control"

    ''' <summary>
    ''' ResizeID 4 is the only ID that GlobalShapeControl treats as both a south and an east drag.
    ''' </summary>
    Private Sub Shape_SO_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        MultiShape = True
        ResizeID = 4
        Shape_S_MouseDown(sender, e)
        Shape_O_MouseDown(sender, e)
    End Sub
    Private Sub Shape_SO_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Shape_S_MouseMove(sender, e)
        Shape_O_MouseMove(sender, e)
    End Sub
    Private Sub Shape_SO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
        ResizeID = 0
        MultiShape = False
    End Sub

#End Region


#Region "N Control"

    ''' <summary>
    ''' The new top is the handle's current top plus the mouse Y minus rPos_v.Y, clamped to -4
    ''' through Panel_Window.Height - 5. For example, a 300-pixel panel gives MaxY 297 and a largest
    ''' allowed top of 295.
    ''' </summary>
    Private Sub Shape_N_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim c As Control
        c = CType(sender, Control)

        ' The crosshair follows every move, even when no button is pressed.
        If CrossCursor = True Then
            ObjectsMove(c, e)
        End If
        ' Only a left-button drag moves handles; other moves just update the crosshair.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MaxY = Panel_Window.Height - 3
            Topi = c.Top + (e.Y - rPos_v.Y)
            If Topi < -4 Then
                Topi = -4
            ElseIf Topi > MaxY - 2 Then
                Topi = MaxY - 2
            End If
            ' All three north handles share one top so the top edge stays a straight row.
            Shape_N.Top = Topi
            Shape_NW.Top = Topi
            Shape_NO.Top = Topi
            ' During a corner drag this only moves handles; GlobalShapeControl, called from the
            ' horizontal move, does the resize.
            If Not (MultiShape) = True Then
                ' Handles sit 3 pixels outside the control, so its top is N.Top + 3 and its height
                ' is S.Top - N.Top + 1. For example, N.Top 47 and S.Top 147 give top 50 and height
                ' 101, while ResizeNetz gets height 100.
                If Shape_N.Top < Shape_S.Top Then
                    ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_N.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                    ' Runs after ResizeControl, so the west and east handles are placed half of
                    ' the new height below Topi.
                    ShapePosB()
                ElseIf Shape_N.Top > Shape_S.Top Then
                    ' Dragging the top edge below the bottom one flips the box: the south handles
                    ' now give the top and the north handles the bottom. When both tops are equal
                    ' neither branch runs and the control keeps its last size.
                    ResizeNetz(Shape_S.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_N.Top - Shape_S.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_S.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_N.Top + 4 - (Shape_S.Top + 3))
                    ShapePosA()
                End If
                ' A vertical drag changes only top and height, so only those two boxes are
                ' refreshed live.
                TextBox_Obj_Top.Text = CurrentControl.Top
                TextBox_Obj_Height.Text = CurrentControl.Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Edge MouseUp handlers sync all four boxes and ShowResizer but leave MultiShape and ResizeID
    ''' as they are; only the corner MouseUp handlers clear them.
    ''' </summary>
    Private Sub Shape_N_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
    End Sub

#End Region

#Region "S Control"

    ''' <summary>
    ''' Drags the bottom edge with the same clamping and the same 3-pixel handle offset as the top
    ''' edge.
    ''' </summary>
    Private Sub Shape_S_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim c As Control
        c = CType(sender, Control)

        If CrossCursor = True Then
            ObjectsMove(c, e)
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MaxY = Panel_Window.Height - 3
            ' With GroundModul.AutoSelected set, the handle top comes straight from the mouse Y
            ' minus 3 rather than from the offset against rPos_v.Y.
            If GroundModul.AutoSelected = True Then
                Topi = e.Y - 3
            Else
                Topi = c.Top + (e.Y - rPos_v.Y)
            End If

            If Topi < -4 Then
                Topi = -4
            ElseIf Topi > MaxY - 2 Then
                Topi = MaxY - 2
            End If
            Shape_S.Top = Topi
            Shape_SW.Top = Topi
            Shape_SO.Top = Topi
            If Not (MultiShape) = True Then
                If Shape_S.Top > Shape_N.Top Then
                    ' Here ShapePosA runs before ResizeControl, so the side handles are placed
                    ' using the height the control had before this move: Topi minus half of it,
                    ' plus 1.
                    ShapePosA()
                    ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_N.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                ElseIf Shape_S.Top < Shape_N.Top Then
                    ShapePosB()
                    ResizeNetz(Shape_S.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_N.Top - Shape_S.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_S.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_N.Top + 4 - (Shape_S.Top + 3))
                End If
                TextBox_Obj_Top.Text = CurrentControl.Top
                TextBox_Obj_Height.Text = CurrentControl.Height
            End If
        End If
    End Sub
    Private Sub Shape_S_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
    End Sub

#End Region

#Region "W Control"

    ''' <summary>
    ''' Drags the left edge; Lefti is clamped to -4 through Panel_Window.Width - 5, mirroring the
    ''' vertical case.
    ''' </summary>
    Private Sub Shape_W_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim c As Control
        c = CType(sender, Control)

        If CrossCursor = True Then
            ObjectsMove(c, e)
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MaxX = Panel_Window.Width - 3
            Lefti = c.Left + (e.X - rPos_h.X)
            If Lefti < -4 Then
                Lefti = -4
            ElseIf Lefti > MaxX - 2 Then
                Lefti = MaxX - 2
            End If
            Shape_W.Left = Lefti
            Shape_NW.Left = Lefti
            Shape_SW.Left = Lefti
            ' In a corner drag this is the second half of the move, so Topi is already current and
            ' GlobalShapeControl can resize on both axes at once.
            If MultiShape = True Then
                GlobalShapeControl()
            Else
                ' The control's left is W.Left + 3 and its width is O.Left - W.Left + 1. If the
                ' west handle passes the east one, the second branch swaps their roles; equal
                ' lefts leave the control unchanged.
                If Shape_W.Left < Shape_O.Left Then
                    ShapePosD()
                    ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_N.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                ElseIf Shape_W.Left > Shape_O.Left Then
                    ShapePosC()
                    ResizeNetz(Shape_N.Top + 3, Shape_O.Left + 3, Shape_W.Left - Shape_O.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_O.Left + 3, Shape_N.Top + 3, Shape_W.Left + 4 - (Shape_O.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                End If
                TextBox_Obj_Left.Text = CurrentControl.Left
                TextBox_Obj_Width.Text = CurrentControl.Width
            End If
        End If
    End Sub
    Private Sub Shape_W_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
    End Sub

#End Region

#Region "O Control"

    ''' <summary>
    ''' Drags the right edge. Like the south handle, it follows the raw mouse X minus 3 when
    ''' AutoSelected is set.
    ''' </summary>
    Private Sub Shape_O_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim c As Control
        c = CType(sender, Control)

        If CrossCursor = True Then
            ObjectsMove(c, e)
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            MaxX = Panel_Window.Width - 3
            If GroundModul.AutoSelected = True Then
                Lefti = e.X - 3
            Else
                Lefti = c.Left + (e.X - rPos_h.X)
            End If
            If Lefti < -4 Then
                Lefti = -4
            ElseIf Lefti > MaxX - 2 Then
                Lefti = MaxX - 2
            End If
            Shape_O.Left = Lefti
            Shape_SO.Left = Lefti
            Shape_NO.Left = Lefti
            If MultiShape = True Then
                GlobalShapeControl()
            Else
                If Shape_O.Left > Shape_W.Left Then
                    ShapePosC()
                    ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_W.Left + 3, Shape_N.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                ElseIf Shape_O.Left < Shape_W.Left Then
                    ShapePosD()
                    ResizeNetz(Shape_N.Top + 3, Shape_O.Left + 3, Shape_W.Left - Shape_O.Left, Shape_S.Top - Shape_N.Top)
                    ResizeControl(Shape_O.Left + 3, Shape_N.Top + 3, Shape_W.Left + 4 - (Shape_O.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
                End If
                TextBox_Obj_Left.Text = CurrentControl.Left
                TextBox_Obj_Width.Text = CurrentControl.Width

            End If
        End If
    End Sub
    Private Sub Shape_O_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Width.Text = CurrentControl.Width
        TextBox_Obj_Height.Text = CurrentControl.Height

        ShowResizer(CurrentControl.Top, CurrentControl.Left, CurrentControl.Height, CurrentControl.Width)
    End Sub

#End Region

#End Region

#Region "Object Shape Events"

    ''' <summary>
    ''' Resizes CurrentControl for a corner drag after both edge handlers have moved their handles.
    ''' The outer branches choose which handles bound the box, swapping north/south or west/east
    ''' when one has been dragged past its opposite. ResizeID then picks which ShapePos helper
    ''' recentres the side handles: 2 or 4 means the south edge is dragged, and 3 or 4 means the
    ''' east edge is. If the tops or the lefts are equal, nothing is resized and only the text boxes
    ''' refresh.
    ''' </summary>
    Private Sub GlobalShapeControl()
        If Shape_S.Top > Shape_N.Top Then

            If Shape_O.Left > Shape_W.Left Then
                ' Not flipped: for south corners (2, 4) Topi lies on the bottom edge, so ShapePosA
                ' measures upward; north corners use ShapePosB to measure downward.
                If ResizeID = 2 Or ResizeID = 4 Then
                    ShapePosA()
                Else
                    ShapePosB()
                End If
                If ResizeID = 3 Or ResizeID = 4 Then
                    ShapePosC()
                Else
                    ShapePosD()
                End If
                ResizeNetz(Shape_N.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_S.Top - Shape_N.Top)
                ResizeControl(Shape_W.Left + 3, Shape_N.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
            ElseIf Shape_O.Left < Shape_W.Left Then
                If ResizeID = 2 Or ResizeID = 4 Then
                    ShapePosA()
                Else
                    ShapePosB()
                End If
                ' Horizontally flipped: east corners now lie on the left edge, so ShapePosD
                ' measures rightward from Lefti.
                If ResizeID = 3 Or ResizeID = 4 Then
                    ShapePosD()
                Else
                    ShapePosC()
                End If
                ResizeNetz(Shape_N.Top + 3, Shape_O.Left + 3, Shape_W.Left - Shape_O.Left, Shape_S.Top - Shape_N.Top)
                ResizeControl(Shape_O.Left + 3, Shape_N.Top + 3, Shape_W.Left + 4 - (Shape_O.Left + 3), Shape_S.Top + 4 - (Shape_N.Top + 3))
            End If

        ElseIf Shape_S.Top < Shape_N.Top Then

            ' Vertically flipped: the dragged corner has crossed the opposite edge, so the A/B
            ' choice is the reverse of the unflipped case.
            If Shape_O.Left > Shape_W.Left Then
                If ResizeID = 2 Or ResizeID = 4 Then
                    ShapePosB()
                Else
                    ShapePosA()
                End If
                If ResizeID = 3 Or ResizeID = 4 Then
                    ShapePosC()
                Else
                    ShapePosD()
                End If
                ResizeNetz(Shape_S.Top + 3, Shape_W.Left + 3, Shape_O.Left - Shape_W.Left, Shape_N.Top - Shape_S.Top)
                ResizeControl(Shape_W.Left + 3, Shape_S.Top + 3, Shape_O.Left + 4 - (Shape_W.Left + 3), Shape_N.Top + 4 - (Shape_S.Top + 3))
            ElseIf Shape_O.Left < Shape_W.Left Then
                If ResizeID = 2 Or ResizeID = 4 Then
                    ShapePosB()
                Else
                    ShapePosA()
                End If
                If ResizeID = 3 Or ResizeID = 4 Then
                    ShapePosD()
                Else
                    ShapePosC()
                End If
                ResizeNetz(Shape_S.Top + 3, Shape_O.Left + 3, Shape_W.Left - Shape_O.Left, Shape_N.Top - Shape_S.Top)
                ResizeControl(Shape_O.Left + 3, Shape_S.Top + 3, Shape_W.Left + 4 - (Shape_O.Left + 3), Shape_N.Top + 4 - (Shape_S.Top + 3))
            End If
        End If
        ' A corner drag can change any of the four values, so all boxes are refreshed.
        TextBox_Obj_Top.Text = CurrentControl.Top
        TextBox_Obj_Height.Text = CurrentControl.Height
        TextBox_Obj_Left.Text = CurrentControl.Left
        TextBox_Obj_Width.Text = CurrentControl.Width
    End Sub


    ''' <summary>
    ''' Places the west and east handles for a dragged bottom edge. The / operator yields a Double
    ''' that is rounded back to Integer on assignment; with Topi 147 and height 101 the result is
    ''' 147 - 50.5 + 1 = 97.5, stored as 98.
    ''' </summary>
    Private Sub ShapePosA()
        Shape_W.Top = Topi - (CurrentControl.Height / 2) + 1
        Shape_O.Top = Topi - (CurrentControl.Height / 2) + 1
    End Sub
    ''' <summary>
    ''' Counterpart for a dragged top edge: half the height below Topi, without the +1.
    ''' </summary>
    Private Sub ShapePosB()
        Shape_W.Top = Topi + (CurrentControl.Height / 2)
        Shape_O.Top = Topi + (CurrentControl.Height / 2)
    End Sub
    ''' <summary>
    ''' Places the north and south handles half the control width left of Lefti, plus 1, for a
    ''' dragged right edge.
    ''' </summary>
    Private Sub ShapePosC()
        Shape_N.Left = Lefti - (CurrentControl.Width / 2) + 1
        Shape_S.Left = Lefti - (CurrentControl.Width / 2) + 1
    End Sub
    ''' <summary>
    ''' Places them half the width right of Lefti, for a dragged left edge.
    ''' </summary>
    Private Sub ShapePosD()
        Shape_N.Left = Lefti + (CurrentControl.Width / 2)
        Shape_S.Left = Lefti + (CurrentControl.Width / 2)
    End Sub

#End Region

#Region "Lines"

    ''' <summary>
    ''' Converts the mouse position from the sender's coordinates to its parent's by adding c.Left
    ''' and c.Top. It then stretches four one-pixel lines from the panel edges to that point.
    ''' </summary>
    Private Sub ObjectsMove(ByVal c As Control, ByVal e As System.Windows.Forms.MouseEventArgs)
        Line_Cross_N.Left = c.Left + e.X
        Line_Cross_N.Top = 0
        Line_Cross_N.Height = c.Top + e.Y
        Line_Cross_N.Width = 1

        Line_Cross_W.Top = c.Top + e.Y
        Line_Cross_W.Left = 0
        Line_Cross_W.Width = c.Left + e.X
        Line_Cross_W.Height = 1

        ' The south and east lines start one pixel past the cursor and stop two pixels short of
        ' the panel edge. For example, a 400-wide panel with the cursor at x 150 gives
        ' Line_Cross_O a left of 151 and a width of 248.
        Line_Cross_S.Left = c.Left + e.X
        Line_Cross_S.Top = c.Top + e.Y + 1
        Line_Cross_S.Height = Panel_Window.Height - 2 - (c.Top + e.Y)
        Line_Cross_S.Width = 1

        Line_Cross_O.Top = c.Top + e.Y
        Line_Cross_O.Left = c.Left + e.X + 1
        Line_Cross_O.Width = Panel_Window.Width - 2 - (c.Left + e.X)
        Line_Cross_O.Height = 1

    End Sub

    ''' <summary>
    ''' Passes mouse movement over these controls to ObjectsMove so the crosshair keeps tracking
    ''' while the cursor is over them; each sender's own position is used for the coordinate
    ''' conversion.
    ''' </summary>
    Private Sub Line1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

    Private Sub Line13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CrossCursor = True Then
            Dim c As Control
            c = CType(sender, Control)
            ObjectsMove(c, e)
        End If
    End Sub

#End Region

End Class
