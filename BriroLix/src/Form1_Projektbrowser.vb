' Registers and removes the Windows file associations for the program's file types, creates new
' page files as XML, and drives the controller nodes of the project browser. Editing a variable or
' error table runs in two steps: Button17 or Button18 disables NavGear and TreeView_Steuerungen,
' loads the grid and stores the table kind in Button19.Tag and the node name in
' Label_DataGridView.Tag. Button19 then uses those two tags to pick the save routine, hides the
' grid and enables navigation again. Small panels (Panel4, Panel5) collect a file name before
' Button21 or Button24 creates the file and refreshes the icon list.
Option Explicit On
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Native layout filled by SHGetFileInfo; ByValTStr with SizeConst embeds the two strings
    ''' inline as fixed buffers of 260 and 80 characters, so the marshalled size matches what the
    ''' shell writes into.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr ' : icon
        Public iIcon As Integer ' : icoIndex
        Public dwAttributes As Integer ' : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Set to True only while Button17_Click or Button18_Click builds and fills the shared grid,
    ''' and set back to False at the end of each.
    ''' </summary>
    Private NowOpening As Boolean

    ''' <summary>
    ''' psfi is passed ByRef so the shell writes its results into the caller's structure; cbFileInfo
    ''' gives that structure's size and uFlags selects which fields are filled.
    ''' </summary>
    Private Declare Function SHGetFileInfo Lib "shell32.dll" Alias _
    "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As _
    Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, _
    ByVal uFlags As Integer) As IntPtr

    ''' <summary>
    ''' Flag for uFlags that asks SHGetFileInfo to return an icon handle in hIcon.
    ''' </summary>
    Private Const SHGFI_ICON As Integer = &H100

    ''' <summary>
    ''' Declared without an As clause, so these fields are typed Object and start out holding the
    ''' integer 0.
    ''' </summary>
    Private nIndex1 = 0
    Private nIndex2 = 0

#Region "Verknüpfungen im Betriebssystem speichern"
    ''' <summary>
    ''' The ProgID key is created and filled before the .tvrez key points to it, so the extension
    ''' never names a type key that does not exist yet.
    ''' </summary>
    Private Sub Button_Reg_TVREZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVREZ.Click
        '###############################################################################################################################################
        '#### Speichern der BriroLix Datei-Verknüpfungen
        '###############################################################################################################################################
        MyRegistry.CreateKey("BriroLix_TVREZ_File")

        ' The values are passed as the text "8" and "0" but with kind DWord, so
        ' MyRegistry.SaveValue must turn them into numbers.
        MyRegistry.SaveValue("BriroLix_TVREZ_File", "BrowserFlags", "8", RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVREZ_File", "EditFlags", "0", RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVREZ_File\DefaultIcon")
        ' An empty value name writes the key's default value; ",0" selects the first icon in the
        ' file. The path comes from Application.StartupPath, so after the program folder moves
        ' this button must run again.
        MyRegistry.SaveValue("BriroLix_TVREZ_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVREZ_Files.ico,0", RegistryValueKind.String)

        MyRegistry.CreateKey(".tvrez")

        ' The extension key's default value is the ProgID name, which links .tvrez files to the
        ' icon registered above.
        MyRegistry.SaveValue(".tvrez", "", "BriroLix_TVREZ_File", RegistryValueKind.String)

    End Sub
    ''' <summary>
    ''' Same steps as the TVREZ handler, for the .tvplc extension and its own icon file.
    ''' </summary>
    Private Sub Button_Reg_TVPLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_TVPLC.Click
        '###############################################################################################################################################
        '#### Speichern der BriroLix Datei-Verknüpfungen
        '###############################################################################################################################################
        MyRegistry.CreateKey("BriroLix_TVPLC_File")

        MyRegistry.SaveValue("BriroLix_TVPLC_File", "BrowserFlags", "8", RegistryValueKind.DWord)
        MyRegistry.SaveValue("BriroLix_TVPLC_File", "EditFlags", "0", RegistryValueKind.DWord)
        MyRegistry.CreateKey("BriroLix_TVPLC_File\DefaultIcon")
        MyRegistry.SaveValue("BriroLix_TVPLC_File\DefaultIcon", "", Application.StartupPath & "\Icons\TVPLC_Files.ico,0", RegistryValueKind.String)

        MyRegistry.CreateKey(".tvplc")

        MyRegistry.SaveValue(".tvplc", "", "BriroLix_TVPLC_File", RegistryValueKind.String)

    End Sub
    ''' <summary>
    ''' Calls the six registration handlers directly, one after another, passing sso and sea as
    ''' sender and event arguments; none of the handlers shown reads either argument.
    ''' </summary>
    Private Sub Button_Reg_ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_ALL.Click
        Button_Reg_TVL_Click(sso, sea)
        Button_Reg_TVP_Click(sso, sea)
        Button_Reg_TVAT_Click(sso, sea)
        Button_Reg_TVARC_Click(sso, sea)

        Button_Reg_TVREZ_Click(sso, sea)
        Button_Reg_TVPLC_Click(sso, sea)
    End Sub
    ''' <summary>
    ''' Deletes the ProgID key and the extension key for all six file types, the same pairs the
    ''' registration handlers create.
    ''' </summary>
    Private Sub Button_Reg_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Reg_Del.Click
        MyRegistry.DeleteKey("BriroLix_TVL_File")
        MyRegistry.DeleteKey(".tvl")
        MyRegistry.DeleteKey("BriroLix_TVP_File")
        MyRegistry.DeleteKey(".tvp")
        MyRegistry.DeleteKey("BriroLix_TVAT_File")
        MyRegistry.DeleteKey(".tvat")
        MyRegistry.DeleteKey("BriroLix_TVARC_File")
        MyRegistry.DeleteKey(".tvarc")

        MyRegistry.DeleteKey("BriroLix_TVREZ_File")
        MyRegistry.DeleteKey(".tvrez")
        MyRegistry.DeleteKey("BriroLix_TVPLC_File")
        MyRegistry.DeleteKey(".tvplc")
    End Sub
