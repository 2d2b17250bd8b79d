''' <summary>
''' Shows an About window that hosts two Flash players. The second player plays a looping animation,
''' and the buttons cycle its direction, colour and blink variables. The first player plays an intro
''' each time the window becomes visible and is stopped and rewound when it is hidden. Closing only
''' hides the form, so the same instance and its loaded movies are reused.
''' </summary>
Public Class About

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hiding instead of closing keeps the form alive and raises VisibleChanged, which stops
        ' and rewinds the intro.
        Me.Visible = False
    End Sub

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AxShockwaveFlash2.Movie = Application.StartupPath & "\Pumpe.swf"
        ' The background colour is built by joining the hexadecimal R, G and B values of the
        ' form's BackColor, so the movie matches the form.
        AxShockwaveFlash2.BGColor = Hex(Me.BackColor.R) & Hex(Me.BackColor.G) & Hex(Me.BackColor.B)
        AxShockwaveFlash2.SetVariable("ExtDirection", "Rechts")
        AxShockwaveFlash2.SetVariable("ExtColor", Color.Lime.ToArgb)
        AxShockwaveFlash2.SetVariable("ExtBlink", "0")
        AxShockwaveFlash2.SetVariable("ExtDicke", "1")
        AxShockwaveFlash2.Loop = True
        AxShockwaveFlash2.Play()
    End Sub

    Private Sub About_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        ' This runs on every show, so the intro restarts each time; the hide branch clears
        ' Selector and rewinds so the next show starts fresh.
        If Me.Visible Then
            AxShockwaveFlash1.Movie = Application.StartupPath & "\PelvavioArch.mass"
            AxShockwaveFlash1.SetVariable("Selector", "PelvavioIntro")
            AxShockwaveFlash1.Loop = False
            AxShockwaveFlash1.Play()
        Else
            AxShockwaveFlash1.SetVariable("Selector", "")
            AxShockwaveFlash1.Loop = False
            AxShockwaveFlash1.Stop()
            AxShockwaveFlash1.Rewind()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Steps ExtDirection through Rechts, Unten, Links, Oben and back to Rechts; any other
        ' value is left unchanged.
        Select Case AxShockwaveFlash2.GetVariable("ExtDirection")
            Case "Rechts"
                AxShockwaveFlash2.SetVariable("ExtDirection", "Unten")
            Case "Unten"
                AxShockwaveFlash2.SetVariable("ExtDirection", "Links")
            Case "Links"
                AxShockwaveFlash2.SetVariable("ExtDirection", "Oben")
            Case "Oben"
                AxShockwaveFlash2.SetVariable("ExtDirection", "Rechts")
        End Select
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cycles through Lime, Yellow, Red and Purple as ARGB integers, starting from the Lime set
        ' at load; an unmatched value stays as is.
        Select Case AxShockwaveFlash2.GetVariable("ExtColor")
            Case Color.Lime.ToArgb
                AxShockwaveFlash2.SetVariable("ExtColor", Color.Yellow.ToArgb)
            Case Color.Yellow.ToArgb
                AxShockwaveFlash2.SetVariable("ExtColor", Color.Red.ToArgb)
            Case Color.Red.ToArgb
                AxShockwaveFlash2.SetVariable("ExtColor", Color.Purple.ToArgb)
            Case Color.Purple.ToArgb
                AxShockwaveFlash2.SetVariable("ExtColor", Color.Lime.ToArgb)
        End Select
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Select Case AxShockwaveFlash2.GetVariable("ExtBlink")
            Case "0"
                AxShockwaveFlash2.SetVariable("ExtBlink", "1")
            Case "1"
                AxShockwaveFlash2.SetVariable("ExtBlink", "0")
        End Select
    End Sub
End Class
