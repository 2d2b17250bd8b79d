''' <summary>
''' Drives eight sound channels, each tied to one media player control on Form1's default instance.
''' A group string "Gruppe 0" to "Gruppe 7" selects the channel, and index n maps to AxMediaPlayer
''' n+1. The shared SndStatus array records each channel as 0 (stopped, no file), 1 (playing) or 2
''' (paused), and every routine reads or writes it so the three stay in step. Loopstatus keeps the
''' loop flag given when a file is loaded. sndplay loads or resumes, sndpaus toggles between playing
''' and paused, and sndstop stops and clears one channel or all of them; a group string matching no
''' case does nothing.
''' </summary>
Module Modul_SND
    ''' <summary>
    ''' A paused channel (status 2) is resumed where it stopped, and in that case sndfilename and
    ''' Looping are ignored, so a paused sound cannot be replaced until sndstop or sndpaus changes
    ''' its status. Any other status, including 1, loads the given file by assigning FileName and
    ''' stores the loop flag. Example: with SndStatus(3) = 2, sndplay("Gruppe 3", f) calls
    ''' AxMediaPlayer4.Play(), leaves f unused and sets status 1.
    ''' </summary>
    Public Sub sndplay(ByVal Group As String, ByVal sndfilename As String, Optional ByVal Looping As Boolean = False)
        Select Case Group
            Case "Gruppe 0"
                ' The test is "not paused" rather than "stopped", so calling this while a sound is
                ' already playing swaps the file on that player.
                If SndStatus(0) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer1.FileName = sndfilename
                    Loopstatus(0) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer1.Play()
                End If
                ' Set after either branch so the channel counts as playing and a later sndpaus
                ' will pause it.
                SndStatus(0) = 1
            Case "Gruppe 1"
                If SndStatus(1) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer2.FileName = sndfilename
                    Loopstatus(1) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer2.Play()
                End If
                SndStatus(1) = 1
            Case "Gruppe 2"
                If SndStatus(2) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer3.FileName = sndfilename
                    Loopstatus(2) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer3.Play()
                End If
                SndStatus(2) = 1
            Case "Gruppe 3"
                If SndStatus(3) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer4.FileName = sndfilename
                    Loopstatus(3) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer4.Play()
                End If
                SndStatus(3) = 1
            Case "Gruppe 4"
                If SndStatus(4) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer5.FileName = sndfilename
                    Loopstatus(4) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer5.Play()
                End If
                SndStatus(4) = 1
            Case "Gruppe 5"
                If SndStatus(5) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer6.FileName = sndfilename
                    Loopstatus(5) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer6.Play()
                End If
                SndStatus(5) = 1
            Case "Gruppe 6"
                If SndStatus(6) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer7.FileName = sndfilename
                    Loopstatus(6) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer7.Play()
                End If
                SndStatus(6) = 1
            ' Highest group handled; a higher number matches no case and is silently ignored.
            Case "Gruppe 7"
                If SndStatus(7) <> 2 Then
                    Form1.DefInstance.AxMediaPlayer8.FileName = sndfilename
                    Loopstatus(7) = Looping
                Else
                    Form1.DefInstance.AxMediaPlayer8.Play()
                End If
                SndStatus(7) = 1
        End Select
    End Sub

    ''' <summary>
    ''' Toggles a channel: playing (1) becomes paused (2), and paused becomes playing again. A
    ''' stopped channel (0) matches neither branch, so nothing happens and its status stays 0.
    ''' Calling it twice on a playing or paused channel returns it to its earlier state.
    ''' </summary>
    Public Sub sndpaus(ByVal Group As String)
        Select Case Group
            Case "Gruppe 0"
                If SndStatus(0) = 1 Then
                    Form1.DefInstance.AxMediaPlayer1.Pause()
                    SndStatus(0) = 2
                ElseIf SndStatus(0) = 2 Then
                    Form1.DefInstance.AxMediaPlayer1.Play()
                    SndStatus(0) = 1
                End If
            Case "Gruppe 1"
                If SndStatus(1) = 1 Then
                    Form1.DefInstance.AxMediaPlayer2.Pause()
                    SndStatus(1) = 2
                ElseIf SndStatus(1) = 2 Then
                    Form1.DefInstance.AxMediaPlayer2.Play()
                    SndStatus(1) = 1
                End If
            Case "Gruppe 2"
                If SndStatus(2) = 1 Then
                    Form1.DefInstance.AxMediaPlayer3.Pause()
                    SndStatus(2) = 2
                ElseIf SndStatus(2) = 2 Then
                    Form1.DefInstance.AxMediaPlayer3.Play()
                    SndStatus(2) = 1
                End If
            Case "Gruppe 3"
                If SndStatus(3) = 1 Then
                    Form1.DefInstance.AxMediaPlayer4.Pause()
                    SndStatus(3) = 2
                ElseIf SndStatus(3) = 2 Then
                    Form1.DefInstance.AxMediaPlayer4.Play()
                    SndStatus(3) = 1
                End If
            Case "Gruppe 4"
                If SndStatus(4) = 1 Then
                    Form1.DefInstance.AxMediaPlayer5.Pause()
                    SndStatus(4) = 2
                ElseIf SndStatus(4) = 2 Then
                    Form1.DefInstance.AxMediaPlayer5.Play()
                    SndStatus(4) = 1
                End If
            Case "Gruppe 5"
                If SndStatus(5) = 1 Then
                    Form1.DefInstance.AxMediaPlayer6.Pause()
                    SndStatus(5) = 2
                ElseIf SndStatus(5) = 2 Then
                    Form1.DefInstance.AxMediaPlayer6.Play()
                    SndStatus(5) = 1
                End If
            Case "Gruppe 6"
                If SndStatus(6) = 1 Then
                    Form1.DefInstance.AxMediaPlayer7.Pause()
                    SndStatus(6) = 2
                ElseIf SndStatus(6) = 2 Then
                    Form1.DefInstance.AxMediaPlayer7.Play()
                    SndStatus(6) = 1
                End If
            Case "Gruppe 7"
                If SndStatus(7) = 1 Then
                    Form1.DefInstance.AxMediaPlayer8.Pause()
                    SndStatus(7) = 2
                ElseIf SndStatus(7) = 2 Then
                    Form1.DefInstance.AxMediaPlayer8.Play()
                    SndStatus(7) = 1
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Stop, then clearing FileName, then setting status 0 returns a channel to the state sndplay
    ''' treats as fresh, so the next sndplay loads its file instead of resuming. Loopstatus is left
    ''' as it was; the next load overwrites it.
    ''' </summary>
    Public Sub sndstop(ByVal Group As String)
        Select Case Group
            ' Only this routine accepts "Gruppe All". It repeats the single-channel steps for
            ' indices 0 through 7 in order.
            Case "Gruppe All"
                Form1.DefInstance.AxMediaPlayer1.Stop()
                Form1.DefInstance.AxMediaPlayer1.FileName = vbNullString
                SndStatus(0) = 0
                Form1.DefInstance.AxMediaPlayer2.Stop()
                Form1.DefInstance.AxMediaPlayer2.FileName = vbNullString
                SndStatus(1) = 0
                Form1.DefInstance.AxMediaPlayer3.Stop()
                Form1.DefInstance.AxMediaPlayer3.FileName = vbNullString
                SndStatus(2) = 0
                Form1.DefInstance.AxMediaPlayer4.Stop()
                Form1.DefInstance.AxMediaPlayer4.FileName = vbNullString
                SndStatus(3) = 0
                Form1.DefInstance.AxMediaPlayer5.Stop()
                Form1.DefInstance.AxMediaPlayer5.FileName = vbNullString
                SndStatus(4) = 0
                Form1.DefInstance.AxMediaPlayer6.Stop()
                Form1.DefInstance.AxMediaPlayer6.FileName = vbNullString
                SndStatus(5) = 0
                Form1.DefInstance.AxMediaPlayer7.Stop()
                Form1.DefInstance.AxMediaPlayer7.FileName = vbNullString
                SndStatus(6) = 0
                Form1.DefInstance.AxMediaPlayer8.Stop()
                Form1.DefInstance.AxMediaPlayer8.FileName = vbNullString
                SndStatus(7) = 0
            ' A single-channel stop runs whatever the current status is, including a channel
            ' already stopped, and always ends with status 0.
            Case "Gruppe 0"
                Form1.DefInstance.AxMediaPlayer1.Stop()
                Form1.DefInstance.AxMediaPlayer1.FileName = vbNullString
                SndStatus(0) = 0
            Case "Gruppe 1"
                Form1.DefInstance.AxMediaPlayer2.Stop()
                Form1.DefInstance.AxMediaPlayer2.FileName = vbNullString
                SndStatus(1) = 0
            Case "Gruppe 2"
                Form1.DefInstance.AxMediaPlayer3.Stop()
                Form1.DefInstance.AxMediaPlayer3.FileName = vbNullString
                SndStatus(2) = 0
            Case "Gruppe 3"
                Form1.DefInstance.AxMediaPlayer4.Stop()
                Form1.DefInstance.AxMediaPlayer4.FileName = vbNullString
                SndStatus(3) = 0
            Case "Gruppe 4"
                Form1.DefInstance.AxMediaPlayer5.Stop()
                Form1.DefInstance.AxMediaPlayer5.FileName = vbNullString
                SndStatus(4) = 0
            Case "Gruppe 5"
                Form1.DefInstance.AxMediaPlayer6.Stop()
                Form1.DefInstance.AxMediaPlayer6.FileName = vbNullString
                SndStatus(5) = 0
            Case "Gruppe 6"
                Form1.DefInstance.AxMediaPlayer7.Stop()
                Form1.DefInstance.AxMediaPlayer7.FileName = vbNullString
                SndStatus(6) = 0
            Case "Gruppe 7"
                Form1.DefInstance.AxMediaPlayer8.Stop()
                Form1.DefInstance.AxMediaPlayer8.FileName = vbNullString
                SndStatus(7) = 0
        End Select
    End Sub
End Module
