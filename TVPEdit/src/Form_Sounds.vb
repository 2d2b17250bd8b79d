' Lets the user browse the project's sound folder, preview a file and pick one for the sound field
' held in GroundModul.VarHandlerSnd. Each time the form becomes visible, the tree is refilled from
' the folder. Selecting or playing a file rebuilds its full path from the project directory, the
' sound subfolder and the node text. Playback goes through the shared sndplay/sndstop/sndpause
' routines, and their state is read from SndStatus. The tag labels are filled from SndTag right
' after a play call and cleared whenever playback stops or restarts.
Imports System.Drawing.SystemIcons
Imports System.Runtime.InteropServices
Imports System
Imports System.IO

Public Class Form_Sounds
  
	Private Sub Form_Sounds_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' This runs on every show as well as every hide, so the list always reflects the folder's
        ' current contents when the form opens.
        If Me.Visible = True Then
            ' The list is cleared first, so a missing sound folder leaves it empty.
            TreeView_Sounds.Nodes.Clear()
            If Directory.Exists(ProjectDirectory & SubDirectory.Sounds) = True Then
                Dim Dateien As String() = System.IO.Directory.GetFiles(ProjectDirectory & SubDirectory.Sounds)

                Dim dateiinfo As SHFILEINFO = New SHFILEINFO
                Dim teile As String()
                Dim datei As String

                dateiinfo.szDisplayName = New String(Chr(0), 260)
                dateiinfo.szTypeName = New String(Chr(0), 80)
                For Each datei In Dateien
                    ' Slashes are normalised first, so either separator works; for example,
                    ' "C:\P\Sounds/a.wav" gives the node text "a.wav", and the node key keeps the
                    ' full path.
                    teile = Split(Replace(datei, "/", "\"), "\")
                    TreeView_Sounds.Nodes.Add(datei, teile(teile.Length - 1))
                Next
            End If
        End If
	End Sub

	Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
		' Cancel stops any playback and hides the form without touching VarHandlerSnd.
		If SndStatus > 0 Then
			sndstop()
		End If
		DelFileInfo()
		Button_Pause.Enabled = False
		Me.Visible = False
	End Sub
	
    Private Sub TreeView_Sounds_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView_Sounds.AfterSelect
        If File.Exists(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text) = True Then
            Button_Play.Enabled = True
            If CheckBox_Autoplay.Checked = True Then
                ' When SndStatus is above zero, the running sound is stopped before the new file
                ' starts; otherwise the labels are cleared and it plays straight away.
                If SndStatus > 0 Then
                    sndstop()
                    DelFileInfo()
                    sndplay(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text)
                    ' GetFileInfo comes after sndplay because the labels are copied from SndTag as
                    ' it stands after that call.
                    GetFileInfo()
                    Button_Pause.Enabled = True
                Else
                    DelFileInfo()
                    sndplay(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text)
                    GetFileInfo()
                    Button_Pause.Enabled = True
                End If
            End If
        Else
            Button_Play.Enabled = False
        End If
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        If SndStatus > 0 Then
            sndstop()
        End If
        ' With no node selected, OK only stops playback and hides the form, leaving the previous
        ' choice in place.
        If TreeView_Sounds.SelectedNode IsNot Nothing Then
            GroundModul.VarHandlerSnd.Text = TreeView_Sounds.SelectedNode.Text
            GroundModul.VarHandlerSnd.ForeColor = System.Drawing.Color.Black
            GroundModul.VarHandlerSnd.Font = GroundModul.Font_Good
        End If
        Button_Pause.Enabled = False
        Me.Visible = False
    End Sub

    Private Sub Button_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop.Click
		sndstop()
		DelFileInfo()
		Button_Pause.Enabled = False
	End Sub

    Private Sub Button_Play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Play.Click
		If TreeView_Sounds.SelectedNode IsNot Nothing AndAlso File.Exists(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text) = True Then
			' At status 0 or 1 the selected file is started afresh with its tags reloaded, while
			' at status 2 sndplay is called alone and the labels are kept.
			If SndStatus = 0 Or SndStatus = 1 Then
				DelFileInfo()
				sndplay(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text)
				GetFileInfo()
				Button_Pause.Enabled = True
			ElseIf SndStatus = 2 Then
				sndplay(GroundModul.ProjectDirectory & GroundModul.SubDirectory.Sounds & TreeView_Sounds.SelectedNode.Text)
			End If
		End If
	End Sub

    Private Sub Button_Pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pause.Click
		sndpause()
	End Sub
	
	Private Sub DelFileInfo()
		Label_Name.Text = ""
		Label_Titel.Text = ""
		Label_Artist.Text = ""
		Label_Album.Text = ""
		Label_Year.Text = ""
	End Sub
	
	''' <summary>
	''' This copies whatever SndTag currently holds, so it must follow a sndplay call to show the
	''' tags of the file just started.
	''' </summary>
	Private Sub GetFileInfo()
		Label_Name.Text = SndTag.Name
		Label_Titel.Text = SndTag.Titel
		Label_Artist.Text = SndTag.Artist
		Label_Album.Text = SndTag.Album
		Label_Year.Text = SndTag.Year
	End Sub
	''' <summary>
	''' Sequential layout with in-line fixed-length string buffers of 260 and 80 characters,
	''' matching the sizes the form pads the strings to.
	''' </summary>
	<StructLayout(LayoutKind.Sequential)> _
	 Private Structure SHFILEINFO
		Public hIcon As IntPtr
		Public iIcon As Integer
		Public dwAttributes As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
		<System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
	End Structure
    
End Class
