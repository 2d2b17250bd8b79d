''' <summary>
''' A reusable form that plays a movie from the startup folder while it is shown, and stops and
''' rewinds it when hidden.
''' </summary>
Public Class About

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hiding rather than closing keeps the form reusable and fires VisibleChanged, which stops
        ' playback.
        Me.Visible = False
    End Sub

    Private Sub About_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Me.shwFlashplayer.Movie = Application.StartupPath & "\PelvavioArch.mass"
            Me.shwFlashplayer.SetVariable("Selector", "PelvavioIntro")
            Me.shwFlashplayer.Loop = False
            Me.shwFlashplayer.Play()
        Else
            ' Clearing Selector leaves the player reset for the next showing.
            Me.shwFlashplayer.SetVariable("Selector", "")
            Me.shwFlashplayer.Loop = False
            Me.shwFlashplayer.Stop()
            Me.shwFlashplayer.Rewind()
        End If
    End Sub
End Class
