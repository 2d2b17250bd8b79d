' A dialog for picking a tag variable. The left tree lists each subfolder of the project's tag
' directory and that folder's files. The right tree shows the variables of the selected .txt file
' as a hierarchy split on dots. Showing the form rebuilds the left tree with shell icons, and
' Timer1 then reselects the node whose indices AfterSelect stored in VarTreeNodeNow. Selecting a
' .txt file runs OpenVarTable, which fills the sorted SortTagNames and hands it to the recursive
' TreeViewFiller. OK writes "folder path|variable path" into VarHandler.Text.
Imports System.Runtime.InteropServices
Imports System.IO

Public Class Form_Variablen

    ''' <summary>
    ''' With SHGFI_ICON Or SHGFI_SMALLICON, this fills the passed structure's hIcon with the small
    ''' shell icon for the given path; the structure is passed ByRef, so the results come back in
    ''' it.
    ''' </summary>
    Private Declare Function SHGetFileInfo Lib "shell32.dll" Alias _
    "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As _
    Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, _
    ByVal uFlags As Integer) As IntPtr

    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1

    ''' <summary>
    ''' The field order and the fixed inline string sizes of 260 and 80 characters must match the
    ''' native structure for the marshalling to line up.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr ' : icon
        Public iIcon As Integer ' : icoIndex
        Public dwAttributes As Integer ' : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Private nIndex1 = 0
    Private nIndex2 = 0

    Friend WithEvents DataSetFehler As System.Data.DataSet

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Visible = False
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' A missing selection in either tree, or a SortTagNames that is not loaded yet, throws
        ' here; the exception is swallowed and execution falls through to the message box, as it
        ' does for a node that matches no tag.
        Try
            For Each tmp As String In SortTagNames
                ' The node's FullPath must equal one of the loaded tag names exactly.
                If tmp = TreeView_Variablen.SelectedNode.FullPath Then
                    VarHandler.Text = TreeView_PLCs.SelectedNode.FullPath & "|" & TreeView_Variablen.SelectedNode.FullPath
                    VarHandler = Nothing
                    Me.Visible = False
                    Exit Sub
                End If
            Next
        Catch
        End Try
        MsgBox("Es wurde keine Variable Ausgewählt die Übernommen werden kann.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Keine Variable gewählt")
    End Sub

    Private Sub Form_Variablen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding the form also raises VisibleChanged, so the tree is only rebuilt when the form
        ' becomes visible.
        If Me.Visible AndAlso _
            Directory.Exists(ProjectDirectory & SubDirectory.Tags) Then

            Dim tmpArr() As String = Directory.GetDirectories(ProjectDirectory & SubDirectory.Tags)
            Dim fi As New SHFILEINFO()
            TreeView_PLCs.Nodes.Clear()
            TreeView_PLCs.ImageList = ImageList1
            ' Both strings are pre-sized to the marshalled buffer lengths before the first call.
            fi.szDisplayName = New String(vbNullChar, 260)
            fi.szTypeName = New String(vbNullChar, 80)

            For Each DirItem As String In tmpArr
                SHGetFileInfo(DirItem, 0, fi, Marshal.SizeOf(fi), SHGFI_ICON Or SHGFI_SMALLICON)              'Pfad Icon bestimmen
                ImageList1.Images.Add(Icon.FromHandle(fi.hIcon))                                            'Pfad Icon übergeben
                ' nIndex2 advances once per added icon, so nIndex2 - 1 is the ImageList position
                ' of the icon just added, provided the counter and the list started in step; the
                ' node's Tag keeps that index for AfterSelect.
                nIndex2 += 1                                                                                'Symbol zuweisung
                ' Backslashes and slashes are treated alike, so the last element is the folder or
                ' file name whichever separator the path uses.
                Dim FolderTemp() As String = Split(Replace(DirItem, "/", "\"), "\")
                Dim PLCTN As TreeNode = TreeView_PLCs.Nodes.Add(DirItem, FolderTemp(FolderTemp.Length - 1), nIndex2 - 1)
                PLCTN.Tag = nIndex2 - 1

                For Each Datei As String In Directory.GetFiles(DirItem)                                     'Pfad Dateien auslesen
                    SHGetFileInfo(Datei, 0, fi, Marshal.SizeOf(fi), SHGFI_ICON Or SHGFI_SMALLICON)          'File Icon bestimmen
                    ImageList1.Images.Add(Icon.FromHandle(fi.hIcon))                                        'File Icon übergeben
                    nIndex2 += 1
                    Dim fileTemp() As String = Split(Replace(Datei, "/", "\"), "\")
                    ' The icon for a skipped file is already in the list, so nIndex2 stays in step
                    ' with the ImageList count.
                    If fileTemp(fileTemp.Length - 1) = "config.tvplc" Or _
                        fileTemp(fileTemp.Length - 1) = "Alarmtable.tvat" Then Continue For
                    ' The node text is the file name under its folder node, so its FullPath is
                    ' "folder\file", which OpenVarTable appends to the tag directory.
                    Dim DateiTN As TreeNode = PLCTN.Nodes.Add(Datei, fileTemp(fileTemp.Length - 1), nIndex2 - 1)            'Add and SelectedImageIndex
                    DateiTN.Tag = nIndex2 - 1
                Next
            Next
            TreeView_PLCs.ExpandAll()
            TreeView_PLCs.Select()
            Timer1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' While nothing is selected yet, as right after a rebuild, reading SelectedNode throws and
    ''' FirstSelect is set, so the coming AfterSelect keeps the remembered position for Timer1 to
    ''' restore.
    ''' </summary>
    Private Sub TreeView_PLCs_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView_PLCs.BeforeSelect
        Try
            TreeView_PLCs.SelectedNode.BackColor = Color.White
            TreeView_PLCs.SelectedNode.ForeColor = Color.Black
        Catch
            FirstSelect = True
        End Try
    End Sub

    Private Sub TreeView_PLCs_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_PLCs.AfterSelect
        ' Tag holds the node's own image index, so the selected icon matches the normal one.
        TreeView_PLCs.SelectedNode.SelectedImageIndex = TreeView_PLCs.SelectedNode.Tag()
        ' The extension is the text after the last dot, compared case-insensitively: "list.txt"
        ' gives "TXT"; a name without a dot is compared whole.
        Select Case UCase(Split(TreeView_PLCs.SelectedNode.Text, ".").GetValue(Split(TreeView_PLCs.SelectedNode.Text, ".").Length - 1))
            Case "TXT"
                TreeView_Variablen.Nodes.Clear()
                OpenVarTable(TreeView_PLCs.SelectedNode.FullPath)
            Case Else
        End Select
        TreeView_PLCs.SelectedNode.BackColor = Color.MidnightBlue
        TreeView_PLCs.SelectedNode.ForeColor = Color.White
        If Not FirstSelect Then
            Try
                ' A top-level node has no Parent, so this throws and the Catch stores its own
                ' index with SecondNode -1, which Timer1_Tick reads as a top-level node.
                VarTreeNodeNow.FirstNode = TreeView_PLCs.SelectedNode.Parent.Index
                VarTreeNodeNow.SecondNode = TreeView_PLCs.SelectedNode.Index
            Catch
                VarTreeNodeNow.FirstNode = TreeView_PLCs.SelectedNode.Index
                VarTreeNodeNow.SecondNode = -1
            End Try
        End If

        FirstSelect = False
    End Sub
    Private FirstSelect As Boolean

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            TreeView_PLCs.BeginUpdate()
            If VarTreeNodeNow.SecondNode = -1 Then
                TreeView_PLCs.SelectedNode = TreeView_PLCs.Nodes(VarTreeNodeNow.FirstNode)
            Else
                TreeView_PLCs.SelectedNode = TreeView_PLCs.Nodes(VarTreeNodeNow.FirstNode).Nodes(VarTreeNodeNow.SecondNode)
            End If
            TreeView_PLCs.Focus()
            TreeView_PLCs.Select()
        Catch
        Finally
            TreeView_PLCs.EndUpdate()
        End Try
        ' This restores the remembered selection once, 500 ms after showing. If the stored indices
        ' no longer exist, the error is swallowed and the tree is drawn again all the same.
        Timer1.Enabled = False
    End Sub

    Private Sub OpenVarTable(ByVal VarFile As String)

        ' The file path is the project directory plus the tag subdirectory plus the selected
        ' node's FullPath.
        Dim rFS As New FileStream(ProjectDirectory & SubDirectory.Tags & VarFile, FileMode.Open, FileAccess.Read)
        Dim SR As New StreamReader(rFS)
        Dim strArr(0) As String
        Dim tmpLines() As String
        Dim tmp As String
        Dim Counter As Long = 0
        Dim GlobalTagListEntrees() As String
        Dim TotalEntreesArr() As String
        Dim GlobalTagListIndex As Long

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the blocking read.
        Application.DoEvents()

        ' Removing CR and splitting on LF handles both CRLF and LF files; a trailing newline
        ' leaves a final empty element.
        tmpLines = Split(Replace(SR.ReadToEnd, vbCr, ""), vbLf)
        SR.Close()

        ' The upper bound tmpLines.Length gives one slot more than there are lines; slots that are
        ' never filled stay Nothing.
        ReDim strArr(tmpLines.Length)

        For Each tmp In tmpLines
            ' Only the text before the first "=" is kept as the tag name.
            If InStr(tmp, "(ALIASES)") = 0 And tmp <> "" Then
                TotalEntreesArr = Split(tmp, "=")
                strArr.SetValue(TotalEntreesArr(0), Counter)
                Counter += 1
            End If
        Next
        ' Nothing entries sort first, and entries sharing a first segment become adjacent, which
        ' TreeViewFiller's grouping relies on.
        Array.Sort(strArr)
        ReDim SortTagNames(Counter - 1)

        ReDim GlobalTagListEntrees(Counter - 1)
        Counter = 0

        ' Example: the lines "B.x=1", "A=2", "(ALIASES)" and "" give strArr [Nothing, Nothing,
        ' Nothing, "A", "B.x"]; the Nothing entries compare equal to "", so SortTagNames becomes
        ' ["A", "B.x"].
        For Each tmp In strArr
            If Not (tmp = "") Then
                SortTagNames(GlobalTagListIndex) = tmp
                GlobalTagListIndex += 1

            End If
        Next

        ' Switch True puts the top-level nodes straight into TreeView_Variablen; the recursive
        ' calls pass only a parent node.
        TreeViewFiller(SortTagNames, , TreeView_Variablen, True)

        Me.Cursor = Cursors.Arrow

    End Sub

    Private SortTagNames() As String


    ''' <summary>
    ''' Splits sorted dotted names on their first segment. Each run of equal first segments becomes
    ''' one node, and the remainders of that run are passed recursively under it. Example: ["A",
    ''' "B.x", "B.y.z"] adds leaf A, then node B with leaf x and node y holding z.
    ''' </summary>
    Private Sub TreeViewFiller(ByVal Data As Array, Optional ByVal MyNode As TreeNode = Nothing, Optional ByVal MyTreeView As TreeView = Nothing, Optional ByVal Switch As Boolean = False)

        Dim FirstOne As Boolean
        Dim ArrHilf() As String
        Dim TmpArr(Data.Length - 1) As String
        Dim TmpArr2() As String
        Dim ArrIndex As Long
        Dim i As Long
        Dim String1 As String = ""
        Dim String2 As String

        ' The loop runs one step past the end; that extra pass uses a one-element ArrHilf holding
        ' Nothing as a sentinel to flush the last group.
        For i = 0 To Data.Length
            If i < Data.Length Then
                ArrHilf = Split(Data(i), ".")
            Else
                ReDim ArrHilf(0)
            End If

            If Not String1 = ArrHilf(0) Then
                ' FirstOne is True when the previous name had no dot and was already added as a
                ' leaf, so there is no group to flush.
                If i > 0 And FirstOne = False Then
                    ReDim TmpArr2(ArrIndex - 1)
                    Array.Copy(TmpArr, TmpArr2, ArrIndex)

                    If Switch = False Then
                        TreeViewFiller(TmpArr2, MyNode.Nodes.Add(String1, String1))
                    Else
                        TreeViewFiller(TmpArr2, MyTreeView.Nodes.Add(String1, String1))
                    End If

                    Array.Clear(TmpArr, 0, TmpArr.Length)
                    ArrIndex = 0
                End If

                ' On the sentinel pass, the last group has just been flushed and the method ends.
                If i = Data.Length Then Exit Sub
                String1 = ArrHilf(0)

            End If

            If ArrHilf.Length = 2 Then
                TmpArr(ArrIndex) = ArrHilf(1)
                ArrIndex += 1
                FirstOne = False
            ElseIf ArrHilf.Length > 2 Then
                String2 = ArrHilf(1)
                For j As Long = 2 To ArrHilf.Length - 1
                    String2 = String2 + "." + ArrHilf(j)
                Next
                TmpArr(ArrIndex) = String2
                ArrIndex += 1
                FirstOne = False
            ElseIf ArrHilf.Length < 2 Then
                If Not Switch Then
                    MyNode.Nodes.Add(String1, String1)
                ElseIf Switch Then
                    MyTreeView.Nodes.Add(String1, String1)
                End If
                FirstOne = True
            End If
        Next
    End Sub
End Class
