' Saves and loads a project's settings as files. SaveTVL writes the project file, SavePLCTable
' writes the PLC connection settings, SaveVarTable writes the variable table and SaveErrTable or
' SaveNewErrTable writes the error table. Each XML save builds an XmlDocument with an ISO-8859-1
' declaration and an empty root, appends one element per setting in a fixed order, and saves it.
' OpenTVL and OpenPLCTable reverse this: each clears XMLstrFileData and calls XMLDurchlauf on the
' root element. It then splits the resulting text on "<br>" into entries and each entry on "|=|"
' into a name and a value, and assigns recognised values to controls. ProjectFile must be set
' before SaveTVL or OpenTVL runs, and the grid DataGridView_General must hold the rows of the
' table being saved.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Full path of the project file, shared by SaveTVL and OpenTVL.
    ''' </summary>
    Dim ProjectFile As String
    ''' <summary>
    ''' Width and height taken from the resolution text when a project is opened; it is not written
    ''' back by SaveTVL.
    ''' </summary>
    Dim BalRes As Size
    ''' <summary>
    ''' Text buffer that XMLDurchlauf fills and the open methods split into entries. Each open
    ''' method resets it to "" first, so entries from an earlier load don't mix into the current
    ''' one.
    ''' </summary>
    Dim XMLstrFileData As String

    ''' <summary>
    ''' These six controls hold the project settings saved under Visuname, Creator, Resolution,
    ''' Fullscreen, Startpage and Softkey and restored by OpenTVL.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox36 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Runs GS_SaveRoutine before reading any control, then writes every project setting as a child
    ''' of BriroLix_Project. The element names here must match the names OpenTVL compares against,
    ''' or a saved value is silently skipped on load.
    ''' </summary>
    Private Sub SaveTVL()
        Cursor.Current = Cursors.WaitCursor
        GS_SaveRoutine()

        Dim MyXmlDocument As New Xml.XmlDocument
        Dim MyXMLElement As Xml.XmlElement
        Dim MyXMLText As Xml.XmlText

        ' Because of the declaration, XmlDocument.Save writes the file in ISO-8859-1. The empty
        ' root built here is what each setting element is appended to.
        MyXmlDocument.LoadXml("<?xml version='1.0' encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?>" & "<BriroLix_Project/>")
        MyXMLElement = MyXmlDocument.CreateElement("Visuname")
        MyXMLText = MyXmlDocument.CreateTextNode(TextBox1.Text)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("Creator")
        MyXMLText = MyXmlDocument.CreateTextNode(TextBox2.Text)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("Resolution")
        MyXMLText = MyXmlDocument.CreateTextNode(ComboBox1.Text)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("Fullscreen")
        ' CreateTextNode expects a String, so the Boolean is stored as "True" or "False". OpenTVL
        ' converts this text back when it assigns it to Checked.
        MyXMLText = MyXmlDocument.CreateTextNode(CheckBox8.Checked)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("Startpage")
        MyXMLText = MyXmlDocument.CreateTextNode(ComboBox36.Text)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("Softkey")
        MyXMLText = MyXmlDocument.CreateTextNode(CheckBox9.Checked)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("KeyLock")
        ' KeyLock and WinBlock are stored as text and are read back as text by OpenTVL.
        MyXMLText = MyXmlDocument.CreateTextNode(KeyLock)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXMLElement = MyXmlDocument.CreateElement("WinBlock")
        MyXMLText = MyXmlDocument.CreateTextNode(WinBlock)
        MyXMLElement.AppendChild(MyXMLText)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        ' An existing file at ProjectFile is overwritten.
        MyXmlDocument.Save(ProjectFile)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes a single PLC element into config.tvplc inside folder Ort. Steuerung needs at least
    ''' nine entries, mapped in order to Name, ConnectionTyp, ComPort, Baud, Parity, IPAddress,
    ''' MPIAddress, RackNr and SlotNr. A shorter array throws IndexOutOfRangeException before
    ''' anything is saved.
    ''' </summary>
    Private Sub SavePLCTable(ByVal Steuerung() As String, ByVal Ort As String)

        Cursor.Current = Cursors.WaitCursor
        Dim MyXmlDocument As New Xml.XmlDocument
        Dim MyXMLElement As Xml.XmlElement
        Dim MyXMLChild As Xml.XmlElement
        Dim MyXMLText As Xml.XmlText

        MyXmlDocument.LoadXml("<?xml version='1.0' encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?>" & "<BriroLix_PLC_Table/>")
        MyXMLElement = MyXmlDocument.CreateElement("PLC")
        MyXMLChild = MyXmlDocument.CreateElement("Name")
        Dim MyXmlChild1 As Xml.XmlElement = MyXmlDocument.CreateElement("ConnectionTyp")
        Dim MyXmlChild2 As Xml.XmlElement = MyXmlDocument.CreateElement("ComPort")
        Dim MyXmlChild3 As Xml.XmlElement = MyXmlDocument.CreateElement("Baud")
        Dim MyXmlChild4 As Xml.XmlElement = MyXmlDocument.CreateElement("Parity")
        Dim MyXmlChild5 As Xml.XmlElement = MyXmlDocument.CreateElement("IPAddress")
        Dim MyXmlChild6 As Xml.XmlElement = MyXmlDocument.CreateElement("MPIAddress")
        Dim MyXmlChild7 As Xml.XmlElement = MyXmlDocument.CreateElement("RackNr")
        Dim MyXmlChild8 As Xml.XmlElement = MyXmlDocument.CreateElement("SlotNr")

        ' Each value goes into its own text node. Index 1, the connection type, is later matched
        ' by OpenPLCTable against the numbers 1 to 8.
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(0))
        MyXMLChild.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(1))
        MyXmlChild1.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(2))
        MyXmlChild2.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(3))
        MyXmlChild3.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(4))
        MyXmlChild4.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(5))
        MyXmlChild5.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(6))
        MyXmlChild6.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(7))
        MyXmlChild7.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(Steuerung(8))
        MyXmlChild8.AppendChild(MyXMLText)

        ' The append order fixes the element order in the file. OpenPLCTable matches by element
        ' name, so it does not depend on this order.
        MyXMLElement.AppendChild(MyXMLChild)
        MyXMLElement.AppendChild(MyXmlChild1)
        MyXMLElement.AppendChild(MyXmlChild2)
        MyXMLElement.AppendChild(MyXmlChild3)
        MyXMLElement.AppendChild(MyXmlChild4)
        MyXMLElement.AppendChild(MyXmlChild5)
        MyXMLElement.AppendChild(MyXmlChild6)
        MyXMLElement.AppendChild(MyXmlChild7)
        MyXMLElement.AppendChild(MyXmlChild8)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        ' OpenPLCTable loads the same folder-plus-file-name path, so both methods must be given
        ' the same Ort.
        MyXmlDocument.Save(Ort & "\" & "config.tvplc")
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes one text line per grid row in the form name=address. FileMode.Create replaces any
    ''' existing file, and the StreamWriter built on the stream encodes in UTF-8.
    ''' </summary>
    Private Sub SaveVarTable(ByVal VarFile As String)

        Cursor.Current = Cursors.WaitCursor
        Dim Fup As IO.FileStream
        Dim FupSw As IO.StreamWriter
        Dim i As Integer
        Dim writedata As String

        Fup = New IO.FileStream(VarFile, IO.FileMode.Create)
        FupSw = New IO.StreamWriter(Fup)
        ' Each entry ends with CR LF, so a reader can split the file by line.
        FupSw.NewLine = vbCrLf

        ' The loop stops one row short of the end. When the grid allows adding rows, its last row
        ' is the empty new-row placeholder. Example lines: "Speed" / "Integer" / "10" / "4" / ""
        ' gives "Speed=DB10,INT4", and "Flag" / "Bit" / "M" / "3.1" / "" gives "Flag=M,X3.1".
        For i = 0 To DataGridView_General.Rows.Count - 2
            ' A null name cell still yields the "=" separator, so every line has one.
            writedata = CStr(DataGridView_General.Rows(i).Cells(0).Value & "=")
            ' A data block number gets the "DB<n>," prefix and the area letters M, E and A the
            ' prefix "<letter>,". A blank cell or a null cell (VB treats Nothing as equal to "")
            ' adds no prefix.
            If DataGridView_General.Rows(i).Cells(2).Value <> "" And DataGridView_General.Rows(i).Cells(2).Value <> "M" And DataGridView_General.Rows(i).Cells(2).Value <> "E" And DataGridView_General.Rows(i).Cells(2).Value <> "A" Then
                writedata = writedata + "DB" & DataGridView_General.Rows(i).Cells(2).Value & ","
            ElseIf DataGridView_General.Rows(i).Cells(2).Value <> "" Then
                writedata = writedata & DataGridView_General.Rows(i).Cells(2).Value & ","
            End If
            ' Maps the type column to the address type code. A type not listed, or an empty cell,
            ' adds no code. For example, "Timer" / "Time" / "5" / "12" / "" gives
            ' "Timer=DB5,DWORDT12".
            Select Case DataGridView_General.Rows(i).Cells(1).Value
                Case "Bit" : writedata = writedata + "X"
                Case "Byte" : writedata = writedata + "BYTE"
                Case "Word" : writedata = writedata + "WORD"
                Case "DWord" : writedata = writedata + "DWORD"
                Case "Integer" : writedata = writedata + "INT"
                Case "DInteger" : writedata = writedata + "DINT"
                Case "String" : writedata = writedata + "S"
                Case "Char" : writedata = writedata + "CHAR"
                Case "Time" : writedata = writedata + "DWORDT"
                Case "Date&Time" : writedata = writedata + "DWORDDT"
            End Select
            ' The address column is appended right after the type code with no separator.
            writedata = writedata & DataGridView_General.Rows(i).Cells(3).Value
            ' The bit column is added after a dot only when it is not blank, as in "X3.1".
            If DataGridView_General.Rows(i).Cells(4).Value <> "" Then
                writedata = writedata + "." & DataGridView_General.Rows(i).Cells(4).Value
            End If
            FupSw.WriteLine(writedata)
        Next

        ' Close flushes the buffered lines and also closes the underlying FileStream.
        FupSw.Close()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes a Config element holding ErrorDB from TextBox35 and MaxError from ComboBox12, then
    ''' one Error element per grid row. It reads DataGridView_General, the same grid SaveVarTable
    ''' reads, so that grid must hold the error rows when this runs.
    ''' </summary>
    Private Sub SaveErrTable(ByVal ErrFile As String)

        Cursor.Current = Cursors.WaitCursor
        Dim MyXmlDocument As New Xml.XmlDocument
        Dim MyXMLElement As Xml.XmlElement
        Dim MyXMLChild As Xml.XmlElement
        Dim MyXMLText As Xml.XmlText

        Dim i As Integer

        MyXmlDocument.LoadXml("<?xml version='1.0' encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?>" & "<BriroLix_Error_Table/>")
        MyXMLElement = MyXmlDocument.CreateElement("Config")
        MyXMLChild = MyXmlDocument.CreateElement("ErrorDB")
        Dim MyXmlChild0 As Xml.XmlElement = MyXmlDocument.CreateElement("MaxError")


        MyXMLText = MyXmlDocument.CreateTextNode(TextBox35.Text)
        MyXMLChild.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode(ComboBox12.Text)
        MyXmlChild0.AppendChild(MyXMLText)

        MyXMLElement.AppendChild(MyXMLChild)
        MyXMLElement.AppendChild(MyXmlChild0)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        ' As in SaveVarTable, the last grid row is left out.
        For i = 0 To DataGridView_General.Rows.Count - 2

            ' Fresh elements are created for every row. Appending an element already in the tree
            ' would move it rather than copy it, so each row needs its own Error element.
            MyXMLElement = MyXmlDocument.CreateElement("Error")
            MyXMLChild = MyXmlDocument.CreateElement("Address")
            Dim MyXmlChild1 As Xml.XmlElement = MyXmlDocument.CreateElement("Text")
            Dim MyXmlChild2 As Xml.XmlElement = MyXmlDocument.CreateElement("Typ")
            Dim MyXmlChild3 As Xml.XmlElement = MyXmlDocument.CreateElement("Acknowledgment")

            ' CStr turns an empty (Nothing) cell into "", which gives an empty element instead of
            ' an exception.
            MyXMLText = MyXmlDocument.CreateTextNode(CStr(DataGridView_General.Rows(i).Cells(0).Value))
            MyXMLChild.AppendChild(MyXMLText)
            MyXMLText = MyXmlDocument.CreateTextNode(CStr(DataGridView_General.Rows(i).Cells(1).Value))
            MyXmlChild1.AppendChild(MyXMLText)
            MyXMLText = MyXmlDocument.CreateTextNode(CStr(DataGridView_General.Rows(i).Cells(2).Value))
            MyXmlChild2.AppendChild(MyXMLText)
            MyXMLText = MyXmlDocument.CreateTextNode(CStr(DataGridView_General.Rows(i).Cells(3).Value))
            MyXmlChild3.AppendChild(MyXMLText)

            MyXMLElement.AppendChild(MyXMLChild)
            MyXMLElement.AppendChild(MyXmlChild1)
            MyXMLElement.AppendChild(MyXmlChild2)
            MyXMLElement.AppendChild(MyXmlChild3)
            MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        Next

        MyXmlDocument.Save(ErrFile)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes an error table with the same Config layout as SaveErrTable but with no Error rows,
    ''' and with both ErrorDB and MaxError set to "0".
    ''' </summary>
    Private Sub SaveNewErrTable(ByVal ErrFile As String)

        Cursor.Current = Cursors.WaitCursor
        Dim MyXmlDocument As New Xml.XmlDocument
        Dim MyXMLElement As Xml.XmlElement
        Dim MyXMLChild As Xml.XmlElement
        Dim MyXMLText As Xml.XmlText

        MyXmlDocument.LoadXml("<?xml version='1.0' encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?>" & "<BriroLix_Error_Table/>")
        MyXMLElement = MyXmlDocument.CreateElement("Config")
        MyXMLChild = MyXmlDocument.CreateElement("ErrorDB")
        Dim MyXmlChild0 As Xml.XmlElement = MyXmlDocument.CreateElement("MaxError")

        MyXMLText = MyXmlDocument.CreateTextNode("0")
        MyXMLChild.AppendChild(MyXMLText)
        MyXMLText = MyXmlDocument.CreateTextNode("0")
        MyXmlChild0.AppendChild(MyXMLText)

        MyXMLElement.AppendChild(MyXMLChild)
        MyXMLElement.AppendChild(MyXmlChild0)
        MyXmlDocument.DocumentElement.AppendChild(MyXMLElement)

        MyXmlDocument.Save(ErrFile)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads ProjectFile and copies each recognised setting into its control or variable, then runs
    ''' GS_LoadRoutine once all values are in place.
    ''' </summary>
    Private Sub OpenTVL()

        Dim XmlDoc As New Xml.XmlDocument
        Dim XMLNode As String() = Nothing
        Dim Auflösung As String()
        Dim Treffer As String()
        Dim i As Integer

        XMLstrFileData = ""

        ' With no resolver, the load does not fetch external DTDs or entities referenced by the
        ' file.
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(ProjectFile)

        Call XMLDurchlauf(XmlDoc.DocumentElement)

        ' Each piece of the split text is one name/value entry. A trailing delimiter yields an
        ' empty entry that matches no name.
        XMLNode = Split(XMLstrFileData, "<br>")

        For i = 0 To XMLNode.Length - 1
            ' Split always returns at least one element, so Treffer(0) is safe to read. Requiring
            ' exactly two parts skips an entry with no "|=|" or with a value that itself contains
            ' "|=|". For example, "Creator|=|Max" gives "Creator" and "Max".
            Treffer = Split(XMLNode(i), "|=|")
            If Treffer(0) = "Visuname" Then
                If Treffer.Length = 2 Then
                    TextBox1.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "Creator" Then
                If Treffer.Length = 2 Then
                    TextBox2.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "Resolution" Then
                If Treffer.Length = 2 Then
                    ComboBox1.Text = Treffer(1)
                    ' The resolution text has the form "Width x Height" with a space on each side of
                    ' the x. For example, "800 x 600" sets BalRes to 800 by 600. A text without
                    ' " x " leaves BalRes as it is.
                    Auflösung = Split(Treffer(1), " x ")
                    If Auflösung.Length = 2 Then
                        ' The text parts are converted implicitly to Integer, so a non-numeric
                        ' part throws InvalidCastException.
                        BalRes.Width = Auflösung(0)
                        BalRes.Height = Auflösung(1)
                    End If
                End If

            ElseIf Treffer(0) = "Fullscreen" Then
                If Treffer.Length = 2 Then
                    ' The stored "True" or "False" is converted to Boolean. Any other text throws
                    ' InvalidCastException.
                    CheckBox8.Checked = Treffer(1)
                End If
            ElseIf Treffer(0) = "Startpage" Then
                If Treffer.Length = 2 Then
                    ComboBox36.Text = Treffer(1)
                End If
            ElseIf Treffer(0) = "Softkey" Then
                If Treffer.Length = 2 Then
                    CheckBox9.Checked = Treffer(1)
                End If

            ElseIf Treffer(0) = "KeyLock" Then
                If Treffer.Length = 2 Then
                    KeyLock = Treffer(1)
                End If

            ElseIf Treffer(0) = "WinBlock" Then
                If Treffer.Length = 2 Then
                    WinBlock = Treffer(1)
                End If
            End If
        Next

        ' GS_LoadRoutine runs only after every entry has been applied, so it sees the loaded
        ' values.
        GS_LoadRoutine()

    End Sub

    ''' <summary>
    ''' Reads config.tvplc from folder Ort and fills the connection controls. The Name element has
    ''' no branch here and is ignored.
    ''' </summary>
    Private Sub OpenPLCTable(ByVal Ort As String)

        Dim XmlDoc As New Xml.XmlDocument
        Dim XMLNode As String() = Nothing
        Dim Treffer As String()
        Dim i As Integer

        XMLstrFileData = ""

        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(Ort & "\" & "config.tvplc")

        Call XMLDurchlauf(XmlDoc.DocumentElement)

        XMLNode = Split(XMLstrFileData, "<br>")

        For i = 0 To XMLNode.Length - 1
            Treffer = Split(XMLNode(i), "|=|")
            If Treffer(0) = "ConnectionTyp" Then
                If Treffer.Length = 2 Then
                    ' The text is compared with the Integer cases numerically, so "3" checks
                    ' RadioButton3. A number outside 1 to 8 checks none and leaves the previous
                    ' choice in place, and non-numeric text throws InvalidCastException.
                    Select Case Treffer(1)
                        Case 1 : RadioButton1.Checked = True
                        Case 2 : RadioButton2.Checked = True
                        Case 3 : RadioButton3.Checked = True
                        Case 4 : RadioButton4.Checked = True
                        Case 5 : RadioButton5.Checked = True
                        Case 6 : RadioButton6.Checked = True
                        Case 7 : RadioButton7.Checked = True
                        Case 8 : RadioButton8.Checked = True
                    End Select
                End If
            ElseIf Treffer(0) = "ComPort" Then
                If Treffer.Length = 2 Then
                    ComboBox2.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "Baud" Then
                If Treffer.Length = 2 Then
                    TextBox3.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "Parity" Then
                If Treffer.Length = 2 Then
                    ComboBox3.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "IPAddress" Then
                If Treffer.Length = 2 Then
                    TextBox4.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "MPIAddress" Then
                If Treffer.Length = 2 Then
                    TextBox5.Text = Treffer(1)
                End If


            ElseIf Treffer(0) = "RackNr" Then
                If Treffer.Length = 2 Then
                    TextBox6.Text = Treffer(1)
                End If

            ElseIf Treffer(0) = "SlotNr" Then
                If Treffer.Length = 2 Then
                    TextBox7.Text = Treffer(1)
                End If
            End If
        Next

    End Sub


End Class
