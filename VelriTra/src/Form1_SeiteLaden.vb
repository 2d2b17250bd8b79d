' Builds one runtime page from a page XML file. XMLDurchlauf flattens the document into the shared
' string XMLstrFileData, which is split into entries of the form name or name|=|value. OpenTVP
' reads those entries twice: first it counts labels, text boxes and buttons so ReDimensioning can
' size the control arrays, then it creates each control and applies the values that follow its
' header entry. Each control in TopLabel, TopTextEA or TopButton is paired with extra settings in
' ExtLabel, ExtTextEA or ExtButton at the same index, and the control's Tag holds that index. Once
' the controls exist, it starts the two background workers and sets the form, panel, background
' image and sound from the Pages values.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PageFile goes straight to XmlDocument.Load, so a missing or malformed file throws there
    ''' before any control is touched. Entries are applied strictly in file order: a property entry
    ''' affects whichever element header came last before it.
    ''' </summary>
    Private Sub OpenTVP(ByVal PageFile As String)

        ' The three counters start at zero and are raised only in the first pass; they are handed
        ' to ReDimensioning before any control is created.
        Dim AnzahlTextfields As Integer
        Dim AnzahlIOFields As Integer
        Dim AnzahlButtons As Integer
        Dim StartPosiLabel As Integer
        Dim StartPosiTextEA As Integer
        Dim StartPosiButton As Integer

        ' Holds the flattened document, one entry per "<br>"-separated piece.
        Dim XMLelement_Array() As String
        ' One entry split at "|=|": element 0 is the entry name, element 1 its value when there is
        ' one.
        Dim XMLZeile_Array() As String
        Dim aufrufdeszaehlers As Integer
        ' Parser state for the second pass: 1 page settings, 2 label, 3 text box, 4 button, 0
        ' ignore the values of an unknown element. It keeps its value across entries until another
        ' recognized header changes it.
        Dim switch As Integer
        Dim XmlPage As New System.Xml.XmlDocument
        Dim xmlStr As String
        ' Slot of the control currently being filled. It is -1 until the first control header, and
        ' afterwards it stays at the most recently created control's slot.
        Dim NewIndex As Integer
        ' Reused for every "|"-separated value, not only colors: four channels for a color entry,
        ' five parts for a Font entry.
        Dim BuildedColor() As String

        xmlStr = ""
        NewIndex = -1

        ' Wait cursor for the whole load; it is set back to default at the very end.
        Cursor.Current = Cursors.WaitCursor

        ' The shared buffer is reset before XMLDurchlauf fills it from the document element. This
        ' method reads it only after that call.
        XMLstrFileData = ""
        ' With no resolver, the loader does not fetch external DTDs or entities referenced by the
        ' page file.
        XmlPage.XmlResolver = Nothing
        XmlPage.Load(PageFile)

        ' XMLDurchlauf walks the tree from the root and leaves its result in XMLstrFileData, which
        ' the Split below consumes.
        XMLDurchlauf(XmlPage.DocumentElement)

        ' Split always returns at least one element, and so does the inner split at "|=|".
        ' Indexing element 0 of an entry therefore never fails, even for an empty entry.
        XMLelement_Array = Split(XMLstrFileData, "<br>")

        ' The first pass only counts header entries; nothing is created yet.
        For aufrufdeszaehlers = 0 To XMLelement_Array.Length - 1
            XMLZeile_Array = Split(XMLelement_Array(aufrufdeszaehlers), "|=|")

            '---- Felder zählen, dass Array muss richtig dimensioniert werden
            If XMLZeile_Array(0) = "TextField" Then
                AnzahlTextfields += 1
            ElseIf XMLZeile_Array(0) = "IOField" Then
                AnzahlIOFields += 1
            ElseIf XMLZeile_Array(0) = "Button" Then
                AnzahlButtons += 1
            End If
        Next

        ' Receives the counts before any slot is filled. For example, a page with two TextField,
        ' one IOField and three Button headers passes 2, 1 and 3.
        ReDimensioning(AnzahlTextfields, AnzahlIOFields, AnzahlButtons)
        ' Das Panel legt sein Fenster vor den Elementen an; sonst bleibt unter Mono ein Element, dessen
        ' Fenster der ToolTip vorher anlegt, außerhalb des Panels (unsichtbar).
        Dim PanelFenster As IntPtr = Panel_Window.Handle

        '----- Array füllen
        For aufrufdeszaehlers = 0 To XMLelement_Array.Length - 1
            ' In the second pass, each entry either starts a new element or sets a value on the
            ' current one.
            XMLZeile_Array = Split(XMLelement_Array(aufrufdeszaehlers), "|=|")

            ' A header entry also flows into the state dispatch below. Its own name matches no
            ' property key there, so it only changes the state.
            If XMLZeile_Array(0) = "Page" Then
                '------- Page feststellen
                switch = 1

            ElseIf XMLZeile_Array(0) = "TextField" Then
                '------- TextField feststellen
                NewIndex = NextFreeIndex(TopLabel)

                ' NextFreeIndex picks the slot, and the new Label replaces whatever reference that
                ' slot held.
                TopLabel(NewIndex) = New Label

                ' Each slot gets its own list, so CtrlCmd entries are collected only for the
                ' element they follow.
                ExtLabel(NewIndex).ControlCommandos = New ArrayList

                ' Mouse events of all labels go to the same form handlers; the slot number reaches
                ' them through the Tag set below.
                AddHandler TopLabel(NewIndex).MouseDown, AddressOf Me.TopLabel_MouseDown
                AddHandler TopLabel(NewIndex).MouseHover, AddressOf Me.TopLabel_MouseHover
                AddHandler TopLabel(NewIndex).MouseUp, AddressOf Me.TopLabel_MouseUp
                AddHandler TopLabel(NewIndex).MouseClick, AddressOf Me.TopLabel_MouseClick
                AddHandler TopLabel(NewIndex).MouseDoubleClick, AddressOf Me.TopLabel_MouseDoubleClick

                ' Adding the label to Me.Controls and then to Panel_Window moves it, because a
                ' WinForms control has one parent. It ends up inside the panel, whose handle was
                ' already created above.
                Me.Controls.Add(TopLabel(NewIndex))
                Panel_Window.Controls.AddRange(New Control() {TopLabel(NewIndex)})

                With TopLabel(NewIndex)
                    ' Tag stores the slot, so code that holds only the control can find its
                    ' ExtLabel entry.
                    .Tag = NewIndex
                    .BringToFront()
                    ' Hidden at creation; only a Visible entry with value 0 shows it while
                    ' loading.
                    .Visible = False
                End With

                ' Following entries now apply to this label until the next header.
                switch = 2

            ElseIf XMLZeile_Array(0) = "IOField" Then
                '------- IOField feststellen
                NewIndex = NextFreeIndex(TopTextEA)

                ' Text box headers follow the same steps as labels, using the TopTextEA and
                ' ExtTextEA arrays.
                TopTextEA(NewIndex) = New TextBox

                ExtTextEA(NewIndex).ControlCommandos = New ArrayList

                AddHandler TopTextEA(NewIndex).MouseDown, AddressOf Me.TopTextEA_MouseDown
                AddHandler TopTextEA(NewIndex).MouseHover, AddressOf Me.TopTextEA_MouseHover
                AddHandler TopTextEA(NewIndex).MouseUp, AddressOf Me.TopTextEA_MouseUp
                AddHandler TopTextEA(NewIndex).MouseClick, AddressOf Me.TopTextEA_MouseClick
                AddHandler TopTextEA(NewIndex).MouseDoubleClick, AddressOf Me.TopTextEA_MouseDoubleClick
                AddHandler TopTextEA(NewIndex).TextChanged, AddressOf Me.TopTextEA_TextChanged
                AddHandler TopTextEA(NewIndex).KeyPress, AddressOf Me.TopTextEA_KeyPress

                ' As with labels, the text box ends up as a child of Panel_Window after the second
                ' Add.
                Me.Controls.Add(TopTextEA(NewIndex))
                Panel_Window.Controls.AddRange(New Control() {TopTextEA(NewIndex)})
                With TopTextEA(NewIndex)
                    .Tag = NewIndex
                    .BringToFront()
                    .Visible = False
                End With

                ' Following entries now apply to this text box until the next header.
                switch = 3

            ElseIf XMLZeile_Array(0) = "Button" Then
                '------- Button feststellen
                NewIndex = NextFreeIndex(TopButton)

                ' Button headers follow the same steps, using the TopButton and ExtButton arrays.
                TopButton(NewIndex) = New Button

                ExtButton(NewIndex).ControlCommandos = New ArrayList

                AddHandler TopButton(NewIndex).MouseDown, AddressOf Me.TopButton_MouseDown
                AddHandler TopButton(NewIndex).MouseHover, AddressOf Me.TopButton_MouseHover
                AddHandler TopButton(NewIndex).MouseUp, AddressOf Me.TopButton_MouseUp
                AddHandler TopButton(NewIndex).MouseClick, AddressOf Me.TopButton_MouseClick
                AddHandler TopButton(NewIndex).MouseDoubleClick, AddressOf Me.TopButton_MouseDoubleClick

                ' As with labels, the button ends up as a child of Panel_Window after the second
                ' Add.
                Me.Controls.Add(TopButton(NewIndex))
                Panel_Window.Controls.AddRange(New Control() {TopButton(NewIndex)})

                With TopButton(NewIndex)
                    .Tag = NewIndex
                    .BringToFront()
                    .Visible = False
                End With

                ' Following entries now apply to this button until the next header.
                switch = 4

            ElseIf XMLZeile_Array.Length = 1 AndAlso XmlPage.DocumentElement.Item(XMLZeile_Array(0)) IsNot Nothing Then
                ' Ein Element, das die Runtime nicht kennt (z.B. PictureBox): seine Werte bleiben liegen
                switch = 0
            End If

            ' Every branch below matches a property name and requires exactly two parts. Entries
            ' without a value, or with a further "|=|" inside the value, are therefore ignored.
            ' With switch at 0 no branch runs. A single-part entry that is neither a known header
            ' nor a child of the root leaves switch unchanged.
            If switch = 1 Then

                If XMLZeile_Array(0) = "PageName" And XMLZeile_Array.Length = 2 Then
                    ' Pages is not reset in this method, so a page property missing from the file
                    ' keeps the value it already had.
                    Pages.PageName = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Pagecolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ' FromArgb takes alpha, red, green and blue, each converted from a string
                    ' part. For example, "255|0|128|255" gives an opaque color with red 0, green
                    ' 128 and blue 255. Fewer than four parts raise an index error, and values
                    ' outside 0–255 make FromArgb throw.
                    Pages.PageColor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    ' The panel color is applied at once, while the image and sound are handled
                    ' after all entries are read.
                    Panel_Window.BackColor = Pages.PageColor

                ElseIf XMLZeile_Array(0) = "BackgroundImage" And XMLZeile_Array.Length = 2 Then
                    ' Only the file name is stored here; after the loop it is combined with
                    ' ProjectDirectory and SubDirectory.Graphics.
                    Pages.BackgroundImage = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "BackgroundImageLayout" And XMLZeile_Array.Length = 2 Then
                    ' Stored as read and assigned to the panel's BackgroundImageLayout after the
                    ' loop.
                    Pages.BackgroundImageLayout = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "BackgroundSound" And XMLZeile_Array.Length = 2 Then
                    ' Only the file name is stored; after the loop it is looked up under
                    ' SubDirectory.Sounds.
                    Pages.BackgroundSound = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "BackgroundSoundAttrib" And XMLZeile_Array.Length = 2 Then
                    ' Converted to Boolean only when sndplay is called after the loop.
                    Pages.BackgroundSoundAttrib = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "PageWidth" And XMLZeile_Array.Length = 2 Then
                    ' Stored only; the form and panel are sized from BalRes below, not from
                    ' PageWidth or PageHeight.
                    Pages.PageWidth = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "PageHeight" And XMLZeile_Array.Length = 2 Then
                    Pages.PageHeight = XMLZeile_Array(1)
                End If

            ElseIf switch = 2 Then

                If XMLZeile_Array(0) = "Position_X" And XMLZeile_Array.Length = 2 Then
                    ' The value string converts implicitly to Integer. A non-numeric value throws
                    ' InvalidCastException, and the same holds for the other size and position
                    ' keys.
                    TopLabel(NewIndex).Left = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Position_Y" And XMLZeile_Array.Length = 2 Then
                    TopLabel(NewIndex).Top = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_X" And XMLZeile_Array.Length = 2 Then
                    TopLabel(NewIndex).Width = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_Y" And XMLZeile_Array.Length = 2 Then
                    TopLabel(NewIndex).Height = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Text" And XMLZeile_Array.Length = 2 Then
                    TopLabel(NewIndex).Text = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Font" And XMLZeile_Array.Length = 2 Then
                    '------- Font: name | size | style | gunit | gcharset
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ' The value has five parts: font name, size, FontStyle number, GraphicsUnit
                    ' number and character set. For example, "Arial|10|1|3|0" gives 10-point Bold
                    ' Arial with character set 0.
                    TopLabel(NewIndex).Font = New Font(BuildedColor(0), CType(BuildedColor(1), Single), CType(BuildedColor(2), FontStyle), CType(BuildedColor(3), System.Drawing.GraphicsUnit), CType(BuildedColor(4), Byte))

                ElseIf XMLZeile_Array(0) = "Backcolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ' The default color is kept in ExtLabel as well as applied, so a stored base
                    ' value exists apart from the control's current BackColor.
                    ExtLabel(NewIndex).DefaultBackcolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopLabel(NewIndex).BackColor = ExtLabel(NewIndex).DefaultBackcolor

                ElseIf XMLZeile_Array(0) = "Forecolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ExtLabel(NewIndex).DefaultForecolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopLabel(NewIndex).ForeColor = ExtLabel(NewIndex).DefaultForecolor

                ElseIf XMLZeile_Array(0) = "TextAlign" And XMLZeile_Array.Length = 2 Then
                    ' The number is cast to ContentAlignment, whose values are bit flags, such as
                    ' 1 for TopLeft or 32 for MiddleCenter.
                    TopLabel(NewIndex).TextAlign = CType(XMLZeile_Array(1), System.Drawing.ContentAlignment)

                ElseIf XMLZeile_Array(0) = "BorderStyle" And XMLZeile_Array.Length = 2 Then
                    ' The number is cast to BorderStyle: 0 None, 1 FixedSingle, 2 Fixed3D.
                    TopLabel(NewIndex).BorderStyle = CType(XMLZeile_Array(1), BorderStyle)

                ElseIf XMLZeile_Array(0) = "ToolTipText" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).ToolTipText = XMLZeile_Array(1)
                    Me.ToolTip1.SetToolTip(TopLabel(NewIndex), XMLZeile_Array(1))

                ElseIf XMLZeile_Array(0) = "Offset_X_Var" And XMLZeile_Array.Length = 2 Then
                    ' The offset, visibility-range and color variable settings are only stored on
                    ' ExtLabel; this method does not apply them to the control.
                    ExtLabel(NewIndex).Offset_X_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_X" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Offset_X = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y_Var" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Offset_Y_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Offset_Y = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_Var" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Visible_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Visible = XMLZeile_Array(1)

                    ' Compared after storing: any value other than 0 leaves the label hidden after
                    ' loading.
                    If ExtLabel(NewIndex).Visible = 0 Then
                        TopLabel(NewIndex).Visible = True
                    End If

                ElseIf XMLZeile_Array(0) = "Visible_From" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Visible_From = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_To" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Visible_To = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Backcolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Forecolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Backcolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtLabel(NewIndex).Forecolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "CtrlCmd" And XMLZeile_Array.Length = 2 Then
                    ' Each CtrlCmd entry is appended, so several commands keep their file order.
                    ExtLabel(NewIndex).ControlCommandos.Add(XMLZeile_Array(1))

                End If

            ElseIf switch = 3 Then

                ' The text box keys and conversions mirror the label branch, with added limits,
                ' field and data types, and input/output variable names.
                If XMLZeile_Array(0) = "Position_X" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).Left = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Position_Y" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).Top = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_X" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).Width = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_Y" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).Height = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Text" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).Text = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Font" And XMLZeile_Array.Length = 2 Then
                    '------- Font: name | size | style | gunit | gcharset
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    TopTextEA(NewIndex).Font = New Font(BuildedColor(0), CType(BuildedColor(1), Single), CType(BuildedColor(2), FontStyle), CType(BuildedColor(3), System.Drawing.GraphicsUnit), CType(BuildedColor(4), Byte))

                ElseIf XMLZeile_Array(0) = "Backcolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ExtTextEA(NewIndex).DefaultBackcolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopTextEA(NewIndex).BackColor = ExtTextEA(NewIndex).DefaultBackcolor

                ElseIf XMLZeile_Array(0) = "Forecolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ExtTextEA(NewIndex).DefaultForecolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopTextEA(NewIndex).ForeColor = ExtTextEA(NewIndex).DefaultForecolor

                ElseIf XMLZeile_Array(0) = "TextAlign" And XMLZeile_Array.Length = 2 Then
                    ' Text boxes take HorizontalAlignment (0 Left, 1 Right, 2 Center), so the same
                    ' numbers give different alignments than for labels.
                    TopTextEA(NewIndex).TextAlign = CType(XMLZeile_Array(1), System.Windows.Forms.HorizontalAlignment)

                ElseIf XMLZeile_Array(0) = "BorderStyle" And XMLZeile_Array.Length = 2 Then
                    TopTextEA(NewIndex).BorderStyle = CType(XMLZeile_Array(1), BorderStyle)

                ElseIf XMLZeile_Array(0) = "ToolTipText" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).ToolTipText = XMLZeile_Array(1)
                    Me.ToolTip1.SetToolTip(TopTextEA(NewIndex), XMLZeile_Array(1))

                ElseIf XMLZeile_Array(0) = "Offset_X_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Offset_X_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_X" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Offset_X = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Offset_Y_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Offset_Y = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Visible_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Visible = XMLZeile_Array(1)

                    ' Any value other than 0 leaves the text box hidden after loading.
                    If ExtTextEA(NewIndex).Visible = 0 Then
                        TopTextEA(NewIndex).Visible = True
                    End If

                ElseIf XMLZeile_Array(0) = "Visible_From" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Visible_From = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_To" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Visible_To = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Backcolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Forecolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Backcolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Forecolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "UpperLimit" And XMLZeile_Array.Length = 2 Then
                    ' Limits, types and variable names are stored as given; nothing in this method
                    ' checks them.
                    ExtTextEA(NewIndex).UpperLimit = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "LowerLimit" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).LowerLimit = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "FieldTyp" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).FieldTyp = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "DataTyp" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).DataTyp = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Input_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Input_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Output_Var" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).Output_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "CtrlCmd" And XMLZeile_Array.Length = 2 Then
                    ExtTextEA(NewIndex).ControlCommandos.Add(XMLZeile_Array(1))

                End If

            ElseIf switch = 4 Then

                ' The button keys and conversions mirror the label branch, with added PushedText
                ' and Switch keys.
                If XMLZeile_Array(0) = "Position_X" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).Left = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Position_Y" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).Top = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_X" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).Width = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Size_Y" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).Height = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Text" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).Text = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Font" And XMLZeile_Array.Length = 2 Then
                    '------- Font: name | size | style | gunit | gcharset
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    TopButton(NewIndex).Font = New Font(BuildedColor(0), CType(BuildedColor(1), Single), CType(BuildedColor(2), FontStyle), CType(BuildedColor(3), System.Drawing.GraphicsUnit), CType(BuildedColor(4), Byte))

                ElseIf XMLZeile_Array(0) = "Backcolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ExtButton(NewIndex).DefaultBackcolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopButton(NewIndex).BackColor = ExtButton(NewIndex).DefaultBackcolor

                ElseIf XMLZeile_Array(0) = "Forecolor" And XMLZeile_Array.Length = 2 Then
                    '------- Vorbereiten colorcodes aufbereiten  
                    BuildedColor = Split(XMLZeile_Array(1), "|")
                    ExtButton(NewIndex).DefaultForecolor = Color.FromArgb(BuildedColor(0), BuildedColor(1), BuildedColor(2), BuildedColor(3))
                    TopButton(NewIndex).ForeColor = ExtButton(NewIndex).DefaultForecolor

                ElseIf XMLZeile_Array(0) = "TextAlign" And XMLZeile_Array.Length = 2 Then
                    TopButton(NewIndex).TextAlign = CType(XMLZeile_Array(1), System.Drawing.ContentAlignment)

                ElseIf XMLZeile_Array(0) = "BorderStyle" And XMLZeile_Array.Length = 2 Then
                    ' For buttons, the BorderStyle key sets FlatStyle instead: 0 Flat, 1 Popup, 2
                    ' Standard, 3 System.
                    TopButton(NewIndex).FlatStyle = CType(XMLZeile_Array(1), FlatStyle)

                ElseIf XMLZeile_Array(0) = "ToolTipText" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).ToolTipText = XMLZeile_Array(1)
                    Me.ToolTip1.SetToolTip(TopButton(NewIndex), XMLZeile_Array(1))

                ElseIf XMLZeile_Array(0) = "Offset_X_Var" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Offset_X_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_X" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Offset_X = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y_Var" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Offset_Y_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Offset_Y" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Offset_Y = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_Var" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Visible_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Visible = XMLZeile_Array(1)

                    ' Any value other than 0 leaves the button hidden after loading.
                    If ExtButton(NewIndex).Visible = 0 Then
                        TopButton(NewIndex).Visible = True
                    End If

                ElseIf XMLZeile_Array(0) = "Visible_From" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Visible_From = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Visible_To" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Visible_To = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Backcolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_Var" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Forecolor_Var = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Backcolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Backcolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Forecolor_CS" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).Forecolor_CS = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "PushedText" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).PushedText = XMLZeile_Array(1)

                ElseIf XMLZeile_Array(0) = "Switch" And XMLZeile_Array.Length = 2 Then
                    ' The Boolean cast accepts "True" or "False" and numeric strings, where 0
                    ' gives False; other text throws.
                    ExtButton(NewIndex).Switch = CType(XMLZeile_Array(1), Boolean)

                ElseIf XMLZeile_Array(0) = "CtrlCmd" And XMLZeile_Array.Length = 2 Then
                    ExtButton(NewIndex).ControlCommandos.Add(XMLZeile_Array(1))

                End If
            End If
        Next

        '------ Startet Hintergrund Worker zum Lesen und Senden der Variablen
        Me.BGWorker_ReadVars.RunWorkerAsync()
        ' RunWorkerAsync throws InvalidOperationException if a worker is still busy, so both
        ' workers must be idle when a page is opened.
        Me.BGWorker_SendVars.RunWorkerAsync()

        ' The form and panel take BalRes regardless of the page's own width and height entries.
        Me.Size = BalRes
        Panel_Window.Size = BalRes

        If ProjFileInfo.Fullscreen = True Then
            ' In fullscreen the form is centered on the primary screen; "/" yields a Double that
            ' is rounded to Integer on assignment. For example, a screen width of 1920 and a form
            ' width of 1024 give 960 − 512 = 448.
            Me.Left = (Screen.PrimaryScreen.Bounds.Size.Width / 2) - (Me.Width / 2)
            Me.Top = (Screen.PrimaryScreen.Bounds.Size.Height / 2) - (Me.Height / 2)

        Else
            ' Outside fullscreen, the form's Left is the negative of Blackground's Left minus 3,
            ' and Top is fixed at 15. For example, Blackground.Left = 100 gives Left = −103.
            Me.Left = (0 - Blackground.Left) - 3
            Me.Top = 15

        End If

        'Seite Scrollbars entfernen
        Panel_Window.AutoScroll = False

        '------ Hintergrundbild festlegen   
        Panel_Window.BackgroundImageLayout = Pages.BackgroundImageLayout

        ' In VB, comparing a string with Nothing using = is also true for an empty string, so
        ' either test alone covers both cases.
        If Pages.BackgroundImage = Nothing Or Pages.BackgroundImage = "" Then
            ' A page without an image name clears any image left from the previous page.
            Panel_Window.BackgroundImage = Nothing

        Else
            If IO.File.Exists(ProjectDirectory & SubDirectory.Graphics & Pages.BackgroundImage) = True Then
                ' The full path is built from ProjectDirectory, SubDirectory.Graphics and the
                ' stored name, then loaded through bildanzeigen.
                Panel_Window.BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & Pages.BackgroundImage, 0, 0)
            Else
                ' A missing file only sets LabelInfo; the panel keeps whatever background image it
                ' already had.
                LabelInfo = "GrafikDatei nicht gefunden. (" & ProjectDirectory & SubDirectory.Graphics & Pages.BackgroundImage & ")"
            End If
        End If

        '------ Hintergundsound
        If Pages.BackgroundSound = Nothing Or Pages.BackgroundSound = "" Then
            ' A page without a sound stops the sound group "Gruppe 0".
            sndstop("Gruppe 0")
        Else
            If IO.File.Exists(ProjectDirectory & SubDirectory.Sounds & Pages.BackgroundSound) = True Then
                ' BackgroundSoundAttrib is converted to Boolean here; an empty or non-Boolean text
                ' throws InvalidCastException.
                sndplay("Gruppe 0", ProjectDirectory & SubDirectory.Sounds & Pages.BackgroundSound, CType(Pages.BackgroundSoundAttrib, Boolean))

            Else
                ' A missing sound file only sets LabelInfo; the sound group is neither started nor
                ' stopped.
                LabelInfo = "SoundDatei nicht gefunden. (" & ProjectDirectory & SubDirectory.Sounds & Pages.BackgroundSound & ")"
            End If
        End If

        ' The panel is shown only after all controls, the image and the sound are set up.
        Panel_Window.Visible = True

        TopMost = False

        '------- Cursor aktivieren
        Cursor.Current = Cursors.Default

    End Sub

End Class
