Imports System.Runtime.InteropServices
Imports System.IO

Public Class Form_Graphics

    Private Sub Form_Graphics_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires on hiding; the list is rebuilt only on each show, so files
        ' added meanwhile appear next time.
        If Me.Visible = True Then
            ' Cleared first, otherwise every reopen would add the same files again, and a
            ' missing graphics folder leaves it empty.
            TreeView_Graphics.Nodes.Clear()
            If System.IO.Directory.Exists(ProjectDirectory & SubDirectory.Graphics) = True Then
                'verzeichnis einlesen und in treeview einpflegen

                Dim dir() As String = System.IO.Directory.GetFiles(ProjectDirectory & SubDirectory.Graphics)
                Dim teil() As String

                Dim SHFI As New SHFILEINFO

                SHFI.szDisplayName = New String(Chr(0), 260)
                SHFI.szTypeName = New String(Chr(0), 80)

                For Each dr As String In dir

                    teil = Split(Replace(dr, "/", "\"), "\")

                    ' Key is the full path, text only the file name; selection and OK rebuild the
                    ' path from the text, so the graphics subdirectory must end with a separator.
                    TreeView_Graphics.Nodes.Add(dr, teil(teil.Length - 1))
                Next

            End If

        End If

    End Sub

    'anzeigen ein neuen picturbox bild linien und box 
    'bildaustauschen oder neue hintergrundbild 

    Private Sub TreeView_Graphics_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Graphics.AfterSelect
        'Prüfen ob Datei exestiert
        If File.Exists(ProjectDirectory & SubDirectory.Graphics & TreeView_Graphics.SelectedNode.Text) = True Then
            PictureBox_Vorschau.Image = bildanzeigen(ProjectDirectory & SubDirectory.Graphics & TreeView_Graphics.SelectedNode.Text, 0L, 0L)
        End If
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Visible = False
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        ' With no selection SelectedNode is Nothing; the exception is swallowed and the field
        ' stays unchanged.
        Try
            ' Taste Ok wurde gedrückt
            If File.Exists(ProjectDirectory & SubDirectory.Graphics & TreeView_Graphics.SelectedNode.Text) = True Then
                VarHandlerGfx.Text = TreeView_Graphics.SelectedNode.Text
                VarHandlerGfx.ForeColor = Color.Black
                VarHandlerGfx.Font = Font_Good
            End If

        Catch
        End Try
        ' Hidden, not closed, so the same instance can be shown again.
        Me.Visible = False
    End Sub

    ' Structure to store the file information
    Private Structure SHFILEINFO
        Public hIcon As IntPtr  ' : icon
        Public iIcon As Integer  ' : icoIndex
        Public dwAttributes As Integer  ' : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

End Class
