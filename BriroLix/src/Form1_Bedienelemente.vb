' Event handlers and helpers of the main form for its controller settings, file list, tables,
' sound playback and controller tree. Controller settings are gathered into a nine-element string
' array and written by SavePLCTable into a folder named after the controller under ProjectDir's
' Tags folder. Button16_Click then resets the settings panel, and IconRefresh_LV2 rebuilds the
' tree from those folders. IconRefresh and IconRefresh_LV2 fetch shell icons through SHGetFileInfo
' and append them to ImageList1 and ImageList2, with nIndex1 and nIndex2 kept in step with each
' list. The grid's Name, set by CreateVarTable or CreateFehlerTable, picks which validation the
' cell-change handler runs, and NavGear's focused index decides whether list entries are treated
' as pages, graphics or sounds.
Imports AxShockwaveFlashObjects
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.IO.File
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Net.Sockets
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Funktionen des Bedienelementes ""Einstellungen"" "

    ''' <summary>
    ''' CheckedChanged fires on the button being cleared as well as on the one being set, so each of
    ''' these four handlers tests Checked and calls Net_Config only once, for the newly selected
    ''' option.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged

        If sender.Checked Then
            Net_Config()
        End If

    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

        If sender.Checked Then
            Net_Config()
        End If

    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged

        If sender.Checked Then
            Net_Config()
        End If

    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged

        If sender.Checked Then
            Net_Config()
        End If

    End Sub

    ''' <summary>
    ''' Saves the settings under the name in TextBox13 without testing whether that name already
    ''' exists, so an existing controller folder is reused and its settings are written again by
    ''' SavePLCTable.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click 'Steuerung speichern

        Dim SteuerDir As String() = Directory.GetDirectories(ProjectDir & "Tags\")

        If TextBox13.Text = "" Then
            shoutout = MsgBox("Steuerungseinstellungen können nicht ohne Name gespeichert werden.", MsgBoxStyle.Information)
        Else
            ' Layout handed to SavePLCTable: slot 0 is the name, slot 1 the number of the checked
            ' option from "1" to "8", and slots 2 to 8 the connection fields in this fixed order;
            ' if no option is checked, slot 1 stays Nothing.
            Dim Dummy(8) As String

            Dummy(0) = TextBox13.Text

            If RadioButton1.Checked Then
                Dummy(1) = "1"
            ElseIf RadioButton2.Checked Then
                Dummy(1) = "2"
            ElseIf RadioButton3.Checked Then
                Dummy(1) = "3"
            ElseIf RadioButton4.Checked Then
                Dummy(1) = "4"
            ElseIf RadioButton5.Checked Then
                Dummy(1) = "5"
            ElseIf RadioButton6.Checked Then
                Dummy(1) = "6"
            ElseIf RadioButton7.Checked Then
                Dummy(1) = "7"
            ElseIf RadioButton8.Checked Then
                Dummy(1) = "8"
            End If

            Dummy(2) = ComboBox2.Text
            Dummy(3) = TextBox3.Text
            Dummy(4) = ComboBox3.Text
            Dummy(5) = TextBox4.Text
            Dummy(6) = TextBox5.Text
            Dummy(7) = TextBox6.Text
            Dummy(8) = TextBox7.Text

            ' The folder must exist before SavePLCTable writes into it; its name is the controller
            ' name itself.
            If Directory.Exists(ProjectDir & "Tags\" & Dummy(0)) = False Then
                MkDir(ProjectDir & "Tags\" & Dummy(0))
            End If

            SavePLCTable(Dummy, ProjectDir & "Tags\" & Dummy(0))

            ' Resetting through Button16_Click clears the fields and hides the panel, and the tree
            ' is then rebuilt so the saved controller appears in it.
            Button16_Click(sso, sea)
            IconRefresh_LV2()
        End If

    End Sub

    ''' <summary>
    ''' Creates a new controller. Unlike Button10_Click it first rejects a name that matches an
    ''' existing folder under Tags, then stores the settings in the same array layout.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button15.Click 'Steuerung anlegen

        Dim SteuerDir As String() = Directory.GetDirectories(ProjectDir & "Tags\")

        If TextBox13.Text = "" Then
            shoutout = MsgBox("Steuerungseinstellungen können nicht ohne Name gespeichert werden.", MsgBoxStyle.Information)
        Else
            Dim xy As Byte : Dim ms As String()
            ' Each folder path is split on backslashes and its last segment is compared with the
            ' typed name; for example "...\Tags\Press1" matches "Press1". Any exception while
            ' scanning is swallowed, and saving then goes ahead.
            Try
                For xy = 0 To SteuerDir.Length - 1
                    ms = Split(SteuerDir(xy).Replace("/", "\"), "\")

                    If TextBox13.Text = ms(ms.Length - 1) Then
                        shoutout = MsgBox("Steuerungsname ist bereits vorhanden.", MsgBoxStyle.Information)
                        ' Jumps past the save and the refresh to the label at the end of the
                        ' method, leaving the panel open with its input intact.
                        GoTo NoSave
                    End If
                Next xy
            Catch : End Try

            Dim Dummy(8) As String

            Dummy(0) = TextBox13.Text

            If RadioButton1.Checked Then
                Dummy(1) = "1"
            ElseIf RadioButton2.Checked Then
                Dummy(1) = "2"
            ElseIf RadioButton3.Checked Then
                Dummy(1) = "3"
            ElseIf RadioButton4.Checked Then
                Dummy(1) = "4"
            ElseIf RadioButton5.Checked Then
                Dummy(1) = "5"
            ElseIf RadioButton6.Checked Then
                Dummy(1) = "6"
            ElseIf RadioButton7.Checked Then
                Dummy(1) = "7"
            ElseIf RadioButton8.Checked Then
                Dummy(1) = "8"
            End If

            Dummy(2) = ComboBox2.Text
            Dummy(3) = TextBox3.Text
            Dummy(4) = ComboBox3.Text
            Dummy(5) = TextBox4.Text
            Dummy(6) = TextBox5.Text
            Dummy(7) = TextBox6.Text
            Dummy(8) = TextBox7.Text

            If Directory.Exists(ProjectDir & "Tags\" & Dummy(0)) = False Then
                MkDir(ProjectDir & "Tags\" & Dummy(0))
            End If

            SavePLCTable(Dummy, ProjectDir & "Tags\" & Dummy(0))

            Button16_Click(sso, sea)
            IconRefresh_LV2()
        End If
NoSave:
    End Sub

    ''' <summary>
    ''' Returns the settings panel to its start state: the name field editable, Button10 hidden, the
    ''' first option checked and every text field empty. Both save handlers call it after writing.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button16.Click 'Steuerung abbrechen/schließen

        TextBox13.Enabled = True
        Button10.Visible = False

        Panel_Steuerungen.Visible = False

        Me.RadioButton1.Checked = True
        Me.ComboBox2.Text = "" : Me.TextBox3.Text = "" : Me.ComboBox3.Text = ""
        Me.TextBox4.Text = "" : Me.TextBox5.Text = "" : Me.TextBox6.Text = ""
        Me.TextBox7.Text = "" : Me.TextBox13.Text = ""

    End Sub

#End Region

#Region " Funktionen des Bedienelementes ""Verzeichnis"" "

    ''' <summary>
    ''' Fills ListView_General with the files in Verz that match up to three search patterns, each
    ''' with its shell icon. An empty Exp2 or Exp3 adds nothing.
    ''' </summary>
    Private Sub IconRefresh(ByVal Verz As String, ByVal Exp As String, Optional ByVal Exp2 As String = "", Optional ByVal Exp3 As String = "")

        Dim WorkDir As String() = Directory.GetFiles(Verz, Exp)
        Dim WorkDir2 As String() = If(Exp2 = "", New String() {}, Directory.GetFiles(Verz, Exp2))
        Dim WorkDir3 As String() = If(Exp3 = "", New String() {}, Directory.GetFiles(Verz, Exp3))

        Dim icon As Drawing.Icon

        Dim FilePath5 As String
        Dim FilePath4 As IntPtr
        Dim FilePath3 As IntPtr
        Dim xy As Int32
        Dim shfi As SHFILEINFO = New SHFILEINFO()

        ListView_General.Clear()
        ListView_General.SmallImageList = ImageList1
        ListView_General.LargeImageList = ImageList1

        ' Fills the two string fields of the structure with null characters to fixed lengths of
        ' 260 and 80 before it is passed to SHGetFileInfo.
        shfi.szDisplayName = New String(Chr(0), 260)
        shfi.szTypeName = New String(Chr(0), 80)

        ' Sized to hold all three result sets. When every pattern finds nothing the bounds are 0
        ' To -1, which gives an empty array, and the loop below does not run.
        Dim StorageArea(0 To WorkDir.Length + WorkDir2.Length + WorkDir3.Length - 1) As String

        Array.ConstrainedCopy(WorkDir, 0, StorageArea, 0, WorkDir.Length)
        Array.ConstrainedCopy(WorkDir2, 0, StorageArea, WorkDir.Length, WorkDir2.Length)
        Array.ConstrainedCopy(WorkDir3, 0, StorageArea, WorkDir.Length + WorkDir2.Length, WorkDir3.Length)
        ' The three sets are joined and sorted by full path, so entries appear alphabetically. A
        ' file that matches two patterns is listed twice.
        Array.Sort(StorageArea)

        For xy = 0 To StorageArea.Length - 1

            FilePath5 = StorageArea(xy)

            ' Of these two shell queries, only the second one, with SHGFI_ICON, is the one whose
            ' hIcon is turned into the list image.
            FilePath3 = SHGetFileInfo(FilePath5, 0, shfi, Marshal.SizeOf(shfi), 257)
            FilePath4 = SHGetFileInfo(FilePath5, 0, shfi, Marshal.SizeOf(shfi), SHGFI_ICON)
            icon = System.Drawing.Icon.FromHandle(shfi.hIcon)
            ImageList1.Images.Add(icon)

            Dim Filename As String() = Split(FilePath5.Replace("/", "\"), ("\"))

            ' ImageList1 is not cleared here, and nIndex1 is never reset here. Each new icon is
            ' appended at the list's end, and nIndex1 is advanced once per icon so that every item
            ' points at the image just added.
            ListView_General.Items.Add(Filename(Filename.Length - 1), nIndex1) : nIndex1 += 1

        Next xy

    End Sub

    ''' <summary>
    ''' Fills the detail fields for the selected file. Under NavGear entry 3 the name is resolved
    ''' against the Graphics folder and previewed; under entry 4 it is resolved against the Sounds
    ''' folder, and the play button is enabled only when that file exists.
    ''' </summary>
    Private Sub ListView_General_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_General.SelectedIndexChanged

        If NavGear.FocusedItem.Index = 3 Then

            If ListView_General.FocusedItem.SubItems.Count > 0 Then

                TextBox54.Text = ListView_General.FocusedItem.SubItems(0).Text
                TextBox58.Text = ProjectDir & "Graphics\" & ListView_General.FocusedItem.SubItems(0).Text : Panel23.Visible = True
                Button27.Enabled = True

                ' The preview is loaded only for a file that exists, so a stale list entry leaves
                ' the previous image in place.
                If File.Exists(TextBox58.Text) = True Then
                    GraphicsPreview.Image = bildanzeigen(TextBox58.Text, 0, 0)
                End If

            End If

        ElseIf NavGear.FocusedItem.Index = 4 Then

            If ListView_General.FocusedItem.SubItems.Count > 0 Then

                TextBox63.Text = ListView_General.FocusedItem.SubItems(0).Text
                TextBox64.Text = ProjectDir & "Sounds\" & ListView_General.FocusedItem.SubItems(0).Text

                If File.Exists(TextBox64.Text) = True Then
                    Button51.Enabled = True
                Else
                    Button51.Enabled = False
                End If

                Panel24.Visible = True : Button27.Enabled = True

            Else
                Button51.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Opens the double-clicked entry according to the NavGear entry in focus: pages go to
    ''' TVPEdit.exe from the program folder, while graphics and sounds are started through
    ''' Process.Start. This relies on the paths in TextBox58 and TextBox64 that the selection
    ''' handler filled in.
    ''' </summary>
    Private Sub ListView_General_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView_General.DoubleClick

        If NavGear.FocusedItem.Index = 2 Then

            If File.Exists(Application.StartupPath & "\TVPEdit.exe") = True Then

                ' Shell with Wait set to False returns at once and does not wait for the editor to
                ' close. The folder separator of the system keeps the editor's own folder its base.
                Shell(Application.StartupPath & Path.DirectorySeparatorChar & "TVPEdit.exe " & ProjectDir & "Pages\" & ListView_General.FocusedItem.SubItems(0).Text, vbNormalFocus, False)
            Else
                MsgBox("Konnte das Programm TVPEdit.exe nicht im Verzeichnis" & vbCrLf & """" & Application.StartupPath & """" & vbCrLf & _
                            "finden. Das Laden der Datei wird abgebrochen.", MsgBoxStyle.Information, "Datei nicht gefunden.")
            End If

        ElseIf NavGear.FocusedItem.Index = 3 Then

            ' Process.Start opens the file with the application that the shell associates with its
            ' type; a failure is shown together with the path instead of being raised.
            Try
                If File.Exists(TextBox58.Text) = True Then
                    Process.Start(TextBox58.Text)
                End If
            Catch ex As Exception
                MsgBox("""" & TextBox58.Text & """" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Anwendung konnte nicht gestartet werden.")
            End Try

        ElseIf NavGear.FocusedItem.Index = 4 Then

            Try

                If File.Exists(TextBox64.Text) = True Then
                    Process.Start(TextBox64.Text)
                End If
            Catch ex As Exception
                MsgBox("""" & TextBox64.Text & """" & vbCrLf & ex.Message, MsgBoxStyle.Information, "Anwendung konnte nicht gestartet werden.")
            End Try

        End If

    End Sub

#End Region

#Region " Funktionen des Bedienelementes ""Tabellen"" "

    ''' <summary>
    ''' Rebuilds the grid as the variable table. Setting ColumnCount to 0 removes any columns
    ''' already present, so switching between table types never mixes columns.
    ''' </summary>
    Private Sub CreateVarTable() 'Variablentabelle erstellen

        Dim Kanal As New DataGridViewTextBoxColumn
        Dim Baustein As New DataGridViewTextBoxColumn
        Dim Adresse As New DataGridViewTextBoxColumn
        Dim Laenge As New DataGridViewTextBoxColumn
        Dim Datentyp As New DataGridViewComboBoxColumn

        DataGridView_General.ColumnCount = 0

        With Kanal
            .Name = "Name" : .Width = 325
        End With

        With Baustein
            .Name = "DB-Nr" : .Width = 50
        End With

        With Adresse
            .Name = "Adresse" : .Width = 80
        End With

        With Laenge
            .Name = "Länge" : .Width = 50
        End With

        With Datentyp
            .Name = "Variablen-Typ" : .Width = 100 : .AutoComplete = True

            .Items.Add("Bit")
            .Items.Add("Byte")
            .Items.Add("Word")
            .Items.Add("DWord")
            .Items.Add("Integer")
            .Items.Add("DInteger")
            .Items.Add("String")
            .Items.Add("Char")
            .Items.Add("Time")
            .Items.Add("Date&Time")
        End With

        ' The column order differs from the declaration order: Name, then Variablen-Typ, then
        ' DB-Nr, Adresse and Länge. The grid's Name is set to the value the cell-change handler
        ' compares against.
        With DataGridView_General
            .Name = "Variablentabelle"
            .Columns.Add(Kanal)
            .Columns.Add(Datentyp)
            .Columns.Add(Baustein)
            .Columns.Add(Adresse)
            .Columns.Add(Laenge)
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the grid as the alarm table with address, text, type and acknowledgement-mode
    ''' columns. The grid's Name set below is what the cell-change handler tests.
    ''' </summary>
    Private Sub CreateFehlerTable() 'Fehlertabelle erstellen

        Dim Kanal As New DataGridViewTextBoxColumn
        Dim Name As New DataGridViewTextBoxColumn
        Dim Art As New DataGridViewComboBoxColumn
        Dim Best As New DataGridViewComboBoxColumn

        DataGridView_General.ColumnCount = 0

        With Kanal
            .Name = "Adresse" : .Width = 80
        End With

        With Name
            .Name = "Fehlertext" : .Width = 340
        End With

        With Art
            .Name = "Fehlertyp" : .Width = 100 : .AutoComplete = True
            .Items.Add("Fehler")
            .Items.Add("Meldung")
        End With

        With Best
            .Name = "Bestätingungsart" : .Width = 100 : .AutoComplete = True
            .Items.Add("Keine")
            .Items.Add("Quittierung")
            .Items.Add("Ja / Nein")
        End With

        With DataGridView_General
            .Name = "Fehlertabelle"
            .Columns.Add(Kanal)
            .Columns.Add(Name)
            .Columns.Add(Art)
            .Columns.Add(Best)
        End With

    End Sub

    ''' <summary>
    ''' Validates the first column as cells are edited. NowOpening skips this while a table is being
    ''' loaded, so stored values are not rewritten.
    ''' </summary>
    Private Sub DataGridView_General_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_General.CellValueChanged

        If NowOpening = True Then Exit Sub

        If DataGridView_General.Name = "Fehlertabelle" Then 'Fehlertabelle

            If e.ColumnIndex = 0 Then

                ' Writing to CurrentCell.Value below raises this event again. This empty check
                ' ends the pass after a cell has been cleared; a normalized value such as "12.0"
                ' passes the later checks unchanged.
                If DataGridView_General.CurrentCell.Value = "" Then Exit Sub

                Try
                    ' The address form is byte.bit. For example "5.3" is kept, "5.9" and "-1.3"
                    ' are cleared with a beep, "12" becomes "12.0", and text such as "a.b" fails
                    ' in CInt and is cleared by the Catch.
                    If InStr(DataGridView_General.CurrentCell.Value, ".") Then

                        Dim Dummy As String() = Split(DataGridView_General.CurrentCell.Value, ".")

                        If CInt(Dummy(0)) < 0 Then
                            DataGridView_General.CurrentCell.Value = ""
                            Beep()
                            Exit Sub
                        Else
                            ' The bit part is accepted from 0 through 8 inclusive; anything
                            ' outside that range clears the cell.
                            If CInt(Dummy(1)) > 8 Or CInt(Dummy(1)) < 0 Then
                                DataGridView_General.CurrentCell.Value = ""
                                Beep()
                                Exit Sub
                            End If
                        End If

                    ElseIf InStr(DataGridView_General.CurrentCell.Value, ".") = 0 Then

                        DataGridView_General.CurrentCell.Value = CInt(DataGridView_General.CurrentCell.Value) & ".0"

                    End If

                Catch
                    DataGridView_General.CurrentCell.Value = ""
                    Beep()
                End Try

            End If

        ElseIf DataGridView_General.Name = "Variablentabelle" Then 'Variablentabelle

            If e.ColumnIndex = 0 Then

                If DataGridView_General.CurrentCell.Value = "" Then Exit Sub

                Try

                Catch
                    DataGridView_General.CurrentCell.Value = ""
                    Beep()
                End Try

            End If

        End If

    End Sub

#End Region

#Region " Funktionen des Bedienelementes ""Sounds und Grafiken abspielen"" "

    ''' <summary>
    ''' Closes the table view: hides the grid, its label and the panels, clears the label's Tag, and
    ''' enables NavGear and the controller tree again. Button19's Tag is set back to "0", the value
    ''' used by neither table path.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click 'Grafikansicht schließen

        DataGridView_General.Visible = False
        Label_DataGridView.Visible = False : Label_DataGridView.Tag = ""
        Panel1.Visible = False : Panel22.Visible = False
        NavGear.Enabled = True : TreeView_Steuerungen.Enabled = True
        Button19.Tag = "0"

    End Sub

    ''' <summary>
    ''' Toggles playback by Button51's Tag. "stop" starts the sound file named in TextBox64 and
    ''' switches the caption and Tag, while "play" stops it; SndTimer runs only during playback. Any
    ''' other Tag value makes a click do nothing.
    ''' </summary>
    Private Sub Button51_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button51.Click 'Sound abspielen

        If Button51.Tag = "stop" Then

            sndplay(TextBox64.Text)
            Button51.Tag = "play" : Button51.Text = "Stoppen"
            Label145.Text = TextBox64.Text : Me.SndTimer.Enabled = True
            Label144.Visible = True
            Label145.Visible = True

        ElseIf Button51.Tag = "play" Then

            sndstop()
            Button51.Tag = "stop" : Button51.Text = "Abspielen"
            Label145.Text = "" : SndTimer.Enabled = False

            Label144.Visible = False
            Label145.Visible = False

        End If

    End Sub

#End Region

#Region " Funktionen des Bedienelementes ""Steuerungen"" "

    ''' <summary>
    ''' Sets the buttons from what the node is. Node keys are full paths, so a controller node is
    ''' recognized by a config.tvplc file in its folder, while file nodes fall through to a test on
    ''' their extension.
    ''' </summary>
    Private Sub TreeView_Steuerungen_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Steuerungen.AfterSelect

        ' The node's Tag holds its image index, which keeps the same icon shown while the node is
        ' selected.
        TreeView_Steuerungen.SelectedNode.SelectedImageIndex = TreeView_Steuerungen.SelectedNode.Tag
        Dim WorkDir3 As String() = Split(TreeView_Steuerungen.SelectedNode.Text, ".")

        If File.Exists(TreeView_Steuerungen.SelectedNode.Name & "\config.tvplc") = True Then
            Button11.Enabled = True : Button12.Enabled = True : Button13.Enabled = True
            Button17.Enabled = False : Button18.Enabled = False

            ' Button13 is offered only while the controller folder has no Alarmtable.tvat yet.
            If File.Exists(TreeView_Steuerungen.SelectedNode.Name & "\Alarmtable.tvat") = True Then
                Button13.Enabled = False
            Else
                Button13.Enabled = True
            End If

        ElseIf UCase(WorkDir3(WorkDir3.Length - 1)) = "TVAT" Then
            ' The text after the last dot is compared in upper case, so "Alarmtable.tvat" splits
            ' into "Alarmtable" and "tvat" and lands here; a name without a dot compares its whole
            ' text.
            Button11.Enabled = False : Button12.Enabled = False : Button13.Enabled = False
            Button17.Enabled = False : Button18.Enabled = True
        ElseIf UCase(WorkDir3(WorkDir3.Length - 1)) = "TXT" Then
            Button11.Enabled = False : Button12.Enabled = False : Button13.Enabled = False
            Button17.Enabled = True : Button18.Enabled = False
        Else
            Button11.Enabled = False : Button12.Enabled = False : Button13.Enabled = False
            Button17.Enabled = False : Button18.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the controller tree with one top node per folder under Tags and one child per file
    ''' inside it, each with its shell icon appended to ImageList2.
    ''' </summary>
    Private Sub IconRefresh_LV2()

        Dim SteuerDir As String() = Directory.GetDirectories(ProjectDir & "Tags\")
        Dim icon As Drawing.Icon

        Dim FilePath5 As String
        Dim FilePath4 As IntPtr
        Dim FilePath3 As IntPtr
        Dim shfi As SHFILEINFO = New SHFILEINFO()

        TreeView_Steuerungen.Nodes.Clear()

        TreeView_Steuerungen.ImageList = ImageList2

        shfi.szDisplayName = New String(Chr(0), 260)
        shfi.szTypeName = New String(Chr(0), 80)

        For Each FilePath5 In SteuerDir

            FilePath3 = SHGetFileInfo(FilePath5, 0, shfi, Marshal.SizeOf(shfi), 257)
            icon = System.Drawing.Icon.FromHandle(shfi.hIcon)
            ImageList2.Images.Add(icon)

            ' nIndex2 is raised after each icon added, so nIndex2 - 1 is the position of that icon
            ' in ImageList2.
            nIndex2 += 1

            Dim Dir0 As String() = Split(FilePath5.Replace("/", "\"), ("\"))
            ' The node key is the full folder path, which AfterSelect uses to look for
            ' config.tvplc; the shown text is only the folder's last path segment.
            Dim NewEntry As Object = TreeView_Steuerungen.Nodes.Add(FilePath5, Dir0(Dir0.Length - 1), nIndex2 - 1)
            NewEntry.tag = nIndex2 - 1

            Dim FilePath6 As String

            For Each FilePath6 In Directory.GetFiles(FilePath5)

                FilePath4 = SHGetFileInfo(FilePath6, 0, shfi, Marshal.SizeOf(shfi), 257)
                icon = System.Drawing.Icon.FromHandle(shfi.hIcon)
                ImageList2.Images.Add(icon)

                nIndex2 += 1

                Dim Filename As String() = Split(FilePath6.Replace("/", "\"), ("\"))

                ' config.tvplc gets no child node, but its icon was still added and nIndex2
                ' advanced, so the counter stays in step with ImageList2.
                If Filename(Filename.Length - 1) <> "config.tvplc" Then
                    With NewEntry.Nodes.Add(FilePath6, Filename(Filename.Length - 1), nIndex2 - 1)
                        .tag = nIndex2 - 1
                    End With
                End If

            Next FilePath6

        Next FilePath5

        TreeView_Steuerungen.ExpandAll()

    End Sub

    ''' <summary>
    ''' A double-click on a .txt node runs Button17_Click and sets Button19's Tag to "1", and one on
    ''' a .tvat node runs Button18_Click and sets it to "2"; the extension is compared in upper case
    ''' as in AfterSelect.
    ''' </summary>
    Private Sub TreeView_Steuerungen_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView_Steuerungen.MouseDoubleClick

        Dim WorkDir3 As String() = Split(TreeView_Steuerungen.SelectedNode.Text, ".")

        If UCase(WorkDir3(WorkDir3.Length - 1)) = "TXT" Then

            Button17_Click(sso, sea)
            Button19.Tag = "1"

        ElseIf UCase(WorkDir3(WorkDir3.Length - 1)) = "TVAT" Then

            Button18_Click(sso, sea)
            Button19.Tag = "2"

        Else
            ' Any other node hides the grid, its label and the panel.
            DataGridView_General.Visible = False
            Label_DataGridView.Visible = False
            Panel1.Visible = False
        End If

    End Sub

#End Region

End Class
