' Loads two kinds of tables into DataGridView_General and serves several settings. A text variable
' table is parsed line by line into name, type, block, byte and bit cells while Form2 shows
' progress and ReadCancel can stop the loop. An XML error table is flattened by the recursive
' XMLDurchlauf into "<br>"-separated records in XMLstrFileData, which OpenErrTable splits and
' hands to a text box, a combo box and grid rows. The two share XMLstrFileData and verz, so the
' buffer is emptied before each walk. The rest plays sounds watched by SndTimer, resizes the form,
' creates missing project folders and writes file type keys through MyRegistry.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Definition / Deklaration "

    ' Relative Ordner
    Dim ProjectDir As String

    ' Grösse des Arbeitsbereiches

    ' Variable für Xml
    ''' <summary>
    ''' Holds the name of the element last entered by XMLDurchlauf until a text node or the next
    ''' element uses it.
    ''' </summary>
    Dim verz As String

    ''' <summary>
    ''' SndTimer is declared WithEvents so SndTimer_Tick can handle its Tick. That handler shows the
    ''' position in Label144 and resets Label145 and Button51 when playback ends.
    ''' </summary>
    Friend WithEvents SndTimer As System.Windows.Forms.Timer
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents AxMediaPlayer1 As AxMediaPlayer.AxMediaPlayer

#End Region

