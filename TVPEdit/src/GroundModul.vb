' Shared state and helpers for a page editor: reading a project description file and a color-set
' file, writing the color sets back, bit-level number conversion, sound playback with tag reading,
' and clamping of numbers typed into text boxes. Both XML readers use the same path. XMLDurchlauf
' flattens the document into the text accumulator XMLstrFileData, keeping the pending element name
' in verz. OpenTVL or OpenCSF then split that text into lines and dispatch on the element name,
' storing results in ProjFileInfo or ColorSets for the forms to read. Check_Project resets
' ProjFileInfo, opens every matching project file, and then always calls OpenCSF. The converters
' and clamps return nothing; they write module fields such as fcp_ausgabe, BCV_Ergebniss and the
' TBB*_Ausgang values, which callers read right after the call.
#Region "Imports Main Namespace"

Imports System.Xml

#End Region


Module GroundModul

#Region "Compilerinfos"

    ''' <summary>
    ''' Accumulator written by XMLDurchlauf, with records separated by "&lt;br&gt;". A record is
    ''' either "name|=|text" for an element with a text child or a bare element name. It is only
    ''' appended to, so OpenTVL and OpenCSF clear it before each parse.
    ''' </summary>
    Public XMLstrFileData As String

#Region "TreeView Füllung vorbereitend"

    ''' <summary>
    ''' Path parts placed between the project directory and a file name by plain concatenation.
    ''' Check_Project returns a directory ending in a backslash, so a value naming a folder must
    ''' carry its own trailing separator for "ColorSets.csf" to land inside it.
    ''' </summary>
    Public Structure MainDirs
        Public Archives As String
        Public Graphics As String
        Public Pages As String
        Public Recipes As String
        Public Sounds As String
        Public Tags As String
    End Structure

    ''' <summary>
    ''' Flags for the arrow keys and the modifier keys, each arrow with a Byte counter (range
    ''' 0–255). KeyCheck_Clear resets every field to False or 0.
    ''' </summary>
    Public Structure struct_KeyCheck
        Public Up As Boolean
        Public Up_Count As Byte
        Public Down As Boolean
        Public Down_Count As Byte
        Public Left As Boolean
        Public Left_Count As Byte
        Public Right As Boolean
        Public Right_Count As Byte
        Public Shift As Boolean
        Public Ctrl As Boolean
    End Structure

    ''' <summary>
    ''' Values read by OpenTVL from the elements Visuname, Creator, Resolution, Fullscreen,
    ''' Startpage and Softkey. All are kept as the raw text from the file, with no parsing.
    ''' </summary>
    Public Structure TVL_ProjectFile
        Public VisuName As String
        Public Creator As String
        Public Resolution As String
        Public Fullscreen As String
        Public StartPage As String
        Public SoftKey As String
    End Structure


    ''' <summary>
    ''' Single shared instances of the structures above; every routine in this module reads and
    ''' writes these directly.
    ''' </summary>
    Public SubDirectory As MainDirs
    Public KeyCheck As struct_KeyCheck
    Public ProjFileInfo As TVL_ProjectFile


    ''' <summary>
    ''' Resets all ten fields of KeyCheck, so no arrow direction, count or modifier survives from
    ''' earlier input.
    ''' </summary>
    Public Sub KeyCheck_Clear()
        KeyCheck.Up = False
        KeyCheck.Up_Count = 0
        KeyCheck.Down = False
        KeyCheck.Down_Count = 0
        KeyCheck.Left = False
        KeyCheck.Left_Count = 0
        KeyCheck.Right = False
        KeyCheck.Right_Count = 0
        KeyCheck.Shift = False
        KeyCheck.Ctrl = False
    End Sub

    ''' <summary>
    ''' Depth-first walk over element and text children; all other node types, and attributes, are
    ''' ignored. Traced for
    ''' &lt;Root&gt;&lt;ColorSet&gt;&lt;Name&gt;A&lt;/Name&gt;&lt;B&gt;1&lt;/B&gt;&lt;/ColorSet&gt;&lt;/Root&gt;
    ''' called with Root: ColorSet becomes pending, and entering Name flushes it as
    ''' "ColorSet&lt;br&gt;". The text under Name gives "Name|=|A&lt;br&gt;" and clears the pending
    ''' name, so B is not flushed, and its text gives "B|=|1&lt;br&gt;". This ordering lets OpenCSF
    ''' see a bare "ColorSet" line before each set's fields.
    ''' </summary>
    Public Sub XMLDurchlauf(ByVal xmlElement As XmlElement)
        Dim cnt As Integer
        For cnt = 0 To xmlElement.ChildNodes.Count - 1
            Dim rootNode As XmlNode
            rootNode = xmlElement.ChildNodes(cnt)
            If rootNode.NodeType = XmlNodeType.Element Then
                ' A name still pending when another element starts belongs to an element whose
                ' first child was an element, so it is written as a bare line. verz is module
                ' state and is cleared only by a text node, so it also carries across calls.
                If Not (verz = "") Then XMLstrFileData = XMLstrFileData & verz & "<br>"
                verz = xmlElement.ChildNodes(cnt).Name
                ' The cast holds because only nodes whose NodeType is Element reach this branch.
                XMLDurchlauf(CType(xmlElement.ChildNodes(cnt), XmlElement))
            ElseIf rootNode.NodeType = XmlNodeType.Text Then
                ' Pairs the text with the element that was pending, then clears it so the next
                ' sibling element is not flushed as a bare line.
                XMLstrFileData = XMLstrFileData & verz & "|=|" & rootNode.Value & "<br>"
                verz = ""
            End If
            rootNode = Nothing
        Next
    End Sub

    Public ProjectDirectory As String = ""

    ''' <summary>
    ''' Fills ProjFileInfo from one project file. Keys match case-sensitively and in full. A key
    ''' that is absent keeps its earlier value, and a repeated key ends with its last occurrence.
    ''' Load errors and malformed XML are not caught here and reach the caller.
    ''' </summary>
    Public Sub OpenTVL(ByVal ProjectFile As String)
        Dim ZeilenAufbau() As String
        Dim XML_Document As XmlDocument = New XmlDocument
        ' With no resolver, the loader does not fetch external DTDs or entities that the file
        ' references.
        XML_Document.XmlResolver = Nothing
        XMLstrFileData = ""

        XML_Document.Load(ProjectFile)
        XMLDurchlauf(XML_Document.DocumentElement)

        ' The final "<br>" leaves an empty last entry, which matches none of the keys below and is
        ' skipped.
        ZeilenAufbau = Split(XMLstrFileData, "<br>")

        For Index = 0 To ZeilenAufbau.Length - 1
            Dim Verzweigung() As String
            Verzweigung = Split(ZeilenAufbau(Index), "|=|")

            ' A line is used only when it splits into exactly two parts, so a value that itself
            ' contains "|=|" leaves the field unchanged.
            If Verzweigung(0) = "Visuname" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.VisuName = Verzweigung(1)
                End If
            ElseIf Verzweigung(0) = "Creator" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.Creator = Verzweigung(1)
                End If

            ElseIf Verzweigung(0) = "Resolution" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.Resolution = Verzweigung(1)
                End If

            ElseIf Verzweigung(0) = "Fullscreen" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.Fullscreen = Verzweigung(1)
                End If

            ElseIf Verzweigung(0) = "Startpage" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.StartPage = Verzweigung(1)
                End If

            ElseIf Verzweigung(0) = "Softkey" Then
                If Verzweigung.Length = 2 Then
                    ProjFileInfo.SoftKey = Verzweigung(1)
                End If

            End If

        Next


    End Sub
    ''' <summary>
    ''' Example: "C:/Data/Proj/Pages/a.tvp" becomes "C:\Data\Proj\Pages\a.tvp". The segments C:,
    ''' Data, Proj, Pages, a.tvp give a length of 5, and the loop joins indices 0 to 2 into
    ''' "C:\Data\Proj\", two levels above the file. That directory is returned when a project file
    ''' is found there, otherwise "". OpenCSF runs in both cases; with "" it tests a path relative
    ''' to the working directory.
    ''' </summary>
    Public Function Check_Project(ByVal Fullpath_To_Check As String) As String
        Dim ZeichenZahl As Integer
        Dim FullPath_To_CheckNow As String = ""
        Dim SendBack As String = ""
        ' Reset first so that values from a previously opened project do not stay in place when
        ' the new file lacks a key.
        ProjFileInfo = New TVL_ProjectFile

        ' Forward slashes are normalised so that both separator styles split the same way.
        Dim ProjektName() As String = Split(Replace(Fullpath_To_Check, "/", "\"), "\")

        ' With fewer than three segments there is no directory two levels up, so nothing is
        ' scanned and the result stays "".
        If ProjektName.Length >= 3 Then

            For ZeichenZahl = 0 To ProjektName.Length - 3
                FullPath_To_CheckNow = FullPath_To_CheckNow & ProjektName(ZeichenZahl) & "\"
            Next

            If IO.Directory.Exists(FullPath_To_CheckNow) Then
                Dim Dateien() As String
                Dim Datei As String
                Dateien = System.IO.Directory.GetFiles(FullPath_To_CheckNow)

                For Each Datei In Dateien
                    ' Matches any file whose lowercased full path contains ".tvl" anywhere, for
                    ' example "x.tvl.bak". Each match is opened in turn, so later files overwrite
                    ' keys they contain and leave the rest from earlier ones.
                    If InStr(LCase(Datei), ".tvl") > 0 Then
                        OpenTVL(Datei)
                        SendBack = FullPath_To_CheckNow
                    End If
                Next
            End If

        End If

        ' The color-set menu is enabled only when a project file was found.
        If SendBack <> "" Then
            Form1.MenuItem_ColorSet.Enabled = True
        Else
            Form1.MenuItem_ColorSet.Enabled = False
        End If

        ' The color sets are loaded, or kept as they are, for the directory just determined.
        OpenCSF(SendBack)

        Return SendBack
    End Function

    ''' <summary>
    ''' If ColorSets.csf does not exist, neither ColorSets nor the combo boxes are touched.
    ''' Otherwise ColorSets is rebuilt from the file and the three color-set lists are refilled from
    ''' it.
    ''' </summary>
    Public Sub OpenCSF(ByVal MyProjectDirectory As String)
        Dim Index As Integer
        Dim SetIndex As Integer
        Dim XML_Document As XmlDocument = New XmlDocument
        XML_Document.XmlResolver = Nothing

        ' Starts at -1 so that the first "ColorSet" line moves to slot 0. A field line that comes
        ' before any "ColorSet" line would index slot -1 and throw.
        SetIndex = -1

        If IO.File.Exists(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf") Then
            Cursor.Current = Cursors.WaitCursor
            XMLstrFileData = ""

            XML_Document.Load(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf")
            XMLDurchlauf(XML_Document.DocumentElement)

            Dim FreeIndex As Integer
            Dim ZeilenAufbau() As String = Split(XMLstrFileData, "<br>")

            ' ReDim without Preserve drops all earlier sets and gives 1000 default slots (0–999)
            ' with Used and Deleted False. A file with more than 1000 sets would run past the last
            ' slot.
            ReDim ColorSets(999)

            Dim Verzweigung() As String
            Dim Farbe() As String

            For Index = 0 To ZeilenAufbau.Length - 1
                Verzweigung = Split(ZeilenAufbau(Index), "|=|")

                If Verzweigung(0) = "ColorSet" Then
                    SetIndex += 1
                ElseIf Verzweigung(0) = "Name" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Name = Verzweigung(1)
                    ColorSets(SetIndex).Used = True
                ElseIf Verzweigung(0) = "Border_01" And Verzweigung.Length = 2 Then
                    ' CDbl follows the current culture, as does the CStr used by SaveCSF, so
                    ' border values round-trip when both run under the same culture.
                    ColorSets(SetIndex).Border_01 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_02" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_02 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_03" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_03 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_04" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_04 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_05" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_05 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_06" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_06 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_07" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_07 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_08" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_08 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_09" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_09 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Border_10" And Verzweigung.Length = 2 Then
                    ColorSets(SetIndex).Border_10 = CDbl(Verzweigung(1))
                ElseIf Verzweigung(0) = "Color_01" And Verzweigung.Length = 2 Then
                    ' The format is "A|R|G|B", as written by SaveCSF. Fewer than four parts, or a
                    ' component outside 0–255 in Color.FromArgb, throws with no handler here.
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_01 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_02" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_02 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_03" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_03 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_04" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_04 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_05" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_05 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_06" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_06 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_07" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_07 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_08" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_08 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_09" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_09 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_10" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_10 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_11" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_11 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_12" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_12 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_13" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_13 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_14" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_14 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_15" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_15 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_16" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_16 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_17" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_17 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_18" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_18 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                ElseIf Verzweigung(0) = "Color_19" And Verzweigung.Length = 2 Then
                    Farbe = Split(Verzweigung(1), "|")
                    ColorSets(SetIndex).Color_19 = Color.FromArgb(CInt(Farbe(0)), CInt(Farbe(1)), CInt(Farbe(2)), CInt(Farbe(3)))
                End If

            Next

            ' Form_ColorSet's list holds only set names, starting at index 0. Each Form1 list gets
            ' an empty entry first, so there set names start at index 1.
            Form_ColorSet.ComboBox_Auswahl_CS.Items.Clear()
            Form1.ComboBox_CS_Hintergrundfarbe.Items.Clear()
            Form1.ComboBox_CS_Textfarbe.Items.Clear()
            Form1.ComboBox_CS_Hintergrundfarbe.Items.Add("")
            Form1.ComboBox_CS_Textfarbe.Items.Add("")

            ' Example: slots 0 and 1 named and slot 2 without a Name gives FreeIndex 2, so only
            ' sets 0 and 1 are listed even if more follow in the file.
            FreeIndex = NextFreeIndex(ColorSets, 1)

            ' When slot 0 is unused, FreeIndex is 0 and the lists keep only their empty entries.
            If FreeIndex > 0 Then
                For Index = 0 To FreeIndex - 1
                    ' Right after loading, Deleted is False for every slot, because ReDim resets
                    ' it and the file has no such field. Here only unnamed entries are skipped.
                    If Not (ColorSets(Index).Name = "") And Not ColorSets(Index).Deleted Then
                        Form_ColorSet.ComboBox_Auswahl_CS.Items.Add(ColorSets(Index).Name)
                        Form1.ComboBox_CS_Hintergrundfarbe.Items.Add(ColorSets(Index).Name)
                        Form1.ComboBox_CS_Textfarbe.Items.Add(ColorSets(Index).Name)
                    End If
                Next
            End If

            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Writes every non-deleted slot below the first unused slot to a fresh file. The old file is
    ''' first moved to a fixed name in the temp folder. After a successful save that copy is
    ''' deleted; after a failure it is moved back and the user is told.
    ''' </summary>
    Public Sub SaveCSF(ByVal MyProjectDirectory As String)
        Cursor.Current = Cursors.WaitCursor

        ' A copy left over from an earlier run is removed first, because File.Move throws when the
        ' target already exists.
        If IO.File.Exists(IO.Path.GetTempPath() & "$$csf$$.tmp") Then
            IO.File.Delete(IO.Path.GetTempPath() & "$$csf$$.tmp")
        End If

        ' This move runs outside the Try, so a failure here reaches the caller with the original
        ' file still in place.
        If IO.File.Exists(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf") Then
            IO.File.Move(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf", IO.Path.GetTempPath() & "$$csf$$.tmp")
        End If

        Try
            Dim Index As Integer
            Dim XML_Document As XmlDocument = New XmlDocument
            ' Thirty elements per set: index 0 is Name, 1–10 are Border_01–Border_10, and 11–29
            ' are Color_01–Color_19. Their order of appending below is their order in the file.
            Dim Knoten(29) As XmlElement

            ' Starts from a document holding only a declaration and an empty root element. Save
            ' then writes with the declared ISO-8859-1 encoding.
            XML_Document.LoadXml("<?xml version='1.0' encoding=""ISO-8859-1""?><BriroLix_ColorSetFile/>")

            Dim ColorSetKnoten As XmlElement
            Dim TextKnoten As XmlText

            ' The same bound as in OpenCSF. Slots after the first unused one are not written, even
            ' if they hold data.
            For Index = 0 To NextFreeIndex(ColorSets, 1) - 1
                If Not ColorSets(Index).Deleted Then
                    ' New elements are created for each set, because a node appended to one parent
                    ' cannot also sit in another.
                    ColorSetKnoten = XML_Document.CreateElement("ColorSet")

                    Knoten(0) = XML_Document.CreateElement("Name")
                    Knoten(1) = XML_Document.CreateElement("Border_01")
                    Knoten(2) = XML_Document.CreateElement("Border_02")
                    Knoten(3) = XML_Document.CreateElement("Border_03")
                    Knoten(4) = XML_Document.CreateElement("Border_04")
                    Knoten(5) = XML_Document.CreateElement("Border_05")
                    Knoten(6) = XML_Document.CreateElement("Border_06")
                    Knoten(7) = XML_Document.CreateElement("Border_07")
                    Knoten(8) = XML_Document.CreateElement("Border_08")
                    Knoten(9) = XML_Document.CreateElement("Border_09")
                    Knoten(10) = XML_Document.CreateElement("Border_10")
                    Knoten(11) = XML_Document.CreateElement("Color_01")
                    Knoten(12) = XML_Document.CreateElement("Color_02")
                    Knoten(13) = XML_Document.CreateElement("Color_03")
                    Knoten(14) = XML_Document.CreateElement("Color_04")
                    Knoten(15) = XML_Document.CreateElement("Color_05")
                    Knoten(16) = XML_Document.CreateElement("Color_06")
                    Knoten(17) = XML_Document.CreateElement("Color_07")
                    Knoten(18) = XML_Document.CreateElement("Color_08")
                    Knoten(19) = XML_Document.CreateElement("Color_09")
                    Knoten(20) = XML_Document.CreateElement("Color_10")
                    Knoten(21) = XML_Document.CreateElement("Color_11")
                    Knoten(22) = XML_Document.CreateElement("Color_12")
                    Knoten(23) = XML_Document.CreateElement("Color_13")
                    Knoten(24) = XML_Document.CreateElement("Color_14")
                    Knoten(25) = XML_Document.CreateElement("Color_15")
                    Knoten(26) = XML_Document.CreateElement("Color_16")
                    Knoten(27) = XML_Document.CreateElement("Color_17")
                    Knoten(28) = XML_Document.CreateElement("Color_18")
                    Knoten(29) = XML_Document.CreateElement("Color_19")

                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Name)
                    Knoten(0).AppendChild(TextKnoten)
                    ' CStr uses the current culture; under a German culture 0.5 is written as
                    ' "0,5", which OpenCSF reads back with CDbl under the same culture.
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_01))
                    Knoten(1).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_02))
                    Knoten(2).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_03))
                    Knoten(3).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_04))
                    Knoten(4).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_05))
                    Knoten(5).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_06))
                    Knoten(6).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_07))
                    Knoten(7).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_08))
                    Knoten(8).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_09))
                    Knoten(9).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(CStr(ColorSets(Index).Border_10))
                    Knoten(10).AppendChild(TextKnoten)

                    ' Written as alpha, red, green, blue; opaque red becomes "255|255|0|0".
                    ' OpenCSF passes the parts to Color.FromArgb in this same order.
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_01.A & "|" & ColorSets(Index).Color_01.R & "|" & ColorSets(Index).Color_01.G & "|" & ColorSets(Index).Color_01.B)
                    Knoten(11).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_02.A & "|" & ColorSets(Index).Color_02.R & "|" & ColorSets(Index).Color_02.G & "|" & ColorSets(Index).Color_02.B)
                    Knoten(12).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_03.A & "|" & ColorSets(Index).Color_03.R & "|" & ColorSets(Index).Color_03.G & "|" & ColorSets(Index).Color_03.B)
                    Knoten(13).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_04.A & "|" & ColorSets(Index).Color_04.R & "|" & ColorSets(Index).Color_04.G & "|" & ColorSets(Index).Color_04.B)
                    Knoten(14).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_05.A & "|" & ColorSets(Index).Color_05.R & "|" & ColorSets(Index).Color_05.G & "|" & ColorSets(Index).Color_05.B)
                    Knoten(15).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_06.A & "|" & ColorSets(Index).Color_06.R & "|" & ColorSets(Index).Color_06.G & "|" & ColorSets(Index).Color_06.B)
                    Knoten(16).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_07.A & "|" & ColorSets(Index).Color_07.R & "|" & ColorSets(Index).Color_07.G & "|" & ColorSets(Index).Color_07.B)
                    Knoten(17).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_08.A & "|" & ColorSets(Index).Color_08.R & "|" & ColorSets(Index).Color_08.G & "|" & ColorSets(Index).Color_08.B)
                    Knoten(18).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_09.A & "|" & ColorSets(Index).Color_09.R & "|" & ColorSets(Index).Color_09.G & "|" & ColorSets(Index).Color_09.B)
                    Knoten(19).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_10.A & "|" & ColorSets(Index).Color_10.R & "|" & ColorSets(Index).Color_10.G & "|" & ColorSets(Index).Color_10.B)
                    Knoten(20).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_11.A & "|" & ColorSets(Index).Color_11.R & "|" & ColorSets(Index).Color_11.G & "|" & ColorSets(Index).Color_11.B)
                    Knoten(21).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_12.A & "|" & ColorSets(Index).Color_12.R & "|" & ColorSets(Index).Color_12.G & "|" & ColorSets(Index).Color_12.B)
                    Knoten(22).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_13.A & "|" & ColorSets(Index).Color_13.R & "|" & ColorSets(Index).Color_13.G & "|" & ColorSets(Index).Color_13.B)
                    Knoten(23).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_14.A & "|" & ColorSets(Index).Color_14.R & "|" & ColorSets(Index).Color_14.G & "|" & ColorSets(Index).Color_14.B)
                    Knoten(24).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_15.A & "|" & ColorSets(Index).Color_15.R & "|" & ColorSets(Index).Color_15.G & "|" & ColorSets(Index).Color_15.B)
                    Knoten(25).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_16.A & "|" & ColorSets(Index).Color_16.R & "|" & ColorSets(Index).Color_16.G & "|" & ColorSets(Index).Color_16.B)
                    Knoten(26).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_17.A & "|" & ColorSets(Index).Color_17.R & "|" & ColorSets(Index).Color_17.G & "|" & ColorSets(Index).Color_17.B)
                    Knoten(27).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_18.A & "|" & ColorSets(Index).Color_18.R & "|" & ColorSets(Index).Color_18.G & "|" & ColorSets(Index).Color_18.B)
                    Knoten(28).AppendChild(TextKnoten)
                    TextKnoten = XML_Document.CreateTextNode(ColorSets(Index).Color_19.A & "|" & ColorSets(Index).Color_19.R & "|" & ColorSets(Index).Color_19.G & "|" & ColorSets(Index).Color_19.B)
                    Knoten(29).AppendChild(TextKnoten)

                    ColorSetKnoten.AppendChild(Knoten(0))
                    ColorSetKnoten.AppendChild(Knoten(1))
                    ColorSetKnoten.AppendChild(Knoten(2))
                    ColorSetKnoten.AppendChild(Knoten(3))
                    ColorSetKnoten.AppendChild(Knoten(4))
                    ColorSetKnoten.AppendChild(Knoten(5))
                    ColorSetKnoten.AppendChild(Knoten(6))
                    ColorSetKnoten.AppendChild(Knoten(7))
                    ColorSetKnoten.AppendChild(Knoten(8))
                    ColorSetKnoten.AppendChild(Knoten(9))
                    ColorSetKnoten.AppendChild(Knoten(10))
                    ColorSetKnoten.AppendChild(Knoten(11))
                    ColorSetKnoten.AppendChild(Knoten(12))
                    ColorSetKnoten.AppendChild(Knoten(13))
                    ColorSetKnoten.AppendChild(Knoten(14))
                    ColorSetKnoten.AppendChild(Knoten(15))
                    ColorSetKnoten.AppendChild(Knoten(16))
                    ColorSetKnoten.AppendChild(Knoten(17))
                    ColorSetKnoten.AppendChild(Knoten(18))
                    ColorSetKnoten.AppendChild(Knoten(19))
                    ColorSetKnoten.AppendChild(Knoten(20))
                    ColorSetKnoten.AppendChild(Knoten(21))
                    ColorSetKnoten.AppendChild(Knoten(22))
                    ColorSetKnoten.AppendChild(Knoten(23))
                    ColorSetKnoten.AppendChild(Knoten(24))
                    ColorSetKnoten.AppendChild(Knoten(25))
                    ColorSetKnoten.AppendChild(Knoten(26))
                    ColorSetKnoten.AppendChild(Knoten(27))
                    ColorSetKnoten.AppendChild(Knoten(28))
                    ColorSetKnoten.AppendChild(Knoten(29))

                    ' The finished set goes under the root, so the file lists sets in slot order.
                    XML_Document.DocumentElement.AppendChild(ColorSetKnoten)
                End If
            Next

            ' Overwrites the target path. The original is still held in the temp folder at this
            ' point.
            XML_Document.Save(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf")

            ' The save succeeded, so the backup copy is no longer needed.
            If IO.File.Exists(IO.Path.GetTempPath() & "$$csf$$.tmp") Then
                IO.File.Delete(IO.Path.GetTempPath() & "$$csf$$.tmp")
            End If

            Cursor.Current = Cursors.Default

        Catch
            Cursor.Current = Cursors.Default

            ' A backup exists only if a ColorSets.csf was present before the save began.
            If IO.File.Exists(IO.Path.GetTempPath() & "$$csf$$.tmp") Then
                ' File.Move throws on an existing target, so any new, possibly partial, file is
                ' removed before the backup is moved back.
                If IO.File.Exists(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf") Then
                    IO.File.Delete(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf")
                End If
                IO.File.Move(IO.Path.GetTempPath() & "$$csf$$.tmp", MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf")
                IO.File.Delete(IO.Path.GetTempPath() & "$$csf$$.tmp")
                MsgBox("Es ist ein Problem beim Speichern aufgetreten." & vbCr & "Sicherheitskopie wurde wiederhergestellt.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Reached when there was no earlier file to move back.
            MsgBox("Es ist ein Problem beim Speichern aufgetreten." & vbCr & "Sicherheitskopie konnte nicht wiederhergestellt werden.", MsgBoxStyle.Information)
        End Try

    End Sub

#End Region

#End Region

#Region "Arrays"

    Public Gindex As Integer = -1 '"GlobalInfoIndex"

    Public Structure PosHeight
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer
    End Structure


    ''' <summary>
    ''' Layout and colour settings of one page, held in the shared Pages field.
    ''' </summary>
    Public Structure Page_Settings

        Dim PageName As String
        Dim PageColor As Color
        Dim PageWidth As Long
        Dim PageHeight As Long
        Dim BackgroundImage As String
        Dim BackgroundImageLayout As Byte
        Dim BackgroundSound As String
        Dim BackgroundSoundAttrib As Byte

    End Structure

    ''' <summary>
    ''' Extra properties kept for a label beyond the control's own. ControlCommandos is a reference
    ''' type, so copying the structure shares the same list, and it is Nothing until a list is
    ''' assigned.
    ''' </summary>
    Public Structure Extended_Label

        Dim _Blank As Boolean
        Dim Used As Boolean
        Dim ToolTipText As String
        Dim Offset_X_Var As String
        Dim Offset_X As Integer
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        Dim Visible_Var As String
        Dim Visible As Byte
        Dim Visible_From As Integer
        Dim Visible_To As Integer
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        Dim Backcolor_CS As String '"Backcolor_ColorSet"
        Dim Forecolor_CS As String '"Forecolor_ColorSet"
        Dim ControlCommandos As Collections.ArrayList

    End Structure

    ''' <summary>
    ''' Properties for an input/output field, including its value limits and the variable names for
    ''' input and output. As in Extended_Label, copies of the structure share one ControlCommandos
    ''' list.
    ''' </summary>
    Public Structure Extended_EAFeld

        Dim _Blank As Boolean
        Dim Used As Boolean
        Dim ToolTipText As String
        Dim Offset_X_Var As String
        Dim Offset_X As Integer
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        Dim Visible_Var As String
        Dim Visible As Byte
        Dim Visible_From As Integer
        Dim Visible_To As Integer
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        Dim Backcolor_CS As String '"Backcolor_ColorSet"
        Dim Forecolor_CS As String '"Forecolor_ColorSet"
        Dim UpperLimit As Long
        Dim LowerLimit As Long
        Dim FieldTyp As String '"Eingabe"/"Anzeige"
        Dim DataTyp As String '"Zeichen" "Dual" "Int 8" "Int 16" "Int 32" "Real 32" "Real 64"
        Dim Input_Var As String
        Dim Output_Var As String
        Dim ControlCommandos As Collections.ArrayList

    End Structure

    ''' <summary>
    ''' Extra properties for a combo box; the set has background colour fields only, no foreground.
    ''' </summary>
    Public Structure Extended_ComboBox

        Dim _Blank As Boolean
        Dim Used As Boolean
        Dim ToolTipText As String
        Dim Offset_X_Var As String
        Dim Offset_X As Integer
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        Dim Visible_Var As String
        Dim Visible As Byte
        Dim Visible_From As Integer
        Dim Visible_To As Integer
        Dim Backcolor_Var As String
        Dim Backcolor_CS As String '"Backcolor_ColorSet"
        Dim ControlCommandos As Collections.ArrayList

    End Structure

    ''' <summary>
    ''' Extra properties for a button, including the text shown while it is pressed.
    ''' </summary>
    Public Structure Extended_Button

        Dim _Blank As Boolean
        Dim Used As Boolean
        Dim ToolTipText As String
        Dim Offset_X_Var As String
        Dim Offset_X As Integer
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        Dim Visible_Var As String
        Dim Visible As Byte
        Dim Visible_From As Integer
        Dim Visible_To As Integer
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        Dim Backcolor_CS As String '"Backcolor_ColorSet"
        Dim Forecolor_CS As String '"Forecolor_ColorSet"
        Dim PushedText As String
        Dim Switch As Boolean '<-- Umstellbarer Knopf
        Dim ControlCommandos As Collections.ArrayList

    End Structure

    ''' <summary>
    ''' Extra properties for a picture box, including the path of its background image.
    ''' </summary>
    Public Structure Extended_PictureBox

        Dim _Blank As Boolean
        Dim Used As Boolean
        Dim ToolTipText As String
        Dim Offset_X_Var As String
        Dim Offset_X As Integer
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        Dim Visible_Var As String
        Dim Visible As Byte
        Dim Visible_From As Integer
        Dim Visible_To As Integer
        Dim Backcolor_Var As String
        Dim Backcolor_CS As String '"Backcolor_ColorSet"
        Dim BackgroundImage As String
        Dim ControlCommandos As Collections.ArrayList

    End Structure

    ''' <summary>
    ''' One slot of ColorSets. OpenCSF sets Used when the set has a Name. Deleted keeps a slot out
    ''' of SaveCSF and out of the combo lists. The 10 borders and 19 colors are the fields written
    ''' per set.
    ''' </summary>
    Public Structure ColorSetFile
        Dim Name As String
        Dim Used As Boolean
        Dim Deleted As Boolean
        Dim Border_01 As Double
        Dim Border_02 As Double
        Dim Border_03 As Double
        Dim Border_04 As Double
        Dim Border_05 As Double
        Dim Border_06 As Double
        Dim Border_07 As Double
        Dim Border_08 As Double
        Dim Border_09 As Double
        Dim Border_10 As Double
        Dim Color_01 As Color
        Dim Color_02 As Color
        Dim Color_03 As Color
        Dim Color_04 As Color
        Dim Color_05 As Color
        Dim Color_06 As Color
        Dim Color_07 As Color
        Dim Color_08 As Color
        Dim Color_09 As Color
        Dim Color_10 As Color
        Dim Color_11 As Color
        Dim Color_12 As Color
        Dim Color_13 As Color
        Dim Color_14 As Color
        Dim Color_15 As Color
        Dim Color_16 As Color
        Dim Color_17 As Color
        Dim Color_18 As Color
        Dim Color_19 As Color
    End Structure

    ''' <summary>
    ''' Holds a single default slot until OpenCSF resizes it to 1000.
    ''' </summary>
    Public ColorSets(0) As ColorSetFile

    ''' <summary>
    ''' Returns the first index from 0 to 999 whose element is Nothing (Type 0) or has Used = False
    ''' (Type 1), read by late binding. Exceptions, such as an index past the array end, are
    ''' swallowed and the scan goes on. With none found, the default return value 0 is kept. For
    ''' example, slots 0–2 used returns 3, but a one-slot array whose slot is used returns 0, the
    ''' same as an empty slot 0.
    ''' </summary>
    Public Function NextFreeIndex(ByVal Index As Array, Optional ByVal Type As Byte = 0) As Integer

        For cnt As Integer = 0 To 999

            Try
                If Type = 0 Then

                    If Index(cnt) = Nothing Then
                        NextFreeIndex = cnt
                        Exit For
                    End If

                ElseIf Type = 1 Then

                    If Index(cnt).Used = False Then
                        NextFreeIndex = cnt
                        Exit For
                    End If

                End If
            Catch
            End Try

        Next

    End Function

    Public Function MaxIndex(ByVal Index As Array, Optional ByVal Type As Byte = 0) As Integer
        ' The function's return variable starts at 0, so the result equals NextFreeIndex for the
        ' same arguments.
        MaxIndex += NextFreeIndex(Index, Type)
    End Function

#End Region

#Region "Konvertierer"

    Public SelectedDrawType As Integer
    Public AutoSelected As Boolean

    ''' <summary>
    ''' Parses a decimal number and builds its 32-bit single-precision bit pattern as an integer
    ''' value in Exp: the sign at bit 31, the biased exponent in bits 30–23, and the mantissa in
    ''' bits 22–0. fcp_ausgabe receives that pattern as a number, not the float it encodes. Negative
    ''' inputs give the signed 32-bit value.
    ''' </summary>
    Public Sub FloatKonverter(ByVal fcp_toconv As String)
        'vorzeichenbit=  0 = positiv
        '                1 = negativ

        Dim Pre As Double
        Dim Exp As Double
        Dim Rm As Double
        Dim Div As Double
        Dim N As Double
        Dim E2 As Double
        Dim I As Double
        Dim N2 As Double
        Dim Neg As Boolean

        Try
            ' The output is cleared first, so every early exit below leaves it at 0.
            fcp_ausgabe = 0

            Exp = 0

            'dieses modul wandelt decimale single-praezisions fcp-zahlen in
            'binary-code nach aussen um ausgabe-format nach IEEE 754
            'obere grenze: 3.4E+38    untere grenze 1.18E-38

            If fcp_toconv = "" Then
                Exit Sub
            End If

            ' An empty string, a lone sign or a zero returns 0 with no message. For the first
            ' three, CDbl would otherwise throw and reach the message in the catch.
            If fcp_toconv = "-" Then
                Exit Sub
            End If

            If fcp_toconv = "+" Then
                Exit Sub
            End If

            If CDbl(fcp_toconv) = 0 Then
                fcp_ausgabe = 0
                Exit Sub
            End If

            If CDbl(fcp_toconv) < 0 Then
                Neg = True
                ' Sets bit 31 (2^31) for the sign, then makes the value positive; the late-bound x
                ' - 2x turns "-6.5" into "6.5".
                Exp += &H80000000L
                fcp_toconv -= (CDbl(fcp_toconv) * 2)
            End If


            ' Finds the biased exponent N with 1 <= value / 2^(N-127) < 2. For 6.5, N = 129 gives
            ' 6.5 / 4 = 1.625.
            For N = 1 To 254

                Pre = N - 127
                E2 = (2 ^ Pre)
                I = CDbl(fcp_toconv) / E2
                If I >= 1 And I < 2 Then Exit For

            Next N

            ' No N fits the value, meaning it lies outside the normal single range, so the output
            ' stays 0.
            If I < 1 Or I >= 2 Then
                Exp = 0
                Exit Sub
            End If

            ' The fraction after the implicit leading 1; for 6.5 it is 0.625.
            Rm = I - 1

            ' Writes the eight bits of N into bits 30 to 23 using divisors 128 down to 1. N = 129
            ' = 128 + 1 sets bits 30 and 23.
            Div = 256
            For E2 = 30 To 23 Step -1

                Div = Div / 2
                If (N / Div >= 1) Then
                    N -= Div
                    Exp += 2 ^ E2
                End If

            Next E2

            ' Fraction bit 2^E2 goes to bit 23 + E2, so 2^-1 lands in bit 22. 0.625 = 0.5 + 0.125
            ' sets bits 22 and 20, giving 0x40D00000 for 6.5. Any remainder below 2^-23 is dropped
            ' without rounding.
            For E2 = -1 To -23 Step -1

                N2 = 23 + E2
                If (Rm / (2 ^ E2) >= 1) Then
                    Rm -= (2 ^ E2)
                    Exp += (2 ^ N2)
                End If

            Next E2

            If Neg = True Then
                ' Turns the unsigned pattern into its signed 32-bit value. For -6.5, 0xC0D00000 =
                ' 3234856960 becomes 3234856960 − 4294967296 = −1060110336.
                Exp -= &H100000000
            End If

            fcp_ausgabe = CSng(Exp)

            Exit Sub
        Catch
            ' Reached for text CDbl cannot parse; fcp_ausgabe is already 0 at this point.
            shoutout = MsgBox("Wert für VariablenTyp zu groß oder zu klein!", MsgBoxStyle.Information)

        End Try
        Exit Sub

    End Sub

    Public fcp_ausgabe As Single

#Region "Neu"

    ''' <summary>
    ''' Reverses FloatKonverter. It takes a 32-bit pattern held as a numeric Single, splits it into
    ''' sign, exponent and mantissa, and writes (1 + mantissa) · 2^(exponent − 127) to BCV_Ergebniss
    ''' with one decimal place. Example: 1087373312 (0x40D00000) has exponent 129 and mantissa
    ''' 0.625, so it decodes to 1.625 · 4 = 6.5.
    ''' </summary>
    Public Sub BinaryConverter(ByVal SingleToBinary As Single)

        Dim Zahl As Double
        Dim Neg As Boolean

        If SingleToBinary = 0 Then
            BCV_Ergebniss = Format(0, "0.0")
            Exit Sub
        End If

        Dim NowValue, ValueToMinus As Single
        Dim IsPos As Boolean
        Dim PhrasenCount As Single
        Dim Exp As Single
        Dim Mnt As Single

        NowValue = SingleToBinary

        If SingleToBinary < 0 Then
            ' A negative input is the signed form of a pattern with bit 31 set; adding 2^32
            ' restores the unsigned value before the bits are taken from the top down.
            NowValue = NowValue + 4294967296.0
        End If

        ' Each pass tests bit PhrasenCount and subtracts 2^PhrasenCount when it is set. IsPos
        ' records whether that bit was set.
        For PhrasenCount = 31 To 0 Step -1

            ValueToMinus = NowValue - (2 ^ PhrasenCount)

            If ValueToMinus < 0 Then
                IsPos = False
            End If

            If ValueToMinus >= 0 Then
                NowValue = NowValue - (2 ^ PhrasenCount)
                IsPos = True
            End If

            If PhrasenCount = 31 Then 'Prüfung auf positiv negativ
                If IsPos = True Then
                    Neg = True
                End If

            ElseIf PhrasenCount > 22 Then 'Exponentenbildung
                If IsPos = True Then
                    ' Bit P of 23–30 adds 2^(P − 23), so bit 30 adds 128 and bit 23 adds 1.
                    Exp = Exp + (2 ^ (PhrasenCount - 23))
                End If

            Else
                If IsPos = True Then 'Mantissabildung
                    ' The exponent simplifies to P − 23, so bit 22 adds 0.5 and bit 0 adds 2^-23.
                    Mnt = Mnt + (2 ^ (23 - PhrasenCount - (2 * (23 - PhrasenCount))))
                End If
            End If

        Next

        ' An all-zero exponent and mantissa gives "0.0" whatever the sign bit. An exponent of 255
        ' with a zero mantissa gives "Unendlich" without a sign.
        If Mnt = 0 And Exp = 0 Then
            BCV_Ergebniss = Format(0, "0.0")
            Exit Sub

        ElseIf Mnt = 0 And Exp = 255 Then
            BCV_Ergebniss = "Unendlich"
            Exit Sub

        End If

        Zahl = (1 + Mnt) * (2 ^ (Exp - 127))

        ' x − 2x negates the magnitude when the sign bit was set.
        If Neg = True Then Zahl -= (2 * Zahl)
        BCV_Ergebniss = Format(Zahl, "0.0")

    End Sub

    Public BCV_Ergebniss As String

#End Region

    ''' <summary>
    ''' Splits a value from 0 to 255 into eight bit flags, with Result7 the most significant. Every
    ''' flag is assigned on its pass, so earlier caller values are overwritten. Example: 5 gives
    ''' Result2 = 1, Result0 = 1 and all others 0.
    ''' </summary>
    Public Sub conv_by2bi(ByVal ByteCode As Single, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0, _
                Optional ByRef Result2 As Byte = 0, Optional ByRef Result3 As Byte = 0, Optional ByRef Result4 As Byte = 0, _
                Optional ByRef Result5 As Byte = 0, Optional ByRef Result6 As Byte = 0, Optional ByRef Result7 As Byte = 0)
        Dim Step_One As Single
        Dim Code_Bleibt As Single
        Dim BitCount As Integer = 7

        Code_Bleibt = ByteCode
        Do
            Step_One = Code_Bleibt / (2 ^ BitCount)
            If Step_One >= 1 Then
                Code_Bleibt = Code_Bleibt - (2 ^ BitCount)
                If BitCount = 7 Then Result7 = 1
                If BitCount = 6 Then Result6 = 1
                If BitCount = 5 Then Result5 = 1
                If BitCount = 4 Then Result4 = 1
                If BitCount = 3 Then Result3 = 1
                If BitCount = 2 Then Result2 = 1
                If BitCount = 1 Then Result1 = 1
                If BitCount = 0 Then Result0 = 1
            ElseIf Step_One < 1 Then
                Step_One = Code_Bleibt
                If BitCount = 7 Then Result7 = 0
                If BitCount = 6 Then Result6 = 0
                If BitCount = 5 Then Result5 = 0
                If BitCount = 4 Then Result4 = 0
                If BitCount = 3 Then Result3 = 0
                If BitCount = 2 Then Result2 = 0
                If BitCount = 1 Then Result1 = 0
                If BitCount = 0 Then Result0 = 0
            End If

            BitCount = BitCount - 1
        Loop Until BitCount < 0

    End Sub

    ''' <summary>
    ''' Splits a value from 0 to 65535 into a high byte (Result0) and a low byte (Result1). Example:
    ''' 1000 = 0x03E8 gives Result0 = 3 and Result1 = 232. A negative value passes no bit test and
    ''' leaves both at 0.
    ''' </summary>
    Public Sub conv_in2by(ByVal IntCode As Single, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0)
        Dim Step_One As Single
        Dim Code_Bleibt As Single
        Dim BitCount As Integer = 15

        ' Both bytes are built with +=, so they are cleared before the loop.
        Result0 = 0
        Result1 = 0

        Code_Bleibt = IntCode
        Do
            Step_One = Code_Bleibt / (2 ^ BitCount)
            If Step_One >= 1 Then
                Code_Bleibt = Code_Bleibt - (2 ^ BitCount)
                If BitCount = 15 Then Result0 += 128
                If BitCount = 14 Then Result0 += 64
                If BitCount = 13 Then Result0 += 32
                If BitCount = 12 Then Result0 += 16
                If BitCount = 11 Then Result0 += 8
                If BitCount = 10 Then Result0 += 4
                If BitCount = 9 Then Result0 += 2
                If BitCount = 8 Then Result0 += 1

                If BitCount = 7 Then Result1 += 128
                If BitCount = 6 Then Result1 += 64
                If BitCount = 5 Then Result1 += 32
                If BitCount = 4 Then Result1 += 16
                If BitCount = 3 Then Result1 += 8
                If BitCount = 2 Then Result1 += 4
                If BitCount = 1 Then Result1 += 2
                If BitCount = 0 Then Result1 += 1


            ElseIf Step_One < 1 Then
                Step_One = Code_Bleibt

            End If

            BitCount = BitCount - 1
        Loop Until BitCount < 0

    End Sub

    ''' <summary>
    ''' Splits a 32-bit value into four bytes, most significant first in Result0. Example: 70000 =
    ''' 0x00011170 gives 0, 1, 17 and 112. Input comes as a Single, so only values that a Single
    ''' holds exactly split as written.
    ''' </summary>
    Public Sub conv_di2by(ByVal IntCode As Single, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0, _
                           Optional ByRef Result2 As Byte = 0, Optional ByRef Result3 As Byte = 0)
        Dim Step_One As Single
        Dim Code_Bleibt As Single
        Dim BitCount As Integer = 31

        ' Cleared first because every byte is summed with +=.
        Result0 = 0
        Result1 = 0
        Result2 = 0
        Result3 = 0

        Code_Bleibt = IntCode
        Do
            Step_One = Code_Bleibt / (2 ^ BitCount)
            If Step_One >= 1 Then
                Code_Bleibt = Code_Bleibt - (2 ^ BitCount)
                If BitCount = 31 Then Result0 += 128
                If BitCount = 30 Then Result0 += 64
                If BitCount = 29 Then Result0 += 32
                If BitCount = 28 Then Result0 += 16
                If BitCount = 27 Then Result0 += 8
                If BitCount = 26 Then Result0 += 4
                If BitCount = 25 Then Result0 += 2
                If BitCount = 24 Then Result0 += 1

                If BitCount = 23 Then Result1 += 128
                If BitCount = 22 Then Result1 += 64
                If BitCount = 21 Then Result1 += 32
                If BitCount = 20 Then Result1 += 16
                If BitCount = 19 Then Result1 += 8
                If BitCount = 18 Then Result1 += 4
                If BitCount = 17 Then Result1 += 2
                If BitCount = 16 Then Result1 += 1


                If BitCount = 15 Then Result2 += 128
                If BitCount = 14 Then Result2 += 64
                If BitCount = 13 Then Result2 += 32
                If BitCount = 12 Then Result2 += 16
                If BitCount = 11 Then Result2 += 8
                If BitCount = 10 Then Result2 += 4
                If BitCount = 9 Then Result2 += 2
                If BitCount = 8 Then Result2 += 1

                If BitCount = 7 Then Result3 += 128
                If BitCount = 6 Then Result3 += 64
                If BitCount = 5 Then Result3 += 32
                If BitCount = 4 Then Result3 += 16
                If BitCount = 3 Then Result3 += 8
                If BitCount = 2 Then Result3 += 4
                If BitCount = 1 Then Result3 += 2
                If BitCount = 0 Then Result3 += 1

            ElseIf Step_One < 1 Then
                Step_One = Code_Bleibt
            End If

            BitCount = BitCount - 1
        Loop Until BitCount < 0

    End Sub

#End Region

#Region "neue Datei Bilder usw..."

    ''' <summary>
    ''' Tag fields for the current sound, filled by ReadFromFile; Name is the file name without its
    ''' path.
    ''' </summary>
    Public Structure SndHeader
        Dim Name As String
        Dim Titel As String
        Dim Artist As String
        Dim Album As String
        Dim Year As String
    End Structure

    Public Structure TreeNodeNow
        Dim FirstNode As Integer
        Dim SecondNode As Integer
    End Structure

    ''' <summary>
    ''' Fills the shared Puffer from the file and decodes it as a bitmap. bis = 0 means up to the
    ''' end of the file. An empty path, or any read or decode error, returns Nothing. Opening the
    ''' file happens before the Try, so a missing file throws to the caller.
    ''' </summary>
    Public Function bildanzeigen(ByVal strfile As String, ByVal von As Long, ByVal bis As Long) As Image
        'ermittelt das anzuzeigende bild durch auslesen der bytes
        If strfile = "" Then Return Nothing
        Dim fre As New System.IO.FileStream(strfile, IO.FileMode.Open, IO.FileAccess.Read)
        Try
            If bis = 0 Then bis = fre.Length
            ReDim Puffer(bis - von - 1)
            fre.Read(Puffer, von, bis - von - 1)
            Dim bitmap1 As New Bitmap(New System.IO.MemoryStream(Puffer))
            fre.Close()
            Return bitmap1
        Catch ex As Exception
            fre.Close()
        Finally
            fre.Close()
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Lists the names, without paths, of the *.tvp files in the pages folder in the order GetFiles
    ''' returns them. An empty entry at index 0 shifts file k to index k + 1, and that empty entry
    ''' ends up selected.
    ''' </summary>
    Public Sub ComboboxPageFiller(ByVal ProjectDir As String)
        Dim Seiten() As String = IO.Directory.GetFiles(ProjectDir & SubDirectory.Pages, "*.tvp")

        Form_Steuern.ComboBox_Seiten.Items.Clear()
        Form_Steuern.ComboBox_Seiten.Items.Insert(0, "")

        For Index As Integer = 0 To Seiten.Length - 1
            Dim SeitenName() As String = Split(Replace(Seiten(Index), "/", "\"), "\")
            Form_Steuern.ComboBox_Seiten.Items.Insert(Index + 1, SeitenName(SeitenName.Length - 1))
        Next

        Form_Steuern.ComboBox_Seiten.SelectedIndex = 0
    End Sub

#End Region

#Region "Page Commando-Strukturen"

    ''' <summary>
    ''' The element name waiting for its text during XMLDurchlauf; it is module state shared across
    ''' calls.
    ''' </summary>
    Public verz As String = ""

#End Region

#Region "Soundspielereinstellungen"

    Public SndTag As SndHeader

    Public Structure TreeProperty_
        Dim MainNodeText As String
        Dim MainNodeToolTipText As String
        Dim MainNodeImageIndex As Byte
    End Structure

    ''' <summary>
    ''' Play state used by the sound routines: 0 stopped, 1 playing, 2 paused.
    ''' </summary>
    Public SndStatus As Byte = 0

    ''' <summary>
    ''' From stopped or playing, it stops any current sound, reads the new file's tag and hands the
    ''' file to the player. From paused it resumes the paused sound and ignores sndfilename. If
    ''' reading the tag throws, the player is not given the new file and the state stays as sndstop
    ''' left it.
    ''' </summary>
    Public Sub sndplay(ByVal sndfilename As String)

        If SndStatus = 0 Or SndStatus = 1 Then 'Sound ist aus oder spielt
            If SndStatus = 1 Then sndstop()
            ReadFromFile(sndfilename)
            Form1.AxMediaPlayer1.FileName = sndfilename
            SndStatus = 1
        ElseIf SndStatus = 2 Then 'Sound ist Pausiert
            Form1.AxMediaPlayer1.Play()
            SndStatus = 1
        End If

    End Sub

    ''' <summary>
    ''' Clears the player's file before stopping it and marks the state as stopped.
    ''' </summary>
    Public Sub sndstop()
        Form1.AxMediaPlayer1.FileName = Nothing
        Form1.AxMediaPlayer1.Stop()
        SndStatus = 0
    End Sub

    ''' <summary>
    ''' Toggles between playing and paused; when stopped it does nothing.
    ''' </summary>
    Public Sub sndpause()
        If SndStatus = 1 Then 'spielt
            Form1.AxMediaPlayer1.Pause()
            SndStatus = 2
        ElseIf SndStatus = 2 Then 'Pausiert
            Form1.AxMediaPlayer1.Play()
            SndStatus = 1
        End If

    End Sub

    ''' <summary>
    ''' Sets SndTag.Name from the last path segment, then checks the last 128 bytes for the "TAG"
    ''' marker. When found, it reads the title, artist and album (30 bytes each) and the year (4
    ''' bytes) in that order. Otherwise these fields are emptied so values from the previous file do
    ''' not stay.
    ''' </summary>
    Private Sub ReadFromFile(ByVal filename As String)
        Dim IDFilename() As String = Split(Replace(filename, "/", "\"), "\") 'Erst Pfad abschneiden
        Dim idv1 As IO.Stream 'fürs Auslesen
        Dim buffer(2) As Byte 'Puffer zum Herausfiltern

        SndTag.Name = IDFilename(IDFilename.Length - 1)

        idv1 = New IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        ' A file shorter than 128 bytes is read from its start and has no tag.
        idv1.Seek(-Math.Min(128, idv1.Length), IO.SeekOrigin.End) 'Begin Tag
        idv1.Read(buffer, 0, 3)

        If System.Text.Encoding.ASCII.GetString(buffer).Trim = "TAG" Then
            SndTag.Titel = GetTagData(idv1, 30)
            SndTag.Artist = GetTagData(idv1, 30)
            SndTag.Album = GetTagData(idv1, 30)
            SndTag.Year = GetTagData(idv1, 4)
        Else
            SndTag.Titel = ""
            SndTag.Artist = ""
            SndTag.Album = ""
            SndTag.Year = ""
        End If

        idv1.Close()
    End Sub

    ''' <summary>
    ''' Reads length bytes from the current position, which also moves the stream forward; this is
    ''' why the calls in ReadFromFile must keep their field order. Padding spaces and NUL bytes are
    ''' trimmed from both ends. ASCII decoding turns bytes above 127 into '?'.
    ''' </summary>
    Public Function GetTagData(ByVal stream As IO.Stream, ByVal length As Integer) As String
        Dim aus As String
        Dim unaus(length - 1) As Byte
        stream.Read(unaus, 0, length)
        aus = System.Text.Encoding.ASCII.GetString(unaus)
        aus = aus.Trim(" "c, Chr(&H0))
        Return aus
    End Function

#End Region

#Region "Textboxabsicherungen"

#Region "Links bei 0"

    Public TBBA_Ausgang As Integer

    ''' <summary>
    ''' Clamps the input into TBBA_Ausgang: above 100 becomes 100, below 0 becomes 0, and text that
    ''' does not parse gives -1. In range, the text must also pass Convert.ToInt32 as a whole
    ''' number. Examples: "150" gives 100, "-3" gives 0, "42" gives 42, and "abc" gives -1.
    ''' </summary>
    Public Sub TB_Block_A(ByVal Eingang As String)
        Try
            If CDbl(Eingang) > 100 Then
                TBBA_Ausgang = 100
            ElseIf CDbl(Eingang) < 0 Then
                TBBA_Ausgang = 0
            Else
                TBBA_Ausgang = Convert.ToInt32(Eingang)
            End If

        Catch
            TBBA_Ausgang = -1
        End Try

    End Sub

#End Region

#Region "Absicherung1 : zweite Nachkommastelle"

    Public TBBB_Ausgang As Single

    ''' <summary>
    ''' Works in tenths and clamps to 0–600.0, with -1 for unparseable input, including "" because
    ''' Mid with start 0 throws. A trailing comma means a decimal separator with no digits after it,
    ''' and the part before it is used. Otherwise the value times 10 goes through Convert.ToInt32,
    ''' which rounds to the nearest whole number, half to even. With comma as the decimal separator,
    ''' "123,46" gives 1234.6, then 1235, then 123.5.
    ''' </summary>
    Public Sub TB_Block_B(ByVal Eingang As String)
        Dim CommaFlag As Integer = 0

        Try
            If Mid(Eingang, Len(Eingang), 1) = "," Then
                TBBB_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBB_Ausgang = TBBB_Ausgang * 10
                CommaFlag = 1
            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                TBBB_Ausgang = Convert.ToInt32(CDbl(Eingang) * 10)
            End If

            ' 6000 tenths is the upper limit, so "700" becomes 7000 and is returned as 600.
            If TBBB_Ausgang > 6000 Then
                TBBB_Ausgang = 6000
                TBBB_Ausgang = TBBB_Ausgang / 10
            ElseIf TBBB_Ausgang < 0 Then
                TBBB_Ausgang = 0
            Else
                ' With a trailing comma the text is converted again as typed; otherwise the
                ' rounded tenths are divided back by 10.
                If CommaFlag = 1 Then
                    TBBB_Ausgang = CSng(Eingang)
                ElseIf CommaFlag = 0 Then
                    TBBB_Ausgang = TBBB_Ausgang / 10
                End If
            End If

        Catch
            TBBB_Ausgang = -1
        End Try

    End Sub

#End Region

#Region "Absicherung2 : dritte Nachkommastelle"

    Public TBBC_Ausgang As Single

    ''' <summary>
    ''' The same scheme as TB_Block_B with an upper limit of 9999 tenths, so results lie between 0
    ''' and 999.9, and -1 signals unparseable input.
    ''' </summary>
    Public Sub TB_Block_C(ByVal Eingang As String)
        Dim CommaFlag As Integer = 0

        Try
            If Mid(Eingang, Len(Eingang), 1) = "," Then
                TBBC_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBC_Ausgang = TBBC_Ausgang * 10
                CommaFlag = 1
            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                TBBC_Ausgang = Convert.ToInt32(CDbl(Eingang) * 10)
            End If

            If TBBC_Ausgang > 9999 Then
                TBBC_Ausgang = 9999
                TBBC_Ausgang = TBBC_Ausgang / 10
            ElseIf TBBC_Ausgang < 0 Then
                TBBC_Ausgang = 0
            Else
                If CommaFlag = 1 Then
                    TBBC_Ausgang = CSng(Eingang)
                ElseIf CommaFlag = 0 Then
                    TBBC_Ausgang = TBBC_Ausgang / 10
                End If
            End If

        Catch
            TBBC_Ausgang = -1
        End Try

    End Sub

#End Region

#Region "Absicherung3 : Werte bis 100 und -100"

    Public TBBD_Ausgang As Single

    ''' <summary>
    ''' Same scheme, where values above 100 tenths return 10 and below -100 tenths -10. The error
    ''' value is -99.
    ''' </summary>
    Public Sub TB_Block_D(ByVal Eingang As String)
        Dim CommaFlag As Integer = 0

        Try
            ' As in TB_Block_B, a trailing comma is handled by converting the part before it.
            If Mid(Eingang, Len(Eingang), 1) = "," Then
                TBBD_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBD_Ausgang = TBBD_Ausgang * 10
                CommaFlag = 1
            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                TBBD_Ausgang = Convert.ToInt32(CDbl(Eingang) * 10)
            End If

            If TBBD_Ausgang > 100 Then
                TBBD_Ausgang = 100
                TBBD_Ausgang = TBBD_Ausgang / 10
            ElseIf TBBD_Ausgang < -100 Then
                TBBD_Ausgang = -100
                TBBD_Ausgang = TBBD_Ausgang / 10
            Else
                If CommaFlag = 1 Then
                    TBBD_Ausgang = CSng(Eingang)
                ElseIf CommaFlag = 0 Then
                    TBBD_Ausgang = TBBD_Ausgang / 10
                End If
            End If

        Catch
            TBBD_Ausgang = -99
        End Try

    End Sub

#End Region

#Region "Absicherung3 : Werte bis 200"

    Public TBBE_Ausgang As Single

    ''' <summary>
    ''' The same scheme with limits of 0 and 200 tenths, so results lie between 0 and 20.0;
    ''' unparseable input gives -99.
    ''' </summary>
    Public Sub TB_Block_E(ByVal Eingang As String)
        Dim CommaFlag As Integer = 0

        Try
            If Mid(Eingang, Len(Eingang), 1) = "," Then
                TBBE_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBE_Ausgang = TBBE_Ausgang * 10
                CommaFlag = 1
            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                TBBE_Ausgang = Convert.ToInt32(CDbl(Eingang) * 10)
            End If

            If TBBE_Ausgang > 200 Then
                TBBE_Ausgang = 200
                TBBE_Ausgang = TBBE_Ausgang / 10
            ElseIf TBBE_Ausgang < 0 Then
                TBBE_Ausgang = 0
            Else
                If CommaFlag = 1 Then
                    TBBE_Ausgang = CSng(Eingang)
                ElseIf CommaFlag = 0 Then
                    TBBE_Ausgang = TBBE_Ausgang / 10
                End If
            End If

        Catch
            TBBE_Ausgang = -99
        End Try

    End Sub

#End Region

#End Region

#Region "Bereichsprüfungs-Absicherung"

    Public NumTCheck As Integer

#End Region

#Region "Variablen"


#Region "Network ByteTemp"

    ''' <summary>
    ''' bildanzeigen reallocates this buffer on each call, so it holds the bytes of the last image
    ''' read.
    ''' </summary>
    Public Puffer() As Byte 'Puffer für das lesen der Daten
    Public Betriebsart As Integer 'Betriebsart STEP 7

#End Region

#End Region

#Region "TagView-Texte"

    Public ConNow As Byte = 0
    Public ReadCancel As Boolean

#End Region

#Region "neuerHandler - Testbereich"

    Public VarTreeNodeNow As TreeNodeNow

    ''' <summary>
    ''' Captured once when the module is initialised: the command-line text after the program name,
    ''' as returned by Command().
    ''' </summary>
    Public TnTron As String = Command()

#End Region

#Region "Leerobjekte"

    Public VarHandler As Control
    Public VarHandlerGfx As Control
    Public VarHandlerSnd As Control

#End Region

#Region "Einstellung : PageColor, Name, PageWidth, PageHeight, BackgroundImage, Layout"

    Public Pages As Page_Settings

#End Region

#Region "Beginn Collection von neuen Elementen für Bediendialog"

#Region "Neu 1b : 1.0x1.0:"

    ''' <summary>
    ''' Per-control extension arrays, each declared with a single slot at index 0.
    ''' </summary>
    Public ExtLabel(0) As Extended_Label
    Public ExtTextEA(0) As Extended_EAFeld
    Public ExtButton(0) As Extended_Button
    Public ExtPictureBox(0) As Extended_PictureBox
    Public ExtComboBox(0) As Extended_ComboBox

#End Region

#End Region

    ''' <summary>
    ''' Win32 SetParent, which moves a child window under a new parent window; the window handles
    ''' are passed as Integer.
    ''' </summary>
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer

#Region "Auto Select Typewitchterror"

    Public connected As Boolean
    ''' <summary>
    ''' Receives the MsgBox result in FloatKonverter's catch branch.
    ''' </summary>
    Public shoutout As MsgBoxResult
    Public sso As System.Object
    Public sea As System.EventArgs
    Public MCP As Boolean
    Public Font_Bad As Font
    Public Font_Good As Font

#End Region

End Module
