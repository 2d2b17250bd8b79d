' Rebuilds the editor's page from a saved project file. The XML is loaded and flattened into one
' text of records, and each record is replayed onto the page settings or onto newly created design
' controls. Records are separated by "<br>" and hold a key and a value separated by "|=|". A
' record whose key names a control type creates that control, and the records after it apply to
' that control until the next type record. Each created control sits in a Top array slot whose
' index it shares with the matching Ext entry for its non-visual settings, and it ends up inside
' Panel_Window; afterwards the page values are applied to the panel, the side controls and the
' window title.
Imports System.Xml
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form"

    ''' <summary>
    ''' Reads the path already held in ProjectSaveFile, and prefixes graphics files and the page
    ''' list with ProjectDirectory. Controls are added next to whatever is already on the panel, in
    ''' the next free slots, and Pages fields that the file does not mention keep the values they
    ''' had before the call.
    ''' </summary>
    Private Sub OpenTVP()
        Dim XMLDoc As New XmlDocument
        Dim ZPage As String = ""
        Dim ControlIndex As Integer = -1
        ' The wait cursor and IsOpening are set back only at the end of this method, so an
        ' exception from loading or parsing leaves both as they are set here.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        IsOpening = 1
        ' The buffer is cleared so the walk below starts empty; the split that follows reads only
        ' this shared field.
        XMLstrFileData = ""

        ' XmlDocument.Load throws if the file is missing or the XML is malformed; no control has
        ' been created at that point.
        XMLDoc.Load(ProjectSaveFile)

        ' The document element is handed to XMLDurchlauf, and the records parsed below are taken
        ' from XMLstrFileData as it stands after this call.
        XMLDurchlauf(XMLDoc.DocumentElement)

        ' Example: "Page<br>PageName|=|Start<br>TextField<br>Text|=|Hallo" yields four records. A
        ' trailing "<br>" gives an empty last record, which matches no key and is ignored.
        Dim Out() As String = Split(XMLstrFileData, "<br>")

        Dim Daten() As String
        Dim Geschleift As Integer
        ' Mode of the current target: 1 page, 2 text field, 3 IO field, 4 button, 5 picture box, 6
        ' combo box. It starts at 0, so records that come before the first type record match no
        ' branch and are dropped.
        Dim VarPageOrControl As Integer
        ' Slot index of the control created by the most recent type record; every property record
        ' after it writes to this slot.
        Dim VarNewTopControl As Integer
        For Geschleift = 0 To Out.Length - 1
            ' Split always returns at least one element, so Daten(0) exists even for an empty
            ' record. A value that itself contains "|=|" splits into more than two parts, and the
            ' Length = 2 checks below then skip it.
            Daten = Split(Out(Geschleift), "|=|")
            ' Type records carry no value and only switch the target. They also pass through the
            ' property branches below, but no property key equals a type name, so nothing changes
            ' there.
            If Daten(0) = "Page" Then
                VarPageOrControl = 1
            ElseIf Daten(0) = "TextField" Then
                ' The new label takes the next free slot in TopLabel. ExtLabel at the same index
                ' receives the non-visual settings, with Used marking the slot as taken and a
                ' fresh command list.
                VarNewTopControl = NextFreeIndex(TopLabel, 0)
                TopLabel(VarNewTopControl) = New Label
                ExtLabel(VarNewTopControl).Used = True
                ExtLabel(VarNewTopControl).ControlCommandos = New ArrayList
                AddHandler TopLabel(VarNewTopControl).MouseDown, AddressOf TopLabel_MouseDown
                AddHandler TopLabel(VarNewTopControl).MouseMove, AddressOf TopLabel_MouseMove
                AddHandler TopLabel(VarNewTopControl).MouseUp, AddressOf TopLabel_MouseUp
                ' A Windows Forms control has a single parent, so the AddRange on the next line
                ' moves the label from the form into Panel_Window, where it stays.
                Me.Controls.Add(TopLabel(VarNewTopControl))
                Panel_Window.Controls.AddRange(New Control() {TopLabel(VarNewTopControl)})
                With TopLabel(VarNewTopControl)
                    .AllowDrop = True
                    ' Tag carries the slot index, which links the control back to its TopLabel and
                    ' ExtLabel entries. BringToFront places it above the controls already on the
                    ' panel.
                    .Tag = VarNewTopControl
                    .BringToFront()
                End With
                ' The tooltip shows the slot index; slot 3 gives "Textfeld_3".
                Me.ToolTip1.SetToolTip(TopLabel(VarNewTopControl), "Textfeld_" & VarNewTopControl)
                ' Mode 2 sends the following records to this label until the next type record.
                VarPageOrControl = 2
            ElseIf Daten(0) = "IOField" Then
                VarNewTopControl = NextFreeIndex(TopTextEA, 0)
                TopTextEA(VarNewTopControl) = New TextBox
                ExtTextEA(VarNewTopControl).Used = True
                ExtTextEA(VarNewTopControl).ControlCommandos = New ArrayList
                AddHandler TopTextEA(VarNewTopControl).MouseDown, AddressOf TopTextEA_MouseDown
                AddHandler TopTextEA(VarNewTopControl).MouseMove, AddressOf TopTextEA_MouseMove
                AddHandler TopTextEA(VarNewTopControl).MouseUp, AddressOf TopTextEA_MouseUp
                Me.Controls.Add(TopTextEA(VarNewTopControl))
                Panel_Window.Controls.AddRange(New Control() {TopTextEA(VarNewTopControl)})
                With TopTextEA(VarNewTopControl)
                    ' Multiline as when drawn, so the saved height is kept.
                    .Multiline = True
                    .AllowDrop = True
                    ' ReadOnly keeps the field from being typed into in the designer; its text
                    ' comes only from the "Text" record.
                    .ReadOnly = True
                    .Tag = VarNewTopControl
                    .BringToFront()
                End With
                Me.ToolTip1.SetToolTip(TopTextEA(VarNewTopControl), "EA-Feld_" & VarNewTopControl)
                VarPageOrControl = 3
            ElseIf Daten(0) = "Button" Then
                ' Buttons go through the same creation steps as text fields, using TopButton and
                ' ExtButton slots.
                VarNewTopControl = NextFreeIndex(TopButton, 0)
                TopButton(VarNewTopControl) = New Button
                ExtButton(VarNewTopControl).Used = True
                ExtButton(VarNewTopControl).ControlCommandos = New ArrayList
                AddHandler TopButton(VarNewTopControl).MouseDown, AddressOf TopButton_MouseDown
                AddHandler TopButton(VarNewTopControl).MouseMove, AddressOf TopButton_MouseMove
                AddHandler TopButton(VarNewTopControl).MouseUp, AddressOf TopButton_MouseUp
                Me.Controls.Add(TopButton(VarNewTopControl))
                Panel_Window.Controls.AddRange(New Control() {TopButton(VarNewTopControl)})
                With TopButton(VarNewTopControl)
                    .AllowDrop = True
                    .Tag = VarNewTopControl
                    .BringToFront()
                End With
                Me.ToolTip1.SetToolTip(TopButton(VarNewTopControl), "Button_" & VarNewTopControl)
                VarPageOrControl = 4
            ElseIf Daten(0) = "PictureBox" Then
                ' Picture boxes follow the same pattern, with TopPictureBox and ExtPictureBox.
                VarNewTopControl = NextFreeIndex(TopPictureBox, 0)
                TopPictureBox(VarNewTopControl) = New PictureBox
                ExtPictureBox(VarNewTopControl).Used = True
                ExtPictureBox(VarNewTopControl).ControlCommandos = New ArrayList
                AddHandler TopPictureBox(VarNewTopControl).MouseDown, AddressOf TopPictureBox_MouseDown
                AddHandler TopPictureBox(VarNewTopControl).MouseMove, AddressOf TopPictureBox_MouseMove
                AddHandler TopPictureBox(VarNewTopControl).MouseUp, AddressOf TopPictureBox_MouseUp
                Me.Controls.Add(TopPictureBox(VarNewTopControl))
                Panel_Window.Controls.AddRange(New Control() {TopPictureBox(VarNewTopControl)})
                With TopPictureBox(VarNewTopControl)
                    .AllowDrop = True
                    .Tag = VarNewTopControl
                    .BringToFront()
                End With
                Me.ToolTip1.SetToolTip(TopPictureBox(VarNewTopControl), "PictureBox_" & VarNewTopControl)
                VarPageOrControl = 5

            ElseIf Daten(0) = "ComboBox" Then
                ' The combo box is created and placed like the other controls, using TopComboBox
                ' and ExtComboBox slots.
                VarNewTopControl = NextFreeIndex(TopComboBox, 0)
                TopComboBox(VarNewTopControl) = New ComboBox
                ExtComboBox(VarNewTopControl).Used = True
                ExtComboBox(VarNewTopControl).ControlCommandos = New ArrayList
                AddHandler TopComboBox(VarNewTopControl).MouseDown, AddressOf TopComboBox_MouseDown
                AddHandler TopComboBox(VarNewTopControl).MouseMove, AddressOf TopComboBox_MouseMove
                AddHandler TopComboBox(VarNewTopControl).MouseUp, AddressOf TopComboBox_MouseUp
                Me.Controls.Add(TopComboBox(VarNewTopControl))
                Panel_Window.Controls.AddRange(New Control() {TopComboBox(VarNewTopControl)})
                With TopComboBox(VarNewTopControl)
                    .AllowDrop = True
                    .Tag = VarNewTopControl
                    .BringToFront()
                End With
                Me.ToolTip1.SetToolTip(TopComboBox(VarNewTopControl), "ComboBox_" & VarNewTopControl)
                VarPageOrControl = 6
            End If

            ' Property records are dispatched on the mode set by the last type record. Each key is
            ' used only when the record has exactly one value.
            If VarPageOrControl = 1 Then
                If Daten(0) = "PageName" And Daten.Length = 2 Then
                    Pages.PageName = Daten(1)
                    TextBox_Page_Name.Text = Daten(1)
                ElseIf Daten(0) = "Pagecolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    ' Colors are stored as "alpha|red|green|blue"; "255|0|128|255" gives an opaque
                    ' color with red 0, green 128 and blue 255. Fewer than four parts, or
                    ' non-numeric parts, throw.
                    Pages.PageColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                    ' The page color is shown both as the panel background and on the color picker
                    ' label.
                    Panel_Window.BackColor = Pages.PageColor
                    Label_Page_PickColor.BackColor = Pages.PageColor
                ElseIf Daten(0) = "BackgroundImage" And Daten.Length = 2 Then
                    ' Background image, layout and sound values are only stored here. They are
                    ' applied to the panel and the page controls after the loop, so their order in
                    ' the file does not matter.
                    Pages.BackgroundImage = Daten(1)
                ElseIf Daten(0) = "BackgroundImageLayout" And Daten.Length = 2 Then
                    Pages.BackgroundImageLayout = Daten(1)
                ElseIf Daten(0) = "BackgroundSound" And Daten.Length = 2 Then
                    Pages.BackgroundSound = Daten(1)
                ElseIf Daten(0) = "BackgroundSoundAttrib" And Daten.Length = 2 Then
                    Pages.BackgroundSoundAttrib = Daten(1)
                ElseIf Daten(0) = "PageWidth" And Daten.Length = 2 Then
                    ' Width and height are stored here as well, and the panel is resized from them
                    ' only after all records are read.
                    Pages.PageWidth = Daten(1)
                ElseIf Daten(0) = "PageHeight" And Daten.Length = 2 Then
                    Pages.PageHeight = Daten(1)
                End If

            ElseIf VarPageOrControl = 2 Then
                If Daten(0) = "Position_X" And Daten.Length = 2 Then
                    ' The string value is converted to Integer implicitly, so "120" places the
                    ' label 120 pixels from the panel's left edge; non-numeric text throws.
                    TopLabel(VarNewTopControl).Left = Daten(1)
                ElseIf Daten(0) = "Position_Y" And Daten.Length = 2 Then
                    TopLabel(VarNewTopControl).Top = Daten(1)
                ElseIf Daten(0) = "Size_X" And Daten.Length = 2 Then
                    TopLabel(VarNewTopControl).Width = Daten(1)
                ElseIf Daten(0) = "Size_Y" And Daten.Length = 2 Then
                    TopLabel(VarNewTopControl).Height = Daten(1)
                ElseIf Daten(0) = "Text" And Daten.Length = 2 Then
                    TopLabel(VarNewTopControl).Text = Daten(1)
                ElseIf Daten(0) = "Font" And Daten.Length = 2 Then
                    Dim Font() As String
                    Font = Split(Daten(1), "|")
                    ' Fonts are stored as "name|size|style|unit|charset" and passed to the Font
                    ' constructor that takes a FontStyle, a GraphicsUnit and a character set byte.
                    ' For example, "Arial|10|1|3|0" gives Arial 10 bold measured in points. CSng
                    ' reads the size using the current culture's decimal separator.
                    TopLabel(VarNewTopControl).Font = New Font(Font(0), CSng(Font(1)), CInt(Font(2)), CInt(Font(3)), CByte(Font(4)))
                ElseIf Daten(0) = "Backcolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopLabel(VarNewTopControl).BackColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "Forecolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopLabel(VarNewTopControl).ForeColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "TextAlign" And Daten.Length = 2 Then
                    ' TextAlign and BorderStyle are stored as the integer values of their enums
                    ' and converted back implicitly.
                    TopLabel(VarNewTopControl).TextAlign = CInt(Daten(1))
                ElseIf Daten(0) = "BorderStyle" And Daten.Length = 2 Then
                    TopLabel(VarNewTopControl).BorderStyle = CInt(Daten(1))
                ElseIf Daten(0) = "ToolTipText" And Daten.Length = 2 Then
                    ' From here on, values go to the ExtLabel entry and not to the label control
                    ' itself.
                    ExtLabel(VarNewTopControl).ToolTipText = Daten(1)
                ElseIf Daten(0) = "Offset_X_Var" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Offset_X_Var = Daten(1)
                ElseIf Daten(0) = "Offset_X" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Offset_X = Daten(1)
                ElseIf Daten(0) = "Offset_Y_Var" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Offset_Y_Var = Daten(1)
                ElseIf Daten(0) = "Offset_Y" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Offset_Y = Daten(1)
                ElseIf Daten(0) = "Visible_Var" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Visible_Var = Daten(1)
                ElseIf Daten(0) = "Visible" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Visible = Daten(1)
                ElseIf Daten(0) = "Visible_From" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Visible_From = Daten(1)
                ElseIf Daten(0) = "Visible_To" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Visible_To = Daten(1)
                ElseIf Daten(0) = "Backcolor_Var" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Backcolor_Var = Daten(1)
                ElseIf Daten(0) = "Forecolor_Var" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Forecolor_Var = Daten(1)
                ElseIf Daten(0) = "Backcolor_CS" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Backcolor_CS = Daten(1)
                ElseIf Daten(0) = "Forecolor_CS" And Daten.Length = 2 Then
                    ExtLabel(VarNewTopControl).Forecolor_CS = Daten(1)
                ElseIf Daten(0) = "CtrlCmd" And Daten.Length = 2 Then
                    ' Each CtrlCmd record appends one command to the list in file order;
                    ' duplicates stay as separate entries.
                    ExtLabel(VarNewTopControl).ControlCommandos.Add(Daten(1))

                End If
            ElseIf VarPageOrControl = 3 Then
                ' The IO field accepts the same keys as the text field, plus limits, field and
                ' data types, and input and output variables.
                If Daten(0) = "Position_X" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).Left = Daten(1)
                ElseIf Daten(0) = "Position_Y" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).Top = Daten(1)
                ElseIf Daten(0) = "Size_X" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).Width = Daten(1)
                ElseIf Daten(0) = "Size_Y" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).Height = Daten(1)
                ElseIf Daten(0) = "Text" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).Text = Daten(1)
                ElseIf Daten(0) = "Font" And Daten.Length = 2 Then
                    Dim Font() As String
                    Font = Split(Daten(1), "|")
                    TopTextEA(VarNewTopControl).Font = New Font(Font(0), CSng(Font(1)), CInt(Font(2)), CInt(Font(3)), CByte(Font(4)))
                ElseIf Daten(0) = "Backcolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopTextEA(VarNewTopControl).BackColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "Forecolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopTextEA(VarNewTopControl).ForeColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "TextAlign" And Daten.Length = 2 Then
                    ' TextBox.TextAlign takes HorizontalAlignment values, while labels and buttons
                    ' take ContentAlignment values, so the same stored integer means different
                    ' alignments for different control types.
                    TopTextEA(VarNewTopControl).TextAlign = CInt(Daten(1))
                ElseIf Daten(0) = "BorderStyle" And Daten.Length = 2 Then
                    TopTextEA(VarNewTopControl).BorderStyle = CInt(Daten(1))
                ElseIf Daten(0) = "ToolTipText" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).ToolTipText = Daten(1)
                ElseIf Daten(0) = "Offset_X_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Offset_X_Var = Daten(1)
                ElseIf Daten(0) = "Offset_X" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Offset_X = Daten(1)
                ElseIf Daten(0) = "Offset_Y_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Offset_Y_Var = Daten(1)
                ElseIf Daten(0) = "Offset_Y" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Offset_Y = Daten(1)
                ElseIf Daten(0) = "Visible_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Visible_Var = Daten(1)
                ElseIf Daten(0) = "Visible" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Visible = Daten(1)
                ElseIf Daten(0) = "Visible_From" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Visible_From = Daten(1)
                ElseIf Daten(0) = "Visible_To" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Visible_To = Daten(1)
                ElseIf Daten(0) = "UpperLimit" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).UpperLimit = Daten(1)
                ElseIf Daten(0) = "LowerLimit" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).LowerLimit = Daten(1)
                ElseIf Daten(0) = "FieldTyp" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).FieldTyp = Daten(1)
                ElseIf Daten(0) = "DataTyp" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).DataTyp = Daten(1)
                ElseIf Daten(0) = "Input_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Input_Var = Daten(1)
                ElseIf Daten(0) = "Output_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Output_Var = Daten(1)
                ElseIf Daten(0) = "Backcolor_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Backcolor_Var = Daten(1)
                ElseIf Daten(0) = "Forecolor_Var" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Forecolor_Var = Daten(1)
                ElseIf Daten(0) = "Backcolor_CS" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Backcolor_CS = Daten(1)
                ElseIf Daten(0) = "Forecolor_CS" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).Forecolor_CS = Daten(1)
                ElseIf Daten(0) = "CtrlCmd" And Daten.Length = 2 Then
                    ExtTextEA(VarNewTopControl).ControlCommandos.Add(Daten(1))
                End If
            ElseIf VarPageOrControl = 4 Then

                If Daten(0) = "Position_X" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).Left = Daten(1)
                ElseIf Daten(0) = "Position_Y" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).Top = Daten(1)
                ElseIf Daten(0) = "Size_X" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).Width = Daten(1)
                ElseIf Daten(0) = "Size_Y" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).Height = Daten(1)
                ElseIf Daten(0) = "Text" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).Text = Daten(1)
                ElseIf Daten(0) = "Font" And Daten.Length = 2 Then
                    Dim Font() As String
                    Font = Split(Daten(1), "|")
                    TopButton(VarNewTopControl).Font = New Font(Font(0), CSng(Font(1)), CInt(Font(2)), CInt(Font(3)), CByte(Font(4)))
                ElseIf Daten(0) = "Backcolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopButton(VarNewTopControl).BackColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "Forecolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopButton(VarNewTopControl).ForeColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "TextAlign" And Daten.Length = 2 Then
                    TopButton(VarNewTopControl).TextAlign = CInt(Daten(1))
                ElseIf Daten(0) = "BorderStyle" And Daten.Length = 2 Then
                    ' For buttons, the stored "BorderStyle" value is applied to FlatStyle, so the
                    ' number is read as a FlatStyle member.
                    TopButton(VarNewTopControl).FlatStyle = CInt(Daten(1))
                ElseIf Daten(0) = "ToolTipText" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).ToolTipText = Daten(1)
                ElseIf Daten(0) = "Offset_X_Var" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Offset_X_Var = Daten(1)
                ElseIf Daten(0) = "Offset_X" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Offset_X = Daten(1)
                ElseIf Daten(0) = "Offset_Y_Var" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Offset_Y_Var = Daten(1)
                ElseIf Daten(0) = "Offset_Y" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Offset_Y = Daten(1)
                ElseIf Daten(0) = "Visible_Var" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Visible_Var = Daten(1)
                ElseIf Daten(0) = "Visible" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Visible = Daten(1)
                ElseIf Daten(0) = "Visible_From" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Visible_From = Daten(1)
                ElseIf Daten(0) = "Visible_To" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Visible_To = Daten(1)
                ElseIf Daten(0) = "Backcolor_Var" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Backcolor_Var = Daten(1)
                ElseIf Daten(0) = "Forecolor_Var" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Forecolor_Var = Daten(1)
                ElseIf Daten(0) = "Backcolor_CS" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Backcolor_CS = Daten(1)
                ElseIf Daten(0) = "Forecolor_CS" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Forecolor_CS = Daten(1)
                ElseIf Daten(0) = "PushedText" And Daten.Length = 2 Then
                    ' PushedText and Switch are read only for buttons and go to the ExtButton
                    ' entry.
                    ExtButton(VarNewTopControl).PushedText = Daten(1)
                ElseIf Daten(0) = "Switch" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).Switch = Daten(1)
                ElseIf Daten(0) = "CtrlCmd" And Daten.Length = 2 Then
                    ExtButton(VarNewTopControl).ControlCommandos.Add(Daten(1))
                End If

            ElseIf VarPageOrControl = 5 Then

                ' Picture boxes take position, size, image, layout, back color and border keys,
                ' but no text, font or fore color keys.
                If Daten(0) = "Position_X" And Daten.Length = 2 Then
                    TopPictureBox(VarNewTopControl).Left = Daten(1)
                ElseIf Daten(0) = "Position_Y" And Daten.Length = 2 Then
                    TopPictureBox(VarNewTopControl).Top = Daten(1)
                ElseIf Daten(0) = "Size_X" And Daten.Length = 2 Then
                    TopPictureBox(VarNewTopControl).Width = Daten(1)
                ElseIf Daten(0) = "Size_Y" And Daten.Length = 2 Then
                    TopPictureBox(VarNewTopControl).Height = Daten(1)
                ElseIf Daten(0) = "BackgroundImage" And Daten.Length = 2 Then
                    ' Only the file name goes into the Ext entry. The image path joins
                    ' ProjectDirectory, SubDirectory.Graphics and the name as plain strings, so
                    ' the first two must already end in separators. A missing file leaves the box
                    ' without an image but keeps the name.
                    ExtPictureBox(VarNewTopControl).BackgroundImage = Daten(1)
                    If File.Exists(ProjectDirectory & SubDirectory.Graphics & ExtPictureBox(VarNewTopControl).BackgroundImage) = True Then
                        TopPictureBox(VarNewTopControl).BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & ExtPictureBox(VarNewTopControl).BackgroundImage, 0, 0)
                    Else
                        TopPictureBox(VarNewTopControl).BackgroundImage = Nothing
                    End If
                ElseIf Daten(0) = "BackgroundImageLayout" And Daten.Length = 2 Then
                    ' The layout integer is an ImageLayout value converted implicitly.
                    TopPictureBox(VarNewTopControl).BackgroundImageLayout = CInt(Daten(1))
                ElseIf Daten(0) = "Backcolor" And Daten.Length = 2 Then
                    Dim ColorBG() As String
                    ColorBG = Split(Daten(1), "|")
                    TopPictureBox(VarNewTopControl).BackColor = Color.FromArgb(CInt(ColorBG(0)), CInt(ColorBG(1)), CInt(ColorBG(2)), CInt(ColorBG(3)))
                ElseIf Daten(0) = "BorderStyle" And Daten.Length = 2 Then
                    TopPictureBox(VarNewTopControl).BorderStyle = CInt(Daten(1))
                ElseIf Daten(0) = "ToolTipText" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).ToolTipText = Daten(1)
                ElseIf Daten(0) = "Offset_X_Var" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Offset_X_Var = Daten(1)
                ElseIf Daten(0) = "Offset_X" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Offset_X = Daten(1)
                ElseIf Daten(0) = "Offset_Y_Var" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Offset_Y_Var = Daten(1)
                ElseIf Daten(0) = "Offset_Y" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Offset_Y = Daten(1)
                ElseIf Daten(0) = "Visible_Var" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Visible_Var = Daten(1)
                ElseIf Daten(0) = "Visible" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Visible = Daten(1)
                ElseIf Daten(0) = "Visible_From" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Visible_From = Daten(1)
                ElseIf Daten(0) = "Visible_To" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Visible_To = Daten(1)
                ElseIf Daten(0) = "Backcolor_Var" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Backcolor_Var = Daten(1)
                ElseIf Daten(0) = "Backcolor_CS" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).Backcolor_CS = Daten(1)
                ElseIf Daten(0) = "CtrlCmd" And Daten.Length = 2 Then
                    ExtPictureBox(VarNewTopControl).ControlCommandos.Add(Daten(1))
                End If
            End If
        Next

        ' The page list is refilled only when a project directory is known.
        If ProjectDirectory <> "" Then ComboboxPageFiller(ProjectDirectory)

        ' The panel size comes from the last PageWidth and PageHeight read. If the file had
        ' neither, the Pages values from before the load are used.
        Panel_Window.Width = Pages.PageWidth
        Panel_Window.Height = Pages.PageHeight
        TextBox_Seiten_Breite.Text = Pages.PageWidth
        TextBox_Seiten_Hohe.Text = Pages.PageHeight

        ' Values other than 1 and 0 leave the loop checkbox unchanged.
        If Pages.BackgroundSoundAttrib = 1 Then
            CheckBox_Page_SoundLoop.Checked = True
        ElseIf Pages.BackgroundSoundAttrib = 0 Then
            CheckBox_Page_SoundLoop.Checked = False
        End If
        ' Tile, Center and Zoom leave both the panel layout and the checkbox unchanged.
        If Pages.BackgroundImageLayout = ImageLayout.Stretch Then
            Panel_Window.BackgroundImageLayout = ImageLayout.Stretch
            CheckBox_BG_Stretch.Checked = True
        ElseIf Pages.BackgroundImageLayout = ImageLayout.None Then
            Panel_Window.BackgroundImageLayout = ImageLayout.None
            CheckBox_BG_Stretch.Checked = False
        End If
        ' An unset or empty image name clears the panel background. Otherwise the image is loaded
        ' from the same graphics folder path used for picture boxes, and the background is cleared
        ' when the file is missing.
        If Pages.BackgroundImage = Nothing Or Pages.BackgroundImage = "" Then
            Panel_Window.BackgroundImage = Nothing
        Else
            If File.Exists(ProjectDirectory & SubDirectory.Graphics & Pages.BackgroundImage) = True Then
                Panel_Window.BackgroundImage = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & Pages.BackgroundImage, 0, 0)
            Else
                Panel_Window.BackgroundImage = Nothing
            End If
        End If
        TextBox_BG_Picture.Text = Pages.BackgroundImage
        TextBox_Page_Sound.Text = Pages.BackgroundSound

        ' A document now counts as open, which enables Save As and sets IsOpenOrNew.
        MenuItem_SaveAs.Enabled = True
        IsOpenOrNew = True
        ' Called only after every loaded control has been placed and brought to front.
        ResizerToFront()

        ' Both slash kinds are treated as separators and the last part is the file name, so
        ' "proj/pages/start.xml" gives the title "TVPEdit - start.xml".
        Dim Dateiname() As String = Split(Replace(ProjectSaveFile, "/", "\"), "\")
        Me.Text = "TVPEdit - " & Dateiname(Dateiname.Length - 1)
        ' A non-empty VisuName is appended, giving a title such as "TVPEdit - start.xml [Projekt:
        ' Demo]".
        If ProjFileInfo.VisuName <> "" Then
            Me.Text = Me.Text & " [Projekt: " & ProjFileInfo.VisuName & "]"
        End If
        ' Restoring the cursor and clearing IsOpening ends the load, so IsOpening reads 1 for the
        ' whole time the controls are being created and set up.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        IsOpening = 0

    End Sub

#End Region

End Class
