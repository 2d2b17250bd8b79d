' Serializes the page open in the editor into an XML page file at ProjectSaveFile, keeping the
' previous file in the temp folder so it can be rolled back. SaveTVP first moves any existing file
' aside. It then builds one XmlDocument whose root holds a Page element followed by one element
' per live control. Each control element is read from the TopLabel, TopTextEA, TopButton or
' TopPictureBox array together with the GroundModul.Ext* entry at the same index. After
' XmlDocument.Save succeeds it updates the window title and clears the form-level SaveOverWrite
' flag, which the catch block reads to decide whether to restore the moved file.
Imports System.Xml
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "TVP Projekdatei speichern"
    ''' <summary>
    ''' Writes the whole page in one pass and reads only form state: ProjectSaveFile, Pages,
    ''' ProjFileInfo, the four control arrays and their GroundModul counterparts. The output order
    ''' is fixed: Page first, then all TextField, then IOField, then Button, then PictureBox
    ''' elements, each group in ascending array index. Exceptions raised inside the Try end in a
    ''' message box and are not rethrown. Only failures in the backup steps before the Try, or in
    ''' the restore steps inside the catch, reach the caller.
    ''' </summary>
    Private Sub SaveTVP(ByVal Type As Boolean)
        ' The wait cursor is set back to Cursors.Default at the end of the successful Try and in
        ' every branch of the catch block.
        Cursor.Current = Cursors.WaitCursor

        ' Before anything is built, an existing page file is moved to one fixed backup,
        ' $$tvp$$.tmp in the temp folder. From then until the save succeeds, the page file does not
        ' exist on disk, and the catch block moves the backup back. These steps sit outside the
        ' Try, so an exception while deleting or moving goes to the caller and nothing is restored.
        If System.IO.File.Exists(ProjectSaveFile) = True Then
            ' A leftover backup must be deleted first because File.Move throws when its
            ' destination already exists. The backup from an earlier successful save is never
            ' removed on that path, so from the second save onward this check normally finds it.
            If System.IO.File.Exists(System.IO.Path.GetTempPath() & "$$tvp$$.tmp") = True Then
                System.IO.File.Delete(System.IO.Path.GetTempPath() & "$$tvp$$.tmp")
            End If

            If System.IO.File.Exists(ProjectSaveFile) Then
                System.IO.File.Move(ProjectSaveFile, System.IO.Path.GetTempPath() & "$$tvp$$.tmp")
            End If

            ' The flag is set only after the move has completed, so True in the catch block means
            ' the previous file was moved to the temp folder. When no page file existed, this
            ' assignment is skipped and the flag keeps its value.
            SaveOverWrite = True
        End If

        Try
            ' NodeCtr is reused as the index of all four control loops. The counter restarts at 0
            ' in each loop, so no value carries over between them.
            Dim NodeCtr As Integer
            Dim strSplitStr() As String
            ' The whole tree is built in memory, and nothing is written to disk until Save near
            ' the end of the Try. An exception while building therefore leaves no new file at
            ' ProjectSaveFile, only the moved backup.
            Dim XmlDocTVPSource As New XmlDocument

            ' Holds the eight children of the Page element, in slots 0 to 7, matching the order
            ' they are appended below.
            Dim XmlElement(0 To 7) As XmlElement
            ' Each per-control scratch array has 31 slots. TextField uses 24 of them, IOField 30,
            ' Button 26 and PictureBox 20. Every used slot gets a fresh element at the start of
            ' each control's pass, so no element is shared between two controls. A property at
            ' index 31 or higher would need a larger bound.
            Dim XmlElement_Label(0 To 30) As XmlElement
            Dim XmlElement_Textfield(0 To 30) As XmlElement
            Dim XmlElement_Button(0 To 30) As XmlElement
            Dim XmlElement_PictureBox(0 To 30) As XmlElement
            Dim XmlElement_MatrixLED(0 To 30) As XmlElement

            'Baum erstellen
            ' XmlDocument.Save also uses the ISO-8859-1 encoding from this declaration when it
            ' writes to a path.
            XmlDocTVPSource.LoadXml("<?xml version='1.0' encoding=""ISO-8859-1""?><BriroLix_Pagefile/>")

            ' Page groups the page-wide settings. Every control element is created separately and
            ' added to the root, not to Page.
            Dim xmlNodeTVPSource_Page As XmlElement = XmlDocTVPSource.CreateElement("Page")

            'Allgemeine Seiteninformationen speichern
            XmlElement(0) = XmlDocTVPSource.CreateElement("PageName")
            XmlElement(1) = XmlDocTVPSource.CreateElement("Pagecolor")
            XmlElement(2) = XmlDocTVPSource.CreateElement("BackgroundImage")
            XmlElement(3) = XmlDocTVPSource.CreateElement("BackgroundImageLayout")
            XmlElement(4) = XmlDocTVPSource.CreateElement("BackgroundSound")
            XmlElement(5) = XmlDocTVPSource.CreateElement("BackgroundSoundAttrib")
            XmlElement(6) = XmlDocTVPSource.CreateElement("PageWidth")
            XmlElement(7) = XmlDocTVPSource.CreateElement("PageHeight")

            'Werte zuweisen
            Dim XmlNodeValue As XmlText = XmlDocTVPSource.CreateTextNode(Pages.PageName)
            ' The text node variable is only a holder. Each CreateTextNode call returns a new
            ' node, so reassigning the variable does not change nodes already appended.
            XmlElement(0).AppendChild(XmlNodeValue)
            ' A color is stored as four decimal byte values joined by "|" in the order alpha, red,
            ' green, blue. Opaque white, for example, becomes "255|255|255|255". Every Backcolor
            ' and Forecolor element below uses the same layout.
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.PageColor.A & "|" & Pages.PageColor.R & "|" & Pages.PageColor.G & "|" & Pages.PageColor.B)
            XmlElement(1).AppendChild(XmlNodeValue)
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.BackgroundImage)
            XmlElement(2).AppendChild(XmlNodeValue)
            ' Non-string values are converted to text by Visual Basic's implicit conversion.
            ' Numbers are written in decimal, and an enumeration value is written as its
            ' underlying number, not its name.
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.BackgroundImageLayout)
            XmlElement(3).AppendChild(XmlNodeValue)
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.BackgroundSound)
            XmlElement(4).AppendChild(XmlNodeValue)
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.BackgroundSoundAttrib)
            XmlElement(5).AppendChild(XmlNodeValue)
            ' Width and height are written the same way as the other page values, as plain text of
            ' whatever Pages holds, with no unit or suffix.
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.PageWidth)
            XmlElement(6).AppendChild(XmlNodeValue)
            XmlNodeValue = XmlDocTVPSource.CreateTextNode(Pages.PageHeight)
            XmlElement(7).AppendChild(XmlNodeValue)

            ' The AppendChild order, not the creation order above, fixes the order of Page's
            ' children in the file. Swapping two of these lines swaps the two elements in the
            ' output.
            xmlNodeTVPSource_Page.AppendChild(XmlElement(0))            '"PageName"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(1))            '"Pagecolor"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(2))            '"BackgroundImage"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(3))            '"BackgroundImageLayout"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(4))            '"BackgroundSound"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(5))            '"BackgroundSoundAttrib"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(6))            '"PageWidth"
            xmlNodeTVPSource_Page.AppendChild(XmlElement(7))            '"PageHeight"

            ' Page is appended first, so it is always the first child of BriroLix_Pagefile. The
            ' variable is reused below for each control element. Those elements become siblings of
            ' Page under the root, not children of it.
            XmlDocTVPSource.DocumentElement.AppendChild(xmlNodeTVPSource_Page)

            'TextFields
            For NodeCtr = 0 To GroundModul.NextFreeIndex(TopLabel, 0) - 1

                ' The loop covers indices 0 to one less than NextFreeIndex(TopLabel, 0). If that
                ' call returns 0, the body never runs and the file has no TextField element. A
                ' control tagged "remove" is skipped without an element, so elements are packed
                ' and their position no longer matches the array index. A control without that
                ' tag, including one with no Tag at all, is written.
                If CStr(TopLabel(NodeCtr).Tag) = "remove" Then
                    Continue For
                End If

                ' Despite its name, the variable now holds the new TextField element. The Page
                ' element built above is already in the tree and is not affected by this
                ' reassignment.
                xmlNodeTVPSource_Page = XmlDocTVPSource.CreateElement("TextField")

                XmlElement_Label(0) = XmlDocTVPSource.CreateElement("Position_X")
                XmlElement_Label(1) = XmlDocTVPSource.CreateElement("Position_Y")
                XmlElement_Label(2) = XmlDocTVPSource.CreateElement("Size_X")
                XmlElement_Label(3) = XmlDocTVPSource.CreateElement("Size_Y")
                XmlElement_Label(4) = XmlDocTVPSource.CreateElement("Text")
                XmlElement_Label(5) = XmlDocTVPSource.CreateElement("Font")
                XmlElement_Label(6) = XmlDocTVPSource.CreateElement("Backcolor")
                XmlElement_Label(7) = XmlDocTVPSource.CreateElement("Forecolor")
                XmlElement_Label(8) = XmlDocTVPSource.CreateElement("TextAlign")
                XmlElement_Label(9) = XmlDocTVPSource.CreateElement("BorderStyle")
                XmlElement_Label(10) = XmlDocTVPSource.CreateElement("ToolTipText")
                XmlElement_Label(11) = XmlDocTVPSource.CreateElement("Offset_X_Var")
                XmlElement_Label(12) = XmlDocTVPSource.CreateElement("Offset_X")
                XmlElement_Label(13) = XmlDocTVPSource.CreateElement("Offset_Y_Var")
                XmlElement_Label(14) = XmlDocTVPSource.CreateElement("Offset_Y")
                XmlElement_Label(15) = XmlDocTVPSource.CreateElement("Visible_Var")
                XmlElement_Label(16) = XmlDocTVPSource.CreateElement("Visible")
                XmlElement_Label(17) = XmlDocTVPSource.CreateElement("Visible_From")
                XmlElement_Label(18) = XmlDocTVPSource.CreateElement("Visible_To")
                XmlElement_Label(19) = XmlDocTVPSource.CreateElement("Backcolor_Var")
                XmlElement_Label(20) = XmlDocTVPSource.CreateElement("Forecolor_Var")
                XmlElement_Label(21) = XmlDocTVPSource.CreateElement("Backcolor_CS")
                XmlElement_Label(22) = XmlDocTVPSource.CreateElement("Forecolor_CS")
                XmlElement_Label(23) = XmlDocTVPSource.CreateElement("ControlCommandos")

                ' This append, and the repeated one after each command, only place
                ' ControlCommandos temporarily. AppendChild moves a node that already has a
                ' parent. The append into the TextField further down therefore takes it out of the
                ' root, and in the saved file it appears only as the last child of its TextField.
                XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Label(23))

                ' With Count 0 the bounds are 0 To -1, which Visual Basic accepts as an empty
                ' array, and the loop below does not run. With Count 3 the array has slots 0, 1
                ' and 2, and three CtrlCmd elements are made. GroundModul.ExtLabel is indexed with
                ' the same NodeCtr as TopLabel, so both arrays must describe the same control at
                ' each index.
                Dim XmlElement_CtrlCmd(0 To (GroundModul.ExtLabel(NodeCtr).ControlCommandos.Count - 1)) As XmlElement
                Dim CmdCtr As Integer

                ' Commands are written in list order, one CtrlCmd element each, holding the
                ' command entry converted to text.
                For CmdCtr = 0 To GroundModul.ExtLabel(NodeCtr).ControlCommandos.Count - 1
                    XmlElement_CtrlCmd(CmdCtr) = XmlDocTVPSource.CreateElement("CtrlCmd")
                    XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).ControlCommandos(CmdCtr))
                    XmlElement_CtrlCmd(CmdCtr).AppendChild(XmlNodeValue)
                    XmlElement_Label(23).AppendChild(XmlElement_CtrlCmd(CmdCtr))
                    ' Each pass moves ControlCommandos to the end of the root's children again.
                    ' Its final place is still decided by the append into the TextField below.
                    XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Label(23))
                Next

                'Werte zuweisen
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Left)
                ' Left, Top, Width and Height are read from the control, so positions are relative
                ' to the control's parent and sizes are those shown in the editor at the moment of
                ' saving.
                XmlElement_Label(0).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Top)
                XmlElement_Label(1).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Width)
                XmlElement_Label(2).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Height)
                XmlElement_Label(3).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Text)
                XmlElement_Label(4).AppendChild(XmlNodeValue)
                ' Font is one string of five "|"-separated parts: name, size, style, unit and GDI
                ' character set. Size is a Single converted with the current culture, so 8.25 is
                ' written as "8,25" under a German culture and "8.25" under an English one. Style
                ' and unit appear as numbers: bold italic is 3, and GraphicsUnit.Point is 3. A "|"
                ' inside the font name would add an extra field.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).Font.Name & "|" & _
                                                              TopLabel(NodeCtr).Font.Size & "|" & _
                                                              TopLabel(NodeCtr).Font.Style & "|" & _
                                                              TopLabel(NodeCtr).Font.Unit & "|" & _
                                                              TopLabel(NodeCtr).Font.GdiCharSet)
                XmlElement_Label(5).AppendChild(XmlNodeValue)
                ' Back and fore colors use the same alpha, red, green, blue layout as Pagecolor,
                ' read from the control's current BackColor and ForeColor.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).BackColor.A & "|" & _
                                                              TopLabel(NodeCtr).BackColor.R & "|" & _
                                                              TopLabel(NodeCtr).BackColor.G & "|" & _
                                                              TopLabel(NodeCtr).BackColor.B)
                XmlElement_Label(6).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).ForeColor.A & "|" & _
                                                              TopLabel(NodeCtr).ForeColor.R & "|" & _
                                                              TopLabel(NodeCtr).ForeColor.G & "|" & _
                                                              TopLabel(NodeCtr).ForeColor.B)
                XmlElement_Label(7).AppendChild(XmlNodeValue)
                ' Any enumeration value passed here is written as its underlying number, so the
                ' stored value depends on the numeric values of the enumeration members, not on
                ' their names.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).TextAlign)
                XmlElement_Label(8).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopLabel(NodeCtr).BorderStyle)
                XmlElement_Label(9).AppendChild(XmlNodeValue)
                ' From here on every value is read from GroundModul.ExtLabel at the same index
                ' rather than from the control. These cover the tooltip, the offsets and the
                ' variables linked to them, visibility and its range, and the color variables and
                ' their CS values.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).ToolTipText)
                XmlElement_Label(10).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Offset_X_Var)
                XmlElement_Label(11).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Offset_X)
                XmlElement_Label(12).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Offset_Y_Var)
                XmlElement_Label(13).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Offset_Y)
                XmlElement_Label(14).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Visible_Var)
                XmlElement_Label(15).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Visible)
                XmlElement_Label(16).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Visible_From)
                XmlElement_Label(17).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Visible_To)
                XmlElement_Label(18).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Backcolor_Var)
                XmlElement_Label(19).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Forecolor_Var)
                XmlElement_Label(20).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Backcolor_CS)
                XmlElement_Label(21).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtLabel(NodeCtr).Forecolor_CS)
                XmlElement_Label(22).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode("")
                XmlElement_Label(23).AppendChild(XmlNodeValue)

                ' Only this AppendChild sequence defines the order of a TextField's children.
                ' Moving a line changes where that value appears in the file, even though the
                ' element arrays keep their indices.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(0))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(1))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(2))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(3))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(4))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(5))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(6))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(7))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(8))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(9))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(10))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(11))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(12))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(13))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(14))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(15))              'Visible_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(16))              'Visible
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(17))              'Visible_From

                ' Visible_To follows Visible_From, completing the visibility group before the
                ' color variables.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(18))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(19))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(20))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(21))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(22))
                ' Appending ControlCommandos here removes it from the root, where it was placed
                ' earlier, and makes it the last child of this TextField.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Label(23))

                ' The finished TextField is added after Page and every element written so far, so
                ' elements in the file appear in loop order.
                XmlDocTVPSource.DocumentElement.AppendChild(xmlNodeTVPSource_Page)

            Next NodeCtr

            'TextFields für EA
            For NodeCtr = 0 To GroundModul.NextFreeIndex(TopTextEA, 0) - 1

                ' IOField elements follow the same scheme as TextField, but read TopTextEA with
                ' GroundModul.ExtTextEA at the same index. Skipped "remove" controls and an empty
                ' range behave exactly as in the TextField loop.
                If CStr(TopTextEA(NodeCtr).Tag) = "remove" Then
                    Continue For
                End If

                ' An IOField has 30 children. The first 23 match TextField from Position_X to
                ' Forecolor_CS, followed by UpperLimit, LowerLimit, FieldTyp, DataTyp, Input_Var,
                ' Output_Var and finally ControlCommandos.
                xmlNodeTVPSource_Page = XmlDocTVPSource.CreateElement("IOField")

                XmlElement_Textfield(0) = XmlDocTVPSource.CreateElement("Position_X")
                XmlElement_Textfield(1) = XmlDocTVPSource.CreateElement("Position_Y")
                XmlElement_Textfield(2) = XmlDocTVPSource.CreateElement("Size_X")
                XmlElement_Textfield(3) = XmlDocTVPSource.CreateElement("Size_Y")
                XmlElement_Textfield(4) = XmlDocTVPSource.CreateElement("Text")
                XmlElement_Textfield(5) = XmlDocTVPSource.CreateElement("Font")
                XmlElement_Textfield(6) = XmlDocTVPSource.CreateElement("Backcolor")
                XmlElement_Textfield(7) = XmlDocTVPSource.CreateElement("Forecolor")
                XmlElement_Textfield(8) = XmlDocTVPSource.CreateElement("TextAlign")
                XmlElement_Textfield(9) = XmlDocTVPSource.CreateElement("BorderStyle")
                XmlElement_Textfield(10) = XmlDocTVPSource.CreateElement("ToolTipText")
                XmlElement_Textfield(11) = XmlDocTVPSource.CreateElement("Offset_X_Var")
                XmlElement_Textfield(12) = XmlDocTVPSource.CreateElement("Offset_X")
                XmlElement_Textfield(13) = XmlDocTVPSource.CreateElement("Offset_Y_Var")
                XmlElement_Textfield(14) = XmlDocTVPSource.CreateElement("Offset_Y")
                XmlElement_Textfield(15) = XmlDocTVPSource.CreateElement("Visible_Var")
                XmlElement_Textfield(16) = XmlDocTVPSource.CreateElement("Visible")
                XmlElement_Textfield(17) = XmlDocTVPSource.CreateElement("Visible_From")
                XmlElement_Textfield(18) = XmlDocTVPSource.CreateElement("Visible_To")
                XmlElement_Textfield(19) = XmlDocTVPSource.CreateElement("Backcolor_Var")
                XmlElement_Textfield(20) = XmlDocTVPSource.CreateElement("Forecolor_Var")
                XmlElement_Textfield(21) = XmlDocTVPSource.CreateElement("Backcolor_CS")
                XmlElement_Textfield(22) = XmlDocTVPSource.CreateElement("Forecolor_CS")
                XmlElement_Textfield(23) = XmlDocTVPSource.CreateElement("UpperLimit")
                XmlElement_Textfield(24) = XmlDocTVPSource.CreateElement("LowerLimit")
                XmlElement_Textfield(25) = XmlDocTVPSource.CreateElement("FieldTyp")
                XmlElement_Textfield(26) = XmlDocTVPSource.CreateElement("DataTyp")
                XmlElement_Textfield(27) = XmlDocTVPSource.CreateElement("Input_Var")
                XmlElement_Textfield(28) = XmlDocTVPSource.CreateElement("Output_Var")
                XmlElement_Textfield(29) = XmlDocTVPSource.CreateElement("ControlCommandos")

                ' ControlCommandos is at index 29 for an IOField. As in the TextField loop, this
                ' root append is undone when the element is appended into the IOField.
                XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Textfield(29))

                ' The bounds come from GroundModul.ExtTextEA, which must hold the entry for the
                ' same control as TopTextEA at this index. A count of 0 gives an empty array and
                ' no CtrlCmd elements.
                Dim XmlElement_CtrlCmd(0 To (GroundModul.ExtTextEA(NodeCtr).ControlCommandos.Count - 1)) As XmlElement
                Dim CmdCtr As Integer

                For CmdCtr = 0 To GroundModul.ExtTextEA(NodeCtr).ControlCommandos.Count - 1
                    XmlElement_CtrlCmd(CmdCtr) = XmlDocTVPSource.CreateElement("CtrlCmd")
                    XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).ControlCommandos(CmdCtr))
                    XmlElement_CtrlCmd(CmdCtr).AppendChild(XmlNodeValue)
                    XmlElement_Textfield(29).AppendChild(XmlElement_CtrlCmd(CmdCtr))
                    XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Textfield(29))
                Next

                'Werte zuweisen
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Left)
                XmlElement_Textfield(0).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Top)
                XmlElement_Textfield(1).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Width)
                XmlElement_Textfield(2).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Height)
                XmlElement_Textfield(3).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Text)
                XmlElement_Textfield(4).AppendChild(XmlNodeValue)

                ' Same five-part font string as for TextField, including the culture-dependent
                ' size, so a file saved under one culture carries that culture's decimal
                ' separator.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).Font.Name & "|" & _
                                                              TopTextEA(NodeCtr).Font.Size & "|" & _
                                                              TopTextEA(NodeCtr).Font.Style & "|" & _
                                                              TopTextEA(NodeCtr).Font.Unit & "|" & _
                                                              TopTextEA(NodeCtr).Font.GdiCharSet)
                XmlElement_Textfield(5).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).BackColor.A & "|" & _
                                                              TopTextEA(NodeCtr).BackColor.R & "|" & _
                                                              TopTextEA(NodeCtr).BackColor.G & "|" & _
                                                              TopTextEA(NodeCtr).BackColor.B)
                XmlElement_Textfield(6).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).ForeColor.A & "|" & _
                                                              TopTextEA(NodeCtr).ForeColor.R & "|" & _
                                                              TopTextEA(NodeCtr).ForeColor.G & "|" & _
                                                              TopTextEA(NodeCtr).ForeColor.B)
                XmlElement_Textfield(7).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).TextAlign)
                XmlElement_Textfield(8).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopTextEA(NodeCtr).BorderStyle)
                XmlElement_Textfield(9).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).ToolTipText)
                XmlElement_Textfield(10).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Offset_X_Var)
                XmlElement_Textfield(11).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Offset_X)
                XmlElement_Textfield(12).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Offset_Y_Var)
                XmlElement_Textfield(13).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Offset_Y)
                XmlElement_Textfield(14).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Visible_Var)
                XmlElement_Textfield(15).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Visible)
                XmlElement_Textfield(16).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Visible_From)
                XmlElement_Textfield(17).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Visible_To)
                XmlElement_Textfield(18).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Backcolor_Var)
                XmlElement_Textfield(19).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Forecolor_Var)
                XmlElement_Textfield(20).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Backcolor_CS)
                XmlElement_Textfield(21).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Forecolor_CS)
                XmlElement_Textfield(22).AppendChild(XmlNodeValue)
                ' UpperLimit and LowerLimit are converted implicitly like every other value. If
                ' they are floating-point numbers, their decimal separator follows the current
                ' culture, as for the font size.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).UpperLimit)
                XmlElement_Textfield(23).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).LowerLimit)
                XmlElement_Textfield(24).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).FieldTyp)
                XmlElement_Textfield(25).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).DataTyp)
                XmlElement_Textfield(26).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Input_Var)
                XmlElement_Textfield(27).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtTextEA(NodeCtr).Output_Var)
                XmlElement_Textfield(28).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode("")
                XmlElement_Textfield(29).AppendChild(XmlNodeValue)

                ' The children are appended in slot order 0 to 29, so the IOField layout in the
                ' file matches the creation order above.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(0))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(1))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(2))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(3))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(4))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(5))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(6))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(7))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(8))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(9))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(10))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(11))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(12))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(13))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(14))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(15))        'Visible_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(16))        'Visible
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(17))        'Visible_From
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(18))        'Visible_To

                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(19))        'Backcolor_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(20))        'Forecolor_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(21))        'Backcolor_CS
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(22))        'Forecolor_CS

                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(23))        'UpperLimit
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(24))        'LowerLimit
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(25))        'FieldTyp
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(26))        'DataTyp
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(27))        'Input_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(28))        'Output_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Textfield(29))        'ControlCommandos

                ' Every IOField follows all TextField elements in the root, because this loop runs
                ' after the TextField loop has finished.
                XmlDocTVPSource.DocumentElement.AppendChild(xmlNodeTVPSource_Page)

            Next NodeCtr

            'Buttons
            For NodeCtr = 0 To GroundModul.NextFreeIndex(TopButton, 0) - 1

                ' Button elements are written from TopButton and GroundModul.ExtButton at the same
                ' index, with the same "remove" skip and the same empty-range behavior as the
                ' earlier loops.
                If CStr(TopButton(NodeCtr).Tag) = "remove" Then
                    Continue For
                End If

                ' A Button has 26 children. The first 23 match TextField, followed by PushedText,
                ' Switch and ControlCommandos.
                xmlNodeTVPSource_Page = XmlDocTVPSource.CreateElement("Button")

                XmlElement_Button(0) = XmlDocTVPSource.CreateElement("Position_X")
                XmlElement_Button(1) = XmlDocTVPSource.CreateElement("Position_Y")
                XmlElement_Button(2) = XmlDocTVPSource.CreateElement("Size_X")
                XmlElement_Button(3) = XmlDocTVPSource.CreateElement("Size_Y")
                XmlElement_Button(4) = XmlDocTVPSource.CreateElement("Text")
                XmlElement_Button(5) = XmlDocTVPSource.CreateElement("Font")
                XmlElement_Button(6) = XmlDocTVPSource.CreateElement("Backcolor")
                XmlElement_Button(7) = XmlDocTVPSource.CreateElement("Forecolor")
                XmlElement_Button(8) = XmlDocTVPSource.CreateElement("TextAlign")
                XmlElement_Button(9) = XmlDocTVPSource.CreateElement("BorderStyle")
                XmlElement_Button(10) = XmlDocTVPSource.CreateElement("ToolTipText")
                XmlElement_Button(11) = XmlDocTVPSource.CreateElement("Offset_X_Var")
                XmlElement_Button(12) = XmlDocTVPSource.CreateElement("Offset_X")
                XmlElement_Button(13) = XmlDocTVPSource.CreateElement("Offset_Y_Var")
                XmlElement_Button(14) = XmlDocTVPSource.CreateElement("Offset_Y")
                XmlElement_Button(15) = XmlDocTVPSource.CreateElement("Visible_Var")
                XmlElement_Button(16) = XmlDocTVPSource.CreateElement("Visible")
                XmlElement_Button(17) = XmlDocTVPSource.CreateElement("Visible_From")
                XmlElement_Button(18) = XmlDocTVPSource.CreateElement("Visible_To")
                XmlElement_Button(19) = XmlDocTVPSource.CreateElement("Backcolor_Var")
                XmlElement_Button(20) = XmlDocTVPSource.CreateElement("Forecolor_Var")
                XmlElement_Button(21) = XmlDocTVPSource.CreateElement("Backcolor_CS")
                XmlElement_Button(22) = XmlDocTVPSource.CreateElement("Forecolor_CS")
                XmlElement_Button(23) = XmlDocTVPSource.CreateElement("PushedText")
                XmlElement_Button(24) = XmlDocTVPSource.CreateElement("Switch")
                XmlElement_Button(25) = XmlDocTVPSource.CreateElement("ControlCommandos")

                ' ControlCommandos is at index 25 for a Button. It ends up inside the Button once
                ' the later append moves it out of the root.
                XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Button(25))

                ' The bounds come from GroundModul.ExtButton at the same index as TopButton. With
                ' no commands the array is empty and only the empty ControlCommandos element is
                ' written.
                Dim XmlElement_CtrlCmd(0 To (GroundModul.ExtButton(NodeCtr).ControlCommandos.Count - 1)) As XmlElement
                Dim CmdCtr As Integer

                For CmdCtr = 0 To GroundModul.ExtButton(NodeCtr).ControlCommandos.Count - 1
                    XmlElement_CtrlCmd(CmdCtr) = XmlDocTVPSource.CreateElement("CtrlCmd")
                    XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).ControlCommandos(CmdCtr))
                    XmlElement_CtrlCmd(CmdCtr).AppendChild(XmlNodeValue)
                    XmlElement_Button(25).AppendChild(XmlElement_CtrlCmd(CmdCtr))
                    XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_Button(25))
                Next

                'Werte zuweisen
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Left)
                XmlElement_Button(0).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Top)
                XmlElement_Button(1).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Width)
                XmlElement_Button(2).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Height)
                XmlElement_Button(3).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Text)
                XmlElement_Button(4).AppendChild(XmlNodeValue)
                ' Same font string layout and culture rules as for the other controls.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).Font.Name & "|" & _
                                                              TopButton(NodeCtr).Font.Size & "|" & _
                                                              TopButton(NodeCtr).Font.Style & "|" & _
                                                              TopButton(NodeCtr).Font.Unit & "|" & _
                                                              TopButton(NodeCtr).Font.GdiCharSet)
                XmlElement_Button(5).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).BackColor.A & "|" & _
                                                              TopButton(NodeCtr).BackColor.R & "|" & _
                                                              TopButton(NodeCtr).BackColor.G & "|" & _
                                                              TopButton(NodeCtr).BackColor.B)
                XmlElement_Button(6).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).ForeColor.A & "|" & _
                                                              TopButton(NodeCtr).ForeColor.R & "|" & _
                                                              TopButton(NodeCtr).ForeColor.G & "|" & _
                                                              TopButton(NodeCtr).ForeColor.B)
                XmlElement_Button(7).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).TextAlign)
                XmlElement_Button(8).AppendChild(XmlNodeValue)
                ' The element named BorderStyle holds the button's FlatStyle value here. The same
                ' element name therefore carries a different property in a Button than in
                ' TextField, IOField and PictureBox.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopButton(NodeCtr).FlatStyle)
                XmlElement_Button(9).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).ToolTipText)
                XmlElement_Button(10).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Offset_X_Var)
                XmlElement_Button(11).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Offset_X)
                XmlElement_Button(12).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Offset_Y_Var)
                XmlElement_Button(13).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Offset_Y)
                XmlElement_Button(14).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Visible_Var)
                XmlElement_Button(15).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Visible)
                XmlElement_Button(16).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Visible_From)
                XmlElement_Button(17).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Visible_To)
                XmlElement_Button(18).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Backcolor_Var)
                XmlElement_Button(19).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Forecolor_Var)
                XmlElement_Button(20).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Backcolor_CS)
                XmlElement_Button(21).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Forecolor_CS)
                XmlElement_Button(22).AppendChild(XmlNodeValue)
                ' PushedText and Switch come from the ExtButton entry, not from the control.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).PushedText)
                XmlElement_Button(23).AppendChild(XmlNodeValue)
                ' If Switch is a Boolean, Visual Basic's implicit conversion writes it as "True"
                ' or "False".
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtButton(NodeCtr).Switch)
                XmlElement_Button(24).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode("")
                XmlElement_Button(25).AppendChild(XmlNodeValue)


                ' Children are appended in slot order 0 to 25, which sets the Button layout in the
                ' file.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(0))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(1))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(2))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(3))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(4))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(5))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(6))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(7))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(8))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(9))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(10))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(11))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(12))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(13))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(14))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(15))        'Visible_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(16))        'Visible
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(17))        'Visible_From
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(18))        'Visible_To

                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(19))        'Backcolor_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(20))        'Forecolor_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(21))        'Backcolor_CS
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(22))        'Forecolor_CS


                ' PushedText and Switch follow the color group and come before ControlCommandos,
                ' which stays last.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(23))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(24))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_Button(25))        'ControlCommandos

                ' Buttons follow all IOField elements in the root.
                XmlDocTVPSource.DocumentElement.AppendChild(xmlNodeTVPSource_Page)

            Next NodeCtr

            'PictureBox
            For NodeCtr = 0 To GroundModul.NextFreeIndex(TopPictureBox, 0) - 1

                ' PictureBox elements come from TopPictureBox and GroundModul.ExtPictureBox at the
                ' same index, with the same "remove" skip as the other loops.
                If CStr(TopPictureBox(NodeCtr).Tag) = "remove" Then
                    Continue For
                End If

                ' A PictureBox has 20 children. It has no Text, Font, Forecolor or TextAlign. It
                ' has BackgroundImage and BackgroundImageLayout, and only one color variable and
                ' one CS value, both for the background.
                xmlNodeTVPSource_Page = XmlDocTVPSource.CreateElement("PictureBox")

                XmlElement_PictureBox(0) = XmlDocTVPSource.CreateElement("Position_X")
                XmlElement_PictureBox(1) = XmlDocTVPSource.CreateElement("Position_Y")
                XmlElement_PictureBox(2) = XmlDocTVPSource.CreateElement("Size_X")
                XmlElement_PictureBox(3) = XmlDocTVPSource.CreateElement("Size_Y")
                XmlElement_PictureBox(4) = XmlDocTVPSource.CreateElement("BackgroundImage")
                XmlElement_PictureBox(5) = XmlDocTVPSource.CreateElement("BackgroundImageLayout")
                XmlElement_PictureBox(6) = XmlDocTVPSource.CreateElement("Backcolor")
                XmlElement_PictureBox(7) = XmlDocTVPSource.CreateElement("BorderStyle")
                XmlElement_PictureBox(8) = XmlDocTVPSource.CreateElement("ToolTipText")
                XmlElement_PictureBox(9) = XmlDocTVPSource.CreateElement("Offset_X_Var")
                XmlElement_PictureBox(10) = XmlDocTVPSource.CreateElement("Offset_X")
                XmlElement_PictureBox(11) = XmlDocTVPSource.CreateElement("Offset_Y_Var")
                XmlElement_PictureBox(12) = XmlDocTVPSource.CreateElement("Offset_Y")
                XmlElement_PictureBox(13) = XmlDocTVPSource.CreateElement("Visible_Var")
                XmlElement_PictureBox(14) = XmlDocTVPSource.CreateElement("Visible")
                XmlElement_PictureBox(15) = XmlDocTVPSource.CreateElement("Visible_From")
                XmlElement_PictureBox(16) = XmlDocTVPSource.CreateElement("Visible_To")
                XmlElement_PictureBox(17) = XmlDocTVPSource.CreateElement("Backcolor_Var")
                XmlElement_PictureBox(18) = XmlDocTVPSource.CreateElement("Backcolor_CS")
                XmlElement_PictureBox(19) = XmlDocTVPSource.CreateElement("ControlCommandos")

                ' ControlCommandos is at index 19 for a PictureBox. It is moved into the
                ' PictureBox by the final append further down.
                XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_PictureBox(19))

                ' The bounds come from GroundModul.ExtPictureBox, aligned by index with
                ' TopPictureBox. A count of 0 gives an empty array and an empty ControlCommandos
                ' element.
                Dim XmlElement_CtrlCmd(0 To (GroundModul.ExtPictureBox(NodeCtr).ControlCommandos.Count - 1)) As XmlElement
                Dim CmdCtr As Integer

                For CmdCtr = 0 To GroundModul.ExtPictureBox(NodeCtr).ControlCommandos.Count - 1
                    XmlElement_CtrlCmd(CmdCtr) = XmlDocTVPSource.CreateElement("CtrlCmd")
                    XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).ControlCommandos(CmdCtr))
                    XmlElement_CtrlCmd(CmdCtr).AppendChild(XmlNodeValue)
                    XmlElement_PictureBox(19).AppendChild(XmlElement_CtrlCmd(CmdCtr))
                    XmlDocTVPSource.DocumentElement.AppendChild(XmlElement_PictureBox(19))
                Next

                'Werte zuweisen
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).Left)
                XmlElement_PictureBox(0).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).Top)
                XmlElement_PictureBox(1).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).Width)
                XmlElement_PictureBox(2).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).Height)
                XmlElement_PictureBox(3).AppendChild(XmlNodeValue)
                ' The image value is read from the ExtPictureBox entry rather than from the
                ' control, while the layout just below is read from the control itself.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).BackgroundImage)
                XmlElement_PictureBox(4).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).BackgroundImageLayout)
                XmlElement_PictureBox(5).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).BackColor.A & "|" & _
                                                              TopPictureBox(NodeCtr).BackColor.R & "|" & _
                                                              TopPictureBox(NodeCtr).BackColor.G & "|" & _
                                                              TopPictureBox(NodeCtr).BackColor.B)
                XmlElement_PictureBox(6).AppendChild(XmlNodeValue)
                ' Here BorderStyle is the control's own BorderStyle property, unlike the Button
                ' case.
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(TopPictureBox(NodeCtr).BorderStyle)
                XmlElement_PictureBox(7).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).ToolTipText)
                XmlElement_PictureBox(8).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Offset_X_Var)
                XmlElement_PictureBox(9).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Offset_X)
                XmlElement_PictureBox(10).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Offset_Y_Var)
                XmlElement_PictureBox(11).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Offset_Y)
                XmlElement_PictureBox(12).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Visible_Var)
                XmlElement_PictureBox(13).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Visible)
                XmlElement_PictureBox(14).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Visible_From)
                XmlElement_PictureBox(15).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Visible_To)
                XmlElement_PictureBox(16).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Backcolor_Var)
                XmlElement_PictureBox(17).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode(GroundModul.ExtPictureBox(NodeCtr).Backcolor_CS)
                XmlElement_PictureBox(18).AppendChild(XmlNodeValue)
                XmlNodeValue = XmlDocTVPSource.CreateTextNode("")
                XmlElement_PictureBox(19).AppendChild(XmlNodeValue)


                ' Children are appended in slot order 0 to 19, which sets the PictureBox layout in
                ' the file.
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(0))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(1))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(2))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(3))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(4))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(5))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(6))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(7))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(8))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(9))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(10))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(11))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(12))
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(13))        'Visible_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(14))        'Visible
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(15))        'Visible_From
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(16))        'Visible_To

                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(17))        'Backcolor_Var
                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(18))        'Backcolor_CS

                xmlNodeTVPSource_Page.AppendChild(XmlElement_PictureBox(19))        'ControlCommandos

                ' PictureBox elements come last in the root, after all Buttons.
                XmlDocTVPSource.DocumentElement.AppendChild(xmlNodeTVPSource_Page)

            Next NodeCtr

            ' The document reaches the disk only here. Save creates the file, or replaces one with
            ' the same name. If it fails after the file was created, the catch block deletes that
            ' file before moving the backup back.
            XmlDocTVPSource.Save(ProjectSaveFile)

            ' Slashes are turned into backslashes so either separator works, and the last segment
            ' is used as the file name. For "C:/proj\page1.tvp" the parts are "C:", "proj" and
            ' "page1.tvp", giving the title "TVPEdit - page1.tvp".
            strSplitStr = Split(Replace(ProjectSaveFile, "/", "\"), "\")
            Me.Text = "TVPEdit - " & strSplitStr(strSplitStr.Length - 1)

            ' When the project info holds a non-empty name, the title gets a suffix. For example,
            ' with VisuName "Hall", "TVPEdit - page1.tvp" becomes "TVPEdit - page1.tvp [Projekt:
            ' Hall]".
            If Not ProjFileInfo.VisuName = "" Then
                Me.Text = Me.Text & " [Projekt: " & ProjFileInfo.VisuName & "]"
            End If
            ' From here on the catch block no longer restores anything. A later exception in this
            ' Try is reported with the plain message, and the new file stays in place.
            SaveOverWrite = False

            ' This method never creates $$csf$$.tmp. It is removed only after the page file has
            ' been written.
            If System.IO.File.Exists(System.IO.Path.GetTempPath() & "$$csf$$.tmp") = True Then
                System.IO.File.Delete(System.IO.Path.GetTempPath() & "$$csf$$.tmp")
            End If

            ' Reached only after every step above succeeded. The backup in the temp folder is left
            ' there and is deleted by the next call before its move.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Without a backup there is nothing to restore, and only the problem is reported.
            If SaveOverWrite = True Then
                ' The flag is cleared before any restore step. If one of the file operations below
                ' throws, the next call will not find a stale True.
                SaveOverWrite = False
                ' Reset before the restore steps, because the message boxes below wait for the
                ' user.
                Cursor.Current = Cursors.Default
                ' The backup may be missing if something removed it after the move. In that case
                ' the user is told it could not be restored.
                If System.IO.File.Exists(System.IO.Path.GetTempPath() & "$$tvp$$.tmp") = True Then
                    ' If Save had already created a file before failing, it must be deleted,
                    ' because File.Move does not overwrite an existing destination.
                    If System.IO.File.Exists(ProjectSaveFile) = True Then
                        System.IO.File.Delete(ProjectSaveFile)
                    End If
                    ' The previous page file returns under its original name. An exception from
                    ' this move escapes SaveTVP, because it is raised inside the catch block.
                    System.IO.File.Move(System.IO.Path.GetTempPath() & "$$tvp$$.tmp", ProjectSaveFile)
                    System.IO.File.Delete(System.IO.Path.GetTempPath() & "$$tvp$$.tmp")
                    ' vbCr splits the message box text into two lines.
                    MsgBox("Es ist ein Problem beim Speichern aufgetreten." & vbCr & "Sicherheitskopie wurde wiederhergestellt.", MsgBoxStyle.Information)
                Else
                    ' The second line tells the user the backup copy could not be restored.
                    ' ProjectSaveFile then holds only whatever Save may have written, or nothing.
                    MsgBox("Es ist ein Problem beim Speichern aufgetreten." & vbCr & "Sicherheitskopie konnte nicht wiederhergestellt werden.", MsgBoxStyle.Information)
                End If
            Else
                ' No backup was made for this call, so there is nothing to restore and only the
                ' failure is reported.
                Cursor.Current = Cursors.Default
                ' The single-line message does not mention a backup, unlike the two messages used
                ' when one existed.
                MsgBox("Es ist ein Problem beim Speichern aufgetreten.", MsgBoxStyle.Information)
            End If
        End Try


    End Sub
#End Region

End Class
