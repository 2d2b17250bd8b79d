' Routes mouse and keyboard events from runtime-created labels, text boxes and buttons to command
' strings and PLC writes. Each control's Tag is an index into a matching extension array
' (ExtLabel, ExtTextEA, ExtButton), checked against NextFreeIndex before use. Mouse handlers scan
' that entry's ControlCommandos, split each entry on " | " and pass those whose first field names
' the current event to SteuernCommando. MouseUp handlers then call SteuernLastCommand. The text
' box KeyPress handler checks each keystroke against the data type of the bound variable and sends
' the typed value to the PLC when Enter is pressed.
Imports System.Runtime.InteropServices


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Label"
    ''' <summary>
    ''' Runs the label's "Loslassen" commands on mouse release, then calls SteuernLastCommand once
    ''' after the scan, whether or not any command matched.
    ''' </summary>
    Private Sub TopLabel_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The control's Tag carries its index into TopLabel and ExtLabel, so every lookup below
        ' goes through it.
        Dim Sender_Control As Control = Sender

        ' Indices at or above NextFreeIndex(TopLabel) are not in use; e.g. with a next free index
        ' of 3, tags 0 to 2 pass and tag 3 returns before ExtLabel is read.
        If Sender_Control.Tag > NextFreeIndex(TopLabel) - 1 Then Exit Sub

        ' Every command string is scanned and more than one entry may match, so one event can run
        ' several commands in list order.
        For count As Integer = 0 To ExtLabel(Sender_Control.Tag).ControlCommandos.Count - 1
            ' An empty string ends the list, so any entries stored after the first blank slot are
            ' never run.
            If ExtLabel(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            ' The first field of the split entry is the event name and the whole array goes to
            ' SteuernCommando; e.g. "Loslassen | x | y" gives three fields with "Loslassen" at
            ' index 0.
            Dim ControlCommando() As String = Split(ExtLabel(Sender_Control.Tag).ControlCommandos(count), " | ")
            ' Only entries whose event field is exactly "Loslassen" run here; the other label
            ' handlers use the same scan with their own event names.
            If ControlCommando(0) = "Loslassen" Then SteuernCommando(ControlCommando)
        Next

        SteuernLastCommand()

    End Sub

    'MouseEvent
    Private Sub TopLabel_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        ' Same index guard as the release handler, so a label whose tag is not yet allocated
        ' ignores the click.
        If Sender_Control.Tag > NextFreeIndex(TopLabel) - 1 Then Exit Sub

        For count As Integer = 0 To ExtLabel(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtLabel(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtLabel(Sender_Control.Tag).ControlCommandos(count), " | ")
            ' Only "Klicken" entries run, and no SteuernLastCommand call follows, unlike the
            ' release handler.
            If ControlCommando(0) = "Klicken" Then SteuernCommando(ControlCommando)
        Next

    End Sub

    'MouseEvent
    Private Sub TopLabel_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        If Sender_Control.Tag > NextFreeIndex(TopLabel) - 1 Then Exit Sub

        For count As Integer = 0 To ExtLabel(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtLabel(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtLabel(Sender_Control.Tag).ControlCommandos(count), " | ")
            ' A double click runs only entries marked "Doppelklick"; the separate click handler
            ' scans the list for "Klicken" on its own.
            If ControlCommando(0) = "Doppelklick" Then SteuernCommando(ControlCommando)
        Next

    End Sub

    'MouseEvent
    Private Sub TopLabel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        If Sender_Control.Tag > NextFreeIndex(TopLabel) - 1 Then Exit Sub

        For count As Integer = 0 To ExtLabel(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtLabel(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtLabel(Sender_Control.Tag).ControlCommandos(count), " | ")
            ' Hover runs entries marked "Überfliegen" from the same command list.
            If ControlCommando(0) = "Überfliegen" Then SteuernCommando(ControlCommando)
        Next

    End Sub

#End Region

#Region "TextEA"

    'MouseEvent
    Private Sub TopTextEA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender


    End Sub

    ''' <summary>
    ''' Calls SteuernLastCommand on every release over a text box, with no index check and no
    ''' command scan.
    ''' </summary>
    Private Sub TopTextEA_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim Sender_Control As Control = Sender

        SteuernLastCommand()

    End Sub

    'MouseEvent
    Private Sub TopTextEA_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender


    End Sub

    'MouseEvent
    Private Sub TopTextEA_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender


    End Sub

    'MouseEvent
    Private Sub TopTextEA_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        ' The guard uses NextFreeIndex(TopTextEA) because text box tags index ExtTextEA rather
        ' than the label arrays.
        If Sender_Control.Tag > NextFreeIndex(TopTextEA) - 1 Then Exit Sub

        For count As Integer = 0 To ExtTextEA(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtTextEA(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtTextEA(Sender_Control.Tag).ControlCommandos(count), " | ")
            If ControlCommando(0) = "Überfliegen" Then SteuernCommando(ControlCommando)
        Next

    End Sub

    Private Sub TopTextEA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Sender_Control As Control = sender
    End Sub


    ''' <summary>
    ''' Filters each keystroke by the Tag_Typ of the variable named in Input_Var: backspace always
    ''' passes, Enter writes the current text to the PLC, and other keys are kept only if they fit
    ''' the type. Setting e.KeyChar to "" discards the key.
    ''' </summary>
    Private Sub TopTextEA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim Sender_Control As TextBox = sender

        ' A text box with no Input_Var has no target variable, so all typing is refused.
        If ExtTextEA(Sender_Control.Tag).Input_Var = "" Then
            e.KeyChar = ""
            Exit Sub
        End If

        ' SendingVar is looked up by the Input_Var name and cast to Tag_ReadWrite_Struct; its
        ' fields give the PLC, area, address, bit and length used by every branch below.
        With CType(SendingVar(ExtTextEA(Sender_Control.Tag).Input_Var), Tag_ReadWrite_Struct)
            Select Case .Tag_Typ
                ' Without a type the field cannot be validated, so every key is refused.
                Case ""
                    e.KeyChar = ""
                Case "Boolean"

                    Select Case Asc(e.KeyChar)
                        ' Backspace (8) has no check in any branch and reaches the text box
                        ' unchanged.
                        Case 8
                            'BackSpace
                        Case 13
                            ' The write happens only while the PLC reports a connection; otherwise
                            ' Enter still sets LabelInfo and moves focus, but nothing is sent.
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' CByte turns the text "0" or "1" into the bit value passed to
                                ' writeBitLND together with the bit number.
                                Modul_LND.writeBitLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, .Tag_Bit, CByte(Sender_Control.Text))
                            End If
                            ' The status text is built as PLC id, area plus area number, then
                            ' address.bit and the typed value.
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & "." & .Tag_Bit & " = " & Sender_Control.Text & ")"
                            ' Moving focus to Panel_Window takes the cursor out of the text box
                            ' once the value has been sent.
                            Panel_Window.Focus()
                        Case 48, 49
                            ' When text is selected, the range checks are skipped because the key
                            ' replaces the selection rather than appending to it.
                            If Sender_Control.SelectionLength <= 0 Then
                                ' The candidate value is the current text with the new digit
                                ' appended at the end, whatever the caret position; "1" followed
                                ' by "1" gives 11 > 1 and is refused.
                                If CInt(Sender_Control.Text + CStr(e.KeyChar)) > 1 Then
                                    e.KeyChar = ""
                                End If
                                ' Any digit typed into a non-empty box is refused, so without a
                                ' selection the field holds a single 0 or 1.
                                If Sender_Control.Text <> "" Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select

                Case "Byte"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                Modul_LND.writeByteLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, CByte(Sender_Control.Text))
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        Case 48 To 57
                            If Sender_Control.SelectionLength <= 0 Then
                                ' Byte range check: text "25" plus key "6" gives 256 > 255, so the
                                ' 6 is dropped, while "25" plus "5" gives 255 and is kept.
                                If CInt(Sender_Control.Text + CStr(e.KeyChar)) > 255 Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "Word"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                Modul_LND.writeIntLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, CInt(Sender_Control.Text))
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        Case 48 To 57
                            If Sender_Control.SelectionLength <= 0 Then
                                ' Word values are limited to 0 to 65535, and no minus sign is
                                ' accepted, so negative input cannot be typed.
                                If CInt(Sender_Control.Text + CStr(e.KeyChar)) > 65535 Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "DWord"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' The DWord value is converted with CDbl before being passed to
                                ' writeDintLND.
                                Modul_LND.writeDintLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, CDbl(Sender_Control.Text))
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        ' Key 45 is the minus sign; with no selection it is accepted only while
                        ' the box is still empty.
                        Case 45
                            If Sender_Control.SelectionLength <= 0 Then     'Minuszeichen
                                If Sender_Control.Text <> "" Then           'Nur bei erstem Zeichen erlauben
                                    e.KeyChar = ""
                                End If
                            End If
                        Case 48 To 57
                            If Sender_Control.SelectionLength <= 0 Then
                                ' The candidate is parsed as Long; any result below zero is
                                ' refused, so after a leading "-" the digit "5" forms -5 and is
                                ' dropped.
                                If CLng(Sender_Control.Text + CStr(e.KeyChar)) < 0 Then
                                    e.KeyChar = ""
                                End If
                                ' The upper limit 4294967295 fits in a Long, so the comparison
                                ' itself cannot overflow for values in range.
                                If CLng(Sender_Control.Text + CStr(e.KeyChar)) > 4294967295 Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "Integer"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' Integer shares the writeIntLND call with Word; only the accepted
                                ' range differs.
                                Modul_LND.writeIntLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, CInt(Sender_Control.Text))
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        Case 45
                            If Sender_Control.SelectionLength <= 0 Then     'Minuszeichen
                                If Sender_Control.Text <> "" Then           'Nur bei erstem Zeichen erlauben
                                    e.KeyChar = ""
                                End If
                            End If
                        Case 48 To 57
                            If Sender_Control.SelectionLength <= 0 Then
                                ' Integer range is -32768 to 32767; e.g. "3276" plus "8" gives
                                ' 32768 and is refused, while "-3276" plus "8" gives -32768 and is
                                ' kept.
                                If CInt(Sender_Control.Text + CStr(e.KeyChar)) < -32768 Then
                                    e.KeyChar = ""
                                End If
                                If CInt(Sender_Control.Text + CStr(e.KeyChar)) > 32767 Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "DInteger"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' DInteger converts the text with CInt, while DWord above uses
                                ' CDbl, before calling the same writeDintLND.
                                Modul_LND.writeDintLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, CInt(Sender_Control.Text))
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        Case 45
                            If Sender_Control.SelectionLength <= 0 Then     'Minuszeichen
                                If Sender_Control.Text <> "" Then           'Nur bei erstem Zeichen erlauben
                                    e.KeyChar = ""
                                End If
                            End If
                        Case 48 To 57
                            If Sender_Control.SelectionLength <= 0 Then
                                ' Both limits are checked on a Long parse so that values just
                                ' outside the 32-bit range can be compared; "214748364" plus "8"
                                ' gives 2147483648 and is refused.
                                If CLng(Sender_Control.Text + CStr(e.KeyChar)) < -2147483648 Then
                                    e.KeyChar = ""
                                End If
                                If CLng(Sender_Control.Text + CStr(e.KeyChar)) > 2147483647 Then
                                    e.KeyChar = ""
                                End If
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "Real"

                    ' Every key is refused for Real, so such a box cannot be edited from the
                    ' keyboard.
                    e.KeyChar = ""

                Case "String"

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' Tag_Loop is passed as the length argument with the text to
                                ' writeStringLND.
                                Modul_LND.writeStringLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, .Tag_Loop, Sender_Control.Text)
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        ' Only printable ASCII characters, space (32) through tilde (126), can be
                        ' typed into string fields.
                        Case 32 To 126
                            ' The key is kept while the selection length is at most Tag_Loop; the
                            ' empty Then branch leaves it unchanged.
                            If Sender_Control.SelectionLength <= .Tag_Loop Then
                            Else
                                e.KeyChar = ""
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select


                Case "Char" 'Autokonvertierung in String

                    Select Case Asc(e.KeyChar)
                        Case 8
                            'BackSpace
                        Case 13
                            If PLC(.PLC_ID).Status.Connected = True Then
                                ' Char fields use the same key rules as String but write through
                                ' writeCharLND, with Tag_Loop again as the length.
                                Modul_LND.writeCharLND(.PLC_ID, .Tag_Area, .Tag_AreaNumber, .Tag_Adress, .Tag_Loop, Sender_Control.Text)
                            End If
                            LabelInfo = "PLC-send(" & .PLC_ID & " | " & .Tag_Area & .Tag_AreaNumber & " | " & .Tag_Adress & " = " & Sender_Control.Text & ")"
                            Panel_Window.Focus()
                        Case 32 To 126
                            If Sender_Control.SelectionLength <= .Tag_Loop Then
                            Else
                                e.KeyChar = ""
                            End If
                        Case Else
                            e.KeyChar = ""
                    End Select
            End Select
        End With

    End Sub

#End Region

#Region "Button"


    'MouseEvent
    Private Sub TopButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        ' Same index guard as the labels, using NextFreeIndex(TopButton) for button tags.
        If Sender_Control.Tag > NextFreeIndex(TopButton) - 1 Then Exit Sub

        ' The caption is saved in the form field ButtonPressText so MouseUp can restore it; one
        ' field serves all buttons, so the restore relies on this press and its release belonging
        ' to the same button.
        ButtonPressText = TopButton(Sender_Control.Tag).Text
        ' The pushed caption is shown only when PushedText is set; otherwise the button keeps its
        ' caption while held.
        If ExtButton(Sender_Control.Tag).PushedText <> "" Then TopButton(Sender_Control.Tag).Text = ExtButton(Sender_Control.Tag).PushedText
        For count As Integer = 0 To ExtButton(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtButton(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtButton(Sender_Control.Tag).ControlCommandos(count), " | ")
            If ControlCommando(0) = "Drücken" Then SteuernCommando(ControlCommando)
        Next

    End Sub


    ''' <summary>
    ''' On release the saved caption is put back, "Loslassen" commands run, and SteuernLastCommand
    ''' is called once at the end.
    ''' </summary>
    Private Sub TopButton_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim Sender_Control As Control = Sender

        If Sender_Control.Tag > NextFreeIndex(TopButton) - 1 Then Exit Sub

        ' Restores the caption even when no PushedText was shown, which rewrites the same text
        ' saved in MouseDown.
        TopButton(Sender_Control.Tag).Text = ButtonPressText
        For count As Integer = 0 To ExtButton(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtButton(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtButton(Sender_Control.Tag).ControlCommandos(count), " | ")
            If ControlCommando(0) = "Loslassen" Then SteuernCommando(ControlCommando)
        Next

        ' SteuernLastCommand runs after the release commands, mirroring the label release handler.
        SteuernLastCommand()

    End Sub

    'MouseEvent
    Private Sub TopButton_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        ' A button click runs only "Klicken" entries and, unlike release, does not touch the
        ' caption.
        If Sender_Control.Tag > NextFreeIndex(TopButton) - 1 Then Exit Sub

        For count As Integer = 0 To ExtButton(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtButton(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtButton(Sender_Control.Tag).ControlCommandos(count), " | ")
            If ControlCommando(0) = "Klicken" Then SteuernCommando(ControlCommando)
        Next

    End Sub

    'MouseEvent
    Private Sub TopButton_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'Sender_Control zuweisen
        Dim Sender_Control As Control = sender

        ' Double click runs "Doppelklick" entries; the click handler also fires for the same
        ' gesture and runs its own "Klicken" entries.
        If Sender_Control.Tag > NextFreeIndex(TopButton) - 1 Then Exit Sub

        For count As Integer = 0 To ExtButton(Sender_Control.Tag).ControlCommandos.Count - 1
            If ExtButton(Sender_Control.Tag).ControlCommandos(count) = "" Then Exit For
            Dim ControlCommando() As String = Split(ExtButton(Sender_Control.Tag).ControlCommandos(count), " | ")
            If ControlCommando(0) = "Doppelklick" Then SteuernCommando(ControlCommando)
        Next

    End Sub

#End Region

End Class