#End Region


#Region "BriroLix Seitenfile speichern"
    ''' <summary>
    ''' Writes a new page file with default settings. It refuses to run if the file already exists,
    ''' so an existing page is never overwritten. Every path out of the method, including the error
    ''' path, sets the cursor back to default.
    ''' </summary>
    Private Sub SaveTVP(ByVal ProjectSaveFile As String)
        '###############################################################################################################################################
        '#### Hinzufügen eines einzelnen Seitennamen zur Seitendatei
        '###############################################################################################################################################
        Cursor.Current = Cursors.WaitCursor
        If System.IO.File.Exists(ProjectSaveFile) Then
            MsgBox("Die Seite kann nicht erstellt werden." & vbCrLf & "Eine Seite mit dem Namen besteht bereits.", MsgBoxStyle.Information, "Die Seite kann nicht erstellt werden.")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        '#### Resourcen reservieren
        Try
            ' The root element is BriroLix_Pagefile, and Save writes the file in the ISO-8859-1
            ' encoding named in its declaration.
            Dim xmldoc As New XmlDocument
            Dim pages As XmlElement
            ' An upper bound of 7 gives eight slots, indices 0 to 7, one per child element of
            ' Page.
            Dim page_Attributes() As XmlElement = New XmlElement(7) {}

            '#### Document initialisieren
            xmldoc.LoadXml("<?xml version='1.0' encoding=" & Chr(34) & "ISO-8859-1" & Chr(34) & "?><BriroLix_Pagefile/>")

            '#### Seite anlegen
            pages = xmldoc.CreateElement("Page")

            '#### Attribute Initialisieren
            page_Attributes(0) = xmldoc.CreateElement("PageName")
            ' Index order here only matters through the AppendChild calls below, which set the
            ' order of the elements in the file.
            page_Attributes(1) = xmldoc.CreateElement("Pagecolor")
            page_Attributes(2) = xmldoc.CreateElement("BackgroundImage")
            page_Attributes(3) = xmldoc.CreateElement("BackgroundImageLayout")
            page_Attributes(4) = xmldoc.CreateElement("BackgroundSound")
            page_Attributes(5) = xmldoc.CreateElement("BackgroundSoundAttrib")
            page_Attributes(6) = xmldoc.CreateElement("PageWidth")
            page_Attributes(7) = xmldoc.CreateElement("PageHeight")

            '#### Attribut Text initialisieren
            Dim tnode As XmlText

            '#### Attribute schreiben
            tnode = xmldoc.CreateTextNode("")
            page_Attributes(0).AppendChild(tnode)
            ' Default page colour, stored as four numbers separated by "|".
            tnode = xmldoc.CreateTextNode("255|245|245|245")
            page_Attributes(1).AppendChild(tnode)
            tnode = xmldoc.CreateTextNode("")
            page_Attributes(2).AppendChild(tnode)
            ' The integer is converted implicitly to the text "0"; 800 and 600 below become the
            ' default width and height in the same way.
            tnode = xmldoc.CreateTextNode(0)
            page_Attributes(3).AppendChild(tnode)
            tnode = xmldoc.CreateTextNode("")
            page_Attributes(4).AppendChild(tnode)
            tnode = xmldoc.CreateTextNode(0)
            page_Attributes(5).AppendChild(tnode)
            tnode = xmldoc.CreateTextNode(800)
            page_Attributes(6).AppendChild(tnode)
            tnode = xmldoc.CreateTextNode(600)
            page_Attributes(7).AppendChild(tnode)

            '#### Attribute an Seitenelement anfügen
            pages.AppendChild(page_Attributes(0))
            ' Appended in index order, so each saved page lists PageName first and PageHeight
            ' last.
            pages.AppendChild(page_Attributes(1))
            pages.AppendChild(page_Attributes(2))
            pages.AppendChild(page_Attributes(3))
            pages.AppendChild(page_Attributes(4))
            pages.AppendChild(page_Attributes(5))
            pages.AppendChild(page_Attributes(6))
            pages.AppendChild(page_Attributes(7))

            '#### Seiten Element dem Dokument anfügen 
            xmldoc.DocumentElement.AppendChild(pages)

            '#### Dokument speichern
            xmldoc.Save(ProjectSaveFile)

            ' Reached only after Save succeeds; any failure jumps to the Catch block, which resets
            ' the cursor itself.
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The second line shows the exception text, for example an invalid path or missing
            ' access rights.
            MsgBox("Die Seite kann nicht erstellt werden." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Die Seite kann nicht erstellt werden.")
        End Try

    End Sub
#End Region

#Region "SteuerungsKnoten im Projektbrowser"
    ''' <summary>
    ''' Needs a selected node: with none, SelectedNode is Nothing and the first line throws. The
    ''' node's Name selects the PLC table and its Text is shown read-only.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        '###############################################################################################################################################
        '#### Eigenschaften einer Steuerung anzeigen 
        '###############################################################################################################################################
        OpenPLCTable(TreeView_Steuerungen.SelectedNode.Name)

        TextBox13.Text = TreeView_Steuerungen.SelectedNode.Text
        TextBox13.Enabled = False
        Button10.Visible = True

        Panel_Steuerungen.Visible = True
        Panel_Steuerungen.BringToFront()

        NavRightClick_Panel.Visible = False
    End Sub
    ''' <summary>
    ''' Opens the same panel as Button11 but loads no table and leaves TextBox13 as it is.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        '###############################################################################################################################################
        '#### Steuerung zuweisen
        '###############################################################################################################################################

        Panel_Steuerungen.Visible = True
        Panel_Steuerungen.BringToFront()

        NavRightClick_Panel.Visible = False
    End Sub
    ''' <summary>
    ''' Opens the name entry panel; Button24 creates the file from TextBox11 and Button23 cancels.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        '###############################################################################################################################################
        '#### Alarmdatei erstellen
        '###############################################################################################################################################
        TextBox11.Text = ""
        Panel5.Visible = True
    End Sub
    ''' <summary>
    ''' The folder is built from the selected node's Text, not its Name. For example, a node with
    ''' the text PLC1 gives ProjectDir &amp; SubDirectory.Tags &amp; "PLC1\Alarmtable.tvat".
    ''' Button13 is then disabled and the icon list is refreshed.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        '###############################################################################################################################################
        '#### Alarmdatei erstellen
        '###############################################################################################################################################
        SaveNewErrTable(ProjectDir & SubDirectory.Tags & "" & TreeView_Steuerungen.SelectedNode.Text & "\" & "Alarmtable.tvat")
        TextBox11.Text = ""
        Button13.Enabled = False
        IconRefresh_LV2()
    End Sub
    ''' <summary>
    ''' Navigation stays disabled until Button19_Click saves and turns it back on, so the user
    ''' cannot switch nodes while a table is open. CreateVarTable builds the grid before
    ''' OpenVarTable fills it.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        '###############################################################################################################################################
        '#### Variablen hinzufügen
        '###############################################################################################################################################
        NowOpening = True
        NavGear.Enabled = False
        TreeView_Steuerungen.Enabled = False

        CreateVarTable()
        OpenVarTable(TreeView_Steuerungen.SelectedNode.Name)
        Label_DataGridView.Text = "Variablentabelle: <" & TreeView_Steuerungen.SelectedNode.Name & ">"
        Label_DataGridView.Tag = TreeView_Steuerungen.SelectedNode.Name
        ' Tag "1" makes Button19_Click save this grid with SaveVarTable.
        Button19.Tag = "1"
        DataGridView_General.Visible = True
        Label_DataGridView.Visible = True
        Panel1.Visible = True

        DataGridView_General.BringToFront()
        Label_DataGridView.BringToFront()
        Panel1.BringToFront()
        NowOpening = False
    End Sub
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        '###############################################################################################################################################
        '#### Alarm und Fehler hinzufügen
        '###############################################################################################################################################
        NavGear.Enabled = False
        TreeView_Steuerungen.Enabled = False
        NowOpening = True


        CreateFehlerTable()
        OpenErrTable(TreeView_Steuerungen.SelectedNode.Name)
        Label_DataGridView.Text = "Fehlertabelle: <" & TreeView_Steuerungen.SelectedNode.Name & ">"
        Label_DataGridView.Tag = TreeView_Steuerungen.SelectedNode.Name
        ' Tag "2" makes Button19_Click use SaveErrTable; Panel22 is shown only for the error table
        ' and is hidden again there.
        Button19.Tag = "2"
        DataGridView_General.Visible = True
        Label_DataGridView.Visible = True
        Panel1.Visible = True
        Panel22.Visible = True

        DataGridView_General.BringToFront()
        Label_DataGridView.BringToFront()
        Panel1.BringToFront()

        NowOpening = False
    End Sub
#End Region

#Region "Seiten einfügen"
    ''' <summary>
    ''' Shows the page name entry panel; Button21 creates the page and Button22 cancels.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Panel4.Visible = True
    End Sub
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        TextBox10.Text = ""
        Panel4.Visible = False
    End Sub
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        ' The file name is TextBox10's text plus ".tvp", so "Start" gives Start.tvp and an empty
        ' box gives ".tvp". The icon list is refreshed even when SaveTVP refused to create the
        ' file.
        SaveTVP(ProjectDir & SubDirectory.Pages & "" & TextBox10.Text & ".tvp")
        TextBox10.Text = ""
        Panel4.Visible = False
        IconRefresh(ProjectDir & "Pages\", "*.tvp", "", "")
    End Sub
#End Region

#Region "Alarmdef Datei anlegen"
    ''' <summary>
    ''' Cancels the new file: the name is cleared so the next opening of Panel5 starts empty.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        '###############################################################################################################################################
        '#### Panel schliessen und zurücksetzen
        '###############################################################################################################################################
        TextBox11.Text = ""
        Panel5.Visible = False
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        '###############################################################################################################################################
        '#### Datei anlegen
        '###############################################################################################################################################
        File.Create(ProjectDir & SubDirectory.Tags & "" & TreeView_Steuerungen.SelectedNode.Text & "\" & TextBox11.Text & ".txt").Dispose()
        TextBox11.Text = ""
        Panel5.Visible = False
        IconRefresh_LV2()
    End Sub
#End Region

#Region "Speichern von Variablen in Datei"


    ''' <summary>
    ''' Label_DataGridView.Tag still holds the node name stored when the table was opened, and
    ''' Button19.Tag picks the save routine. Any Tag other than "1" or "2" saves nothing but still
    ''' closes the grid.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If Button19.Tag = "1" Then
            SaveVarTable(Label_DataGridView.Tag)
        ElseIf Button19.Tag = "2" Then
            SaveErrTable(Label_DataGridView.Tag)
        End If

        DataGridView_General.Visible = False
        Label_DataGridView.Visible = False
        Label_DataGridView.Tag = ""
        Panel1.Visible = False
        Panel22.Visible = False
        NavGear.Enabled = True
        TreeView_Steuerungen.Enabled = True

        ' Resetting the Tag to "0" means a second click saves nothing until Button17 or Button18
        ' opens a table again.
        Button19.Tag = "0"
    End Sub


#End Region

End Class