#Region " Variablen auslesen "

    ''' <summary>
    ''' Each line is expected as Name=DBnumber,TYPEbyte[.bit]. The parts go to cell 0 (name), cell 2
    ''' (block number without "DB"), cell 1 (type label), cell 3 (byte) and cell 4 (bit), so
    ''' "Motor=DB10,BYTE4.2" gives Motor, Byte, 10, 4 and 2. Rows are addressed by intMax, which
    ''' counts the added rows from 0. The indexes therefore match only when the grid holds no data
    ''' rows before the call.
    ''' </summary>
    Private Sub OpenVarTable(ByVal VarFile As String)
        Dim fs As New FileStream(VarFile, FileMode.Open, FileAccess.Read)
        Dim sr As New StreamReader(fs)
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the whole file is read in one call.
        Application.DoEvents()
        ' Daten auslesen
        Dim strFileData As String = sr.ReadToEnd
        ' Leser schliessen
        sr.Close()
        ' Datenbestand nach Einträgen durchsuchen
        Dim strLineData() As String = Split(strFileData, vbNewLine)
        ' Variablen
        Dim strInhZeile() As String
        Dim strProp() As String
        Dim strPoint() As String
        ' Grösster Inhalt der Schleife
        Dim intMax As Integer
        ' Starts at -1 so the first increment yields row index 0.
        intMax = -1
        Form2.Label1.Text = VarFile
        Form2.Show()
        For index As Integer = 0 To strLineData.Length - 1
            ' Empty lines and lines containing "(ALIASES)" add no row and do not advance intMax,
            ' but they still count towards the progress bar below.
            If InStr(strLineData(index), "(ALIASES)") > 0 Or strLineData(index) = vbNullString Then
            Else
                intMax = intMax + 1
                DataGridView_General.Rows.Add(1)
                ' A line that passes the filter must contain "=" and, after it, a ",".
                ' strInhZeile(1) and strProp(1) are read without a length check.
                strInhZeile = Split(strLineData(index), "=")
                DataGridView_General.Rows.Item(intMax).Cells(0).Value = strInhZeile(0)
                strProp = Split(strInhZeile(1), ",")
                DataGridView_General.Rows.Item(intMax).Cells(2).Value = Replace(strProp(0), "DB", "")
                ' Each type test requires the keyword at position 1, so "DWORD12" is not taken by
                ' the WORD branch, nor "DINT4" by INT. Order still matters where one keyword
                ' starts another: STRING is tested before S, otherwise "STRING20" would fall into
                ' the S branch. A type matching no branch leaves cells 1, 3 and 4 of the new row
                ' empty.
                If InStr(strProp(1), "BYTE") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Byte"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "BYTE", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "BYTE", "")
                    End If
                ElseIf InStr(strProp(1), "WORD") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Word"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "WORD", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "WORD", "")
                    End If
                ElseIf InStr(strProp(1), "DWORD") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "DWord"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        ' "DT" is tested before "T" because every "DT" entry also contains a "T". The
                        ' search starts after "DWORD", whose D would make "DWORDT" look like "DT".
                        If InStr(6, strProp(1), "DT") > 0 Then
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(Replace(strPoint(0), "DWORD", ""), "DT", "")
                            DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Date&Time"
                            DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                        ElseIf InStr(strProp(1), "T") > 0 Then
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(Replace(strPoint(0), "DWORD", ""), "T", "")
                            DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Time"
                            DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                        Else
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "DWORD", "")
                            DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                        End If
                    Else
                        ' Without a bit part the same DT/T choice applies to the whole text.
                        ' "DWORDDT8" loses "DWORD" to become "DT8", then loses "DT" to give byte
                        ' "8" with type Date&Time. "DWORDT8" has no "DT" from position 6 on, so
                        ' the T test makes it Time with byte "8".
                        If InStr(6, strProp(1), "DT") > 0 Then
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(Replace(strProp(1), "DWORD", ""), "DT", "")
                            DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Date&Time"
                        ElseIf InStr(strProp(1), "T") > 0 Then
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(Replace(strProp(1), "DWORD", ""), "T", "")
                            DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Time"
                        Else
                            ' A plain "DWORD8" keeps the "DWord" label set above and stores only
                            ' the byte.
                            DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "DWORD", "")
                        End If
                    End If
                ElseIf InStr(strProp(1), "INT") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Integer"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "INT", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "INT", "")
                    End If
                ElseIf InStr(strProp(1), "DINT") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "DInteger"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "DINT", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "DINT", "")
                    End If
                ElseIf InStr(strProp(1), "STRING") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "String"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "STRING", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "STRING", "")
                    End If
                ElseIf InStr(strProp(1), "S") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "String"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "S", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        ' Replace removes every "S" in the text, not only the leading one, so "S4"
                        ' gives byte "4" and the byte part must contain no S of its own.
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "S", "")
                    End If
                ElseIf InStr(strProp(1), "CHAR") = 1 Then
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Char"
                    If InStr(strProp(1), ".") > 0 Then
                        strPoint = Split(strProp(1), ".")
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strPoint(0), "CHAR", "")
                        DataGridView_General.Rows.Item(intMax).Cells(4).Value = strPoint(1)
                    Else
                        DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "CHAR", "")
                    End If
                ElseIf InStr(strProp(1), "X") = 1 Then
                    ' Bit entries get no separate bit split: "X4.3" stores "4.3" whole in cell 3
                    ' and leaves cell 4 empty.
                    DataGridView_General.Rows.Item(intMax).Cells(1).Value = "Bit"
                    DataGridView_General.Rows.Item(intMax).Cells(3).Value = Replace(strProp(1), "X", "")
                End If
            End If
            ' ReadCancel is checked once per line. When set, the rows added so far stay in the
            ' grid, the flag is reset so the next read starts uncancelled, and the method returns
            ' early.
            If ReadCancel = True Then
                ReadCancel = False
                Me.Cursor = Cursors.Arrow
                Exit Sub
            Else
                If ReadCancel = False Then
                    ' The guard avoids dividing by zero for a single-line file. The bar runs on a
                    ' 0 to 1000 scale: with 5 lines, index 2 gives 1000/4*2 = 500. That value is
                    ' not below 500 but is below 750, so the bar turns yellow. The last index
                    ' gives 1000.
                    If strLineData.Length > 1 Then
                        Form2.ProgressBar1.Value = CInt(1000 / (strLineData.Length - 1) * index)
                        If Form2.ProgressBar1.Value < 250 Then
                            Form2.ProgressBar1.ForeColor = Color.Red
                        ElseIf Form2.ProgressBar1.Value < 500 Then
                            Form2.ProgressBar1.ForeColor = Color.Orange
                        ElseIf Form2.ProgressBar1.Value < 750 Then
                            Form2.ProgressBar1.ForeColor = Color.Yellow
                        ElseIf Form2.ProgressBar1.Value < 1001 Then
                            Form2.ProgressBar1.ForeColor = Color.LightGreen
                        End If
                        Form2.ProgressBar1.Update()
                        ' DoEvents lets Form2 repaint between lines and gives handlers that may
                        ' set ReadCancel a chance to run before the next check.
                        Application.DoEvents()
                    End If
                End If
            End If
        Next
        Form2.Hide()
        Me.Cursor = Cursors.Arrow
    End Sub

#End Region

#Region " Fehlertabelle auslesen"

    ''' <summary>
    ''' Works in two passes. XMLDurchlauf turns the XML tree into "&lt;br&gt;"-separated records,
    ''' each either "Name|=|Value" or a bare element name, and the loop here maps names to targets.
    ''' ErrorDB goes to TextBox35 and MaxError to ComboBox12. Each Error record adds a grid row, and
    ''' the Address, Text, Typ and Acknowledgment values after it fill cells 0 to 3 of that row.
    ''' </summary>
    Private Sub OpenErrTable(ByVal ErrFile As String)
        Dim objDoc As New System.Xml.XmlDocument()
        Dim intMax As Integer
        intMax = -1
        ' XMLDurchlauf only appends, so the buffer is emptied first to keep records from an
        ' earlier load out of this one.
        XMLstrFileData = ""
        objDoc.Load(ErrFile)
        XMLDurchlauf(objDoc.DocumentElement)
        ' With verz empty at the start,
        ' <Errors><ErrorDB>5</ErrorDB><Error><Address>10.0</Address></Error></Errors> produces
        ' "ErrorDB|=|5<br>Error<br>Address|=|10.0<br>". The split yields ErrorDB with a value and
        ' Error as a bare name that starts a row. It also yields Address for that row and a
        ' trailing empty entry that matches no name.
        Dim XMLstrFile() As String = Split(XMLstrFileData, "<br>")
        For i As Integer = 0 To XMLstrFile.Length - 1
            Dim XMLstrProp() As String = Split(XMLstrFile(i), "|=|")
            If XMLstrProp(0) = "ErrorDB" Then
                ' Length = 2 accepts only a name with exactly one value. A bare name, or a value
                ' that itself contains "|=|", is skipped.
                If XMLstrProp.Length = 2 Then
                    Me.TextBox35.Text = XMLstrProp(1)
                End If
            ElseIf XMLstrProp(0) = "MaxError" Then
                If XMLstrProp.Length = 2 Then
                    Me.ComboBox12.Text = XMLstrProp(1)
                End If
            ElseIf XMLstrProp(0) = "Error" Then
                ' intMax counts Error records from -1, so the first Error addresses row 0. Like
                ' OpenVarTable, this assumes the grid holds no data rows beforehand.
                intMax = intMax + 1
                Me.DataGridView_General.Rows.Add(1)
            ElseIf XMLstrProp(0) = "Address" Then
                If XMLstrProp.Length = 2 Then
                    ' Address, Text, Typ and Acknowledgment write into row intMax, so they must
                    ' come after an Error record; before the first one intMax is still -1.
                    Me.DataGridView_General.Rows(intMax).Cells(0).Value = XMLstrProp(1)
                End If
            ElseIf XMLstrProp(0) = "Text" Then
                If XMLstrProp.Length = 2 Then
                    Me.DataGridView_General.Rows(intMax).Cells(1).Value = XMLstrProp(1)
                End If
            ElseIf XMLstrProp(0) = "Typ" Then
                If XMLstrProp.Length = 2 Then
                    Me.DataGridView_General.Rows(intMax).Cells(2).Value = XMLstrProp(1)
                End If
            ElseIf XMLstrProp(0) = "Acknowledgment" Then
                If XMLstrProp.Length = 2 Then
                    Me.DataGridView_General.Rows(intMax).Cells(3).Value = XMLstrProp(1)
                End If
            End If
        Next
    End Sub

#Region " Fehlertext laden "

    ''' <summary>
    ''' Walks the tree depth first. An element's name is parked in verz and written only once the
    ''' next node decides its form: a following text node writes "name|=|text" and clears verz,
    ''' while a following element writes the name alone. So &lt;Text&gt;Pumpe&lt;/Text&gt; yields
    ''' one record, and a container element such as Error yields a bare name. Only element and text
    ''' nodes are handled; other node types are passed over. A name still held in verz when the walk
    ''' ends is not written by this call.
    ''' </summary>
    Public Sub XMLDurchlauf(ByVal xmlElement As System.Xml.XmlElement)
        ' Jedes Child lesen 
        For i As Integer = 0 To xmlElement.ChildNodes.Count - 1
            ' Data in den Node laden 
            Dim xmlNode As System.Xml.XmlNode = xmlElement.ChildNodes(i)
            If xmlNode.NodeType = System.Xml.XmlNodeType.Element Then
                ' An empty verz means the previous name was already written together with its
                ' text, so nothing is flushed.
                If verz <> vbNullString Then
                    XMLstrFileData = XMLstrFileData & verz & "<br>"
                End If
                ' Set before recursing so the first node inside the child knows whose content it
                ' is.
                verz = xmlElement.ChildNodes(i).Name
                ' sollte ein Element drin sein wieder lesen 
                XMLDurchlauf(CType(xmlElement.ChildNodes(i), System.Xml.XmlElement))
            ElseIf xmlNode.NodeType = System.Xml.XmlNodeType.Text Then
                ' Clearing verz after writing keeps the name from being written again as a bare
                ' record when the next element starts.
                XMLstrFileData = XMLstrFileData & verz & "|=|" & xmlNode.Value & "<br>"
                ' Data hat keine Einträge: 
                verz = ""
            End If
            xmlNode = Nothing
        Next i
    End Sub

#End Region

#End Region

#Region " Töne abspielen starten + Stoppen "

    ''' <summary>
    ''' Only assigns the file and sets SndStatus to 1. sndstop sets it back to 0, so SndStatus shows
    ''' which of the two ran last.
    ''' </summary>
    Private Sub sndplay(ByVal sndfilename As String)
        AxMediaPlayer1.FileName = sndfilename
        SndStatus = 1
    End Sub

    Private Sub sndstop()
        AxMediaPlayer1.Stop()
        SndStatus = 0
    End Sub

    Private Sub SndTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SndTimer.Tick
        ' CInt rounds the position to a whole number for display.
        Label144.Text = CStr(CInt(AxMediaPlayer1.CurrentPosition))
        ' Playback counts as finished once the position has reached the duration. Only then is
        ' the play button reset and the timer stopped.
        If AxMediaPlayer1.CurrentPosition >= AxMediaPlayer1.Duration Then
            ' The button's Tag and caption are reset and both labels cleared or hidden. With the
            ' timer disabled, no further ticks arrive until SndTimer is enabled again.
            Button51.Tag = "stop"
            Button51.Text = "Abspielen"
            Label145.Text = ""
            SndTimer.Enabled = False
            Label144.Visible = False
            Label145.Visible = False
        End If
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        ' vbInformation alone shows just an OK button, so shoutout carries no user choice. The
        ' text describes the error DB layout: collective bit at 0.0, distributor bits 6.0 to 9.7
        ' and error bits 10.0 to 137.7.
        shoutout = MsgBox("Für die Fehlertabelle wird ein eigener DB benötigt." & vbCr & vbCr & "Als erstes wird ein FehlerSammelBit benötigt.(Adresse 0.0)" & vbCr & "Das zeigt an ob ein Fehler vorhanden ist." & vbCr & vbCr & "Nun kommen die VerteilerBits.(Adresse 6.0 - 9.7)" & vbCr & "Sie geben Aufschluss wo genau sich das Fehlerbit befindet." & vbCr & "..." & vbCr & vbCr & "Die Fehlerbits sind zwischen Adresse 10.0 und 137.7 angesiedelt." & vbCr & vbCr & "Wenn das Fehlersammelbit kommt, werden die Verteilerbits abgefragt." & vbCr & "Die Verteilerbits geben den Bereich des Fehlerbits an, der dann Abgefragt wird." & vbCr & "Durch das Fehlerbit wird der entsprechende Fehlertext ausgegeben." & vbCr & vbCr & "Mit dieser Methode können mehrere Fehler auf einmal angezeigt werden." & vbCr & "Es belastet aber den Datenverkehr nicht so stark wie einzelne permanente Abfragen.", vbInformation)
    End Sub

#End Region

#Region " Kombobox + Auswahlmenus "

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The selected text must read "width x height". For example, "1024 x 768" splits into
        ' "1024" and "768", which are converted to integers on assignment. A text without " x ",
        ' or with non-numeric parts, fails here.
        Dim strSplit() As String = Split(ComboBox1.Text, " x ")
        BalRes.Width = strSplit(0)
        BalRes.Height = strSplit(1)
        Me.Size = BalRes
        ' Form1_Resize is called directly after Me.Size is set, with the stored sso and sea
        ' arguments, so it runs against the new size.
        Form1_Resize(sso, sea)
    End Sub

#End Region

#Region " Register "

    ''' <summary>
    ''' Prüft die Einträge im Programmverzeichnis
    ''' </summary>
    Private Sub CheckProjectDir()
        ' ProjectDir is joined to each folder name without a separator, so it must already end in
        ' a backslash. Each of the six folders is created only if it is missing; existing ones and
        ' their contents are left as they are.
        If System.IO.Directory.Exists(ProjectDir & "Archives") = False Then
            MkDir(ProjectDir & "Archives")
        End If

        If System.IO.Directory.Exists(ProjectDir & "Graphics") = False Then
            MkDir(ProjectDir & "Graphics")
        End If

        If System.IO.Directory.Exists(ProjectDir & "Pages") = False Then
            MkDir(ProjectDir & "Pages")
        End If

        If System.IO.Directory.Exists(ProjectDir & "Recipes") = False Then
            MkDir(ProjectDir & "Recipes")
        End If

        If System.IO.Directory.Exists(ProjectDir & "Sounds") = False Then
            MkDir(ProjectDir & "Sounds")
        End If

        If System.IO.Directory.Exists(ProjectDir & "Tags") = False Then
            MkDir(ProjectDir & "Tags")
        End If
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        ' RegistryPanel is shown after NothingVisible runs, so it ends up visible whatever that
        ' call changed.
        NothingVisible()
        RegistryPanel.Visible = True
    End Sub

    Private Sub Button_Reg_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_Close.Click
        RegistryPanel.Visible = False
    End Sub

    Private Sub Button_Reg_TVL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVL.Click
        ' Builds the TVL file type in three parts. First comes the class key with flags, icon and
        ' default verb. Next come two verbs, open and Runtime, each with a command and a DDE
        ' application and topic. Last, the .tvl extension key points at the class, so the
        ' extension is linked only after the class is complete.
        MyRegistry.CreateKey("BriroLix_TVL_File")
        MyRegistry.SaveValue("BriroLix_TVL_File", "BrowserFlags", "8", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVL_File", "EditFlags", "0", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVL_File\DefaultIcon")
        ' The trailing ",0" picks the first icon in the file. The path lies under the program's
        ' startup folder, so the icon must exist in its Icons subfolder.
        MyRegistry.SaveValue("BriroLix_TVL_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVL_Files.ico,0", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell")
        ' The default value of shell names the verb used when a file is opened by double-click.
        MyRegistry.SaveValue("BriroLix_TVL_File\shell", "", "open", Microsoft.Win32.RegistryValueKind.String)

        MyRegistry.CreateKey("BriroLix_TVL_File\shell\open")
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\open", "", "Öffnen", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\open\command")
        ' Both paths are quoted so names with spaces stay one argument; %1 is replaced with the
        ' opened file's path when the verb runs.
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\open\command", "", Chr(34) & Application.ExecutablePath & Chr(34) & " " & Chr(34) & "%1" & Chr(34), Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\open\ddeexec")
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\open\ddeexec\Application")
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\open\ddeexec\Application", "", "BriroLix", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\open\ddeexec\Topic")
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\open\ddeexec\Topic", "", "System", Microsoft.Win32.RegistryValueKind.String)

        MyRegistry.CreateKey("BriroLix_TVL_File\shell\Runtime")
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\Runtime\command")
        ' The Runtime verb starts TVRT.exe from the startup folder instead of this executable, and
        ' names a different DDE application.
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\Runtime\command", "", Chr(34) & Application.StartupPath & "\TVRT.exe" & Chr(34) & " " & Chr(34) & "%1" & Chr(34), Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\Runtime\ddeexec")
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\Runtime\ddeexec\Application")
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\Runtime\ddeexec\Application", "", "Pelvavio-Runtime", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVL_File\shell\Runtime\ddeexec\Topic")
        MyRegistry.SaveValue("BriroLix_TVL_File\shell\Runtime\ddeexec\Topic", "", "System", Microsoft.Win32.RegistryValueKind.String)

        MyRegistry.CreateKey(".tvl")
        MyRegistry.SaveValue(".tvl", "", "BriroLix_TVL_File", Microsoft.Win32.RegistryValueKind.String)
    End Sub

    Private Sub Button_Reg_TVP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVP.Click
        ' Same layout as the TVL type, but with only the open verb, which launches TVPEdit.exe
        ' from the startup folder rather than this executable.
        MyRegistry.CreateKey("BriroLix_TVP_File")
        MyRegistry.SaveValue("BriroLix_TVP_File", "BrowserFlags", "8", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVP_File", "EditFlags", "0", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVP_File\DefaultIcon")
        MyRegistry.SaveValue("BriroLix_TVP_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVP_Files.ico,0", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVP_File\shell")
        MyRegistry.SaveValue("BriroLix_TVP_File\shell", "", "open", Microsoft.Win32.RegistryValueKind.String)

        MyRegistry.CreateKey("BriroLix_TVP_File\shell\open")
        MyRegistry.SaveValue("BriroLix_TVP_File\shell\open", "", "Öffnen", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVP_File\shell\open\command")
        MyRegistry.SaveValue("BriroLix_TVP_File\shell\open\command", "", Chr(34) & Application.StartupPath & "\TVPEdit.exe" & Chr(34) & " " & Chr(34) & "%1" & Chr(34), Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVP_File\shell\open\ddeexec")
        MyRegistry.CreateKey("BriroLix_TVP_File\shell\open\ddeexec\Application")
        MyRegistry.SaveValue("BriroLix_TVP_File\shell\open\ddeexec\Application", "", "Pelvavio-IDE", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey("BriroLix_TVP_File\shell\open\ddeexec\Topic")
        MyRegistry.SaveValue("BriroLix_TVP_File\shell\open\ddeexec\Topic", "", "System", Microsoft.Win32.RegistryValueKind.String)

        MyRegistry.CreateKey(".tvp")
        MyRegistry.SaveValue(".tvp", "", "BriroLix_TVP_File", Microsoft.Win32.RegistryValueKind.String)
    End Sub

    Private Sub Button_Reg_TVAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVAT.Click
        ' Registers only the class with flags and icon, plus the .tvat extension. No shell verbs
        ' are written, so these calls give the type an icon but no open command.
        MyRegistry.CreateKey("BriroLix_TVAT_File")
        MyRegistry.SaveValue("BriroLix_TVAT_File", "BrowserFlags", "8", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVAT_File", "EditFlags", "0", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVAT_File\DefaultIcon")
        MyRegistry.SaveValue("BriroLix_TVAT_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVAT_Files.ico,0", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey(".tvat")
        MyRegistry.SaveValue(".tvat", "", "BriroLix_TVAT_File", Microsoft.Win32.RegistryValueKind.String)
    End Sub

    Private Sub Button_Reg_TVARC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVARC.Click
        ' Same as the TVAT registration, here for .tvarc: icon and extension link only, with no
        ' verbs.
        MyRegistry.CreateKey("BriroLix_TVARC_File")
        MyRegistry.SaveValue("BriroLix_TVARC_File", "BrowserFlags", "8", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVARC_File", "EditFlags", "0", Microsoft.Win32.RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVARC_File\DefaultIcon")
        MyRegistry.SaveValue("BriroLix_TVARC_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVARC_Files.ico,0", Microsoft.Win32.RegistryValueKind.String)
        MyRegistry.CreateKey(".tvarc")
        MyRegistry.SaveValue(".tvarc", "", "BriroLix_TVARC_File", Microsoft.Win32.RegistryValueKind.String)
    End Sub

#End Region

End Class
