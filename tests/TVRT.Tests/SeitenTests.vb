Imports System.IO
Imports VelriTra
Imports Xunit

''' <summary>Projekt öffnen, Seiten zeigen, Befehle der Elemente.</summary>
Public Class SeitenTests

    Private Shared ReadOnly Start As String = Seite("255|200|220|255",
        Element("TextField", 20, 20, "Hallo", "Font", "Arial|14|1|3|0", "Backcolor", "255|255|255|0", "Forecolor", "255|0|0|128",
                "TextAlign", "32", "BorderStyle", "1", "ToolTipText", "Ein Text", "CtrlCmd", "Loslassen | Seite laden | page2.tvp"),
        Element("IOField", 20, 70, "0", "TextAlign", "1", "BorderStyle", "2"),
        Element("Button", 20, 120, "Weiter", "PushedText", "gedrückt", "BorderStyle", "0",
                "CtrlCmd", "Drücken | Sound Abspielen | a.wav | Gruppe 1", "CtrlCmd", "Klicken | Sound Abspielen | a.wav | Gruppe 2",
                "CtrlCmd", "Doppelklick | Sound Abspielen | a.wav | Gruppe 3", "CtrlCmd", "Überfliegen | Sound Abspielen | a.wav | Gruppe 4",
                "CtrlCmd", "Loslassen | Sound Pause | Gruppe 1"),
        "<PictureBox><Position_X>500</Position_X><Position_Y>400</Position_Y><BackgroundImage>x.png</BackgroundImage></PictureBox>")
    Private Shared ReadOnly Zwei As String = Seite("255|220|255|200", Element("TextField", 40, 40, "Zwei"))

    ''' <summary>
    ''' Opens the project by a path relative to the working directory, then reopens it with the
    ''' resolution text removed from the .tvl. The second start must fall back to 800 by 480...
    ''' </summary>
    <Fact>
    Public Sub Projekt_oeffnen_zeigt_Startseite_in_der_Aufloesung()
        ' Mit dem Pfad relativ zum Arbeitsordner, wie in der README; eine Ablehnung bekäme die Antworten.
        Dim Tvl = Anlegen("start.tvp", Start, Zwei), Vorher = Environment.CurrentDirectory
        ' The working directory becomes the folder that contains the project folder. The relative
        ' path built on the next lines then resolves as "<project folder>\demo.tvl".
        Environment.CurrentDirectory = Path.GetDirectoryName(Path.GetDirectoryName(Tvl))
        ' Answers are queued before the start. Rest holds whatever answers are left unused, which
        ' the first assertion compares.
        Dim Rest = Antworten("Yes", Tvl)
        Dim f = Starten(Path.Combine(Path.GetFileName(Path.GetDirectoryName(Tvl)), "demo.tvl"))
        ' The working directory is restored straight after the start, so the assertions and later
        ' tests run from the original directory.
        Environment.CurrentDirectory = Vorher
        Try
            ' Both queued answers are still unused, so opening by the relative path raised no
            ' question or file dialog.
            Assert.Equal(2, Rest.Count)
            Assert.Same(f, Form1.DefInstance)
            Assert.True(f.Panel_Window.Visible)
            Assert.Equal(New Size(640, 480), f.Size)
            Assert.Equal("TVRT - Demo", f.Owner.Text)
            ' The owning window is 6 px wider and 40 px taller than the 640 by 480 page form.
            Assert.Equal(New Size(646, 520), f.Owner.Size)
            Assert.Equal("PLC1", PLC(0).Name)
            Assert.Equal(10, TagTable.Count)
            Assert.Equal(1, ColorSets.Count)
        Finally
            ' The first form must be closed before the same project is started a second time.
            Schliessen(f)
        End Try
        ' ohne Auflösung in der .tvl: die Startseite in der Grundgröße
        File.WriteAllText(Tvl, File.ReadAllText(Tvl).Replace("640 x 480", ""))
        ' This time the project is started by its absolute path.
        f = Starten(Tvl)
        Try
            Assert.True(f.Panel_Window.Visible)
            ' With no resolution in the .tvl, the page form keeps 800 by 600.
            Assert.Equal(New Size(800, 600), f.Size)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Seite_zeigt_Elemente_mit_ihren_Eigenschaften()
        Dim f = Starten(Anlegen("start.tvp", Start, Zwei))
        Try
            Assert.Equal(Color.FromArgb(255, 200, 220, 255), f.Panel_Window.BackColor)
            ' Objekt finds a control by its text. The TextField element becomes a Label, and the
            ' IOField becomes a TextBox.
            Dim l = CType(Objekt(f, "Hallo"), Label)
            Assert.True(l.Visible)
            ' Element passes only a position, and both checked controls come out 120 by 30.
            Assert.Equal(New Rectangle(20, 20, 120, 30), l.Bounds)
            Assert.Equal(Color.FromArgb(255, 255, 255, 0), l.BackColor)
            Assert.Equal(Color.FromArgb(255, 0, 0, 128), l.ForeColor)
            ' Of "Arial|14|1|3|0", only the size 14 and bold are checked here.
            Assert.Equal(14, l.Font.Size)
            Assert.True(l.Font.Bold)
            ' TextAlign "32" gives MiddleCenter, which has the numeric value 32 in
            ' ContentAlignment. Likewise the IOField's "1" gives HorizontalAlignment.Right.
            Assert.Equal(ContentAlignment.MiddleCenter, l.TextAlign)
            ' BorderStyle "1" and "2" map to FixedSingle and Fixed3D. The Button's "0" maps to
            ' FlatStyle.Flat; both enums number these values the same way.
            Assert.Equal(BorderStyle.FixedSingle, l.BorderStyle)
            Assert.Equal("Ein Text", f.ToolTip1.GetToolTip(l))
            Dim t = CType(Objekt(f, "0"), TextBox)
            Assert.Equal(HorizontalAlignment.Right, t.TextAlign)
            Assert.Equal(BorderStyle.Fixed3D, t.BorderStyle)
            ' das unbekannte Element PictureBox danach ändert den Button nicht
            Dim b = CType(Objekt(f, "Weiter"), Button)
            ' The position 20,120 comes from the Button element, not from the PictureBox's 500,400
            ' that follows it.
            Assert.Equal(New Rectangle(20, 120, 120, 30), b.Bounds)
            Assert.Equal(FlatStyle.Flat, b.FlatStyle)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Hintergrundbild_und_Hintergrundsound_in_Schleife()
        ' Only the start page is written. The Replace relies on the page text containing
        ' "<BackgroundSoundAttrib>0". It inserts the image and sound ahead of it and turns the
        ' attribute to 1.
        Dim Tvl = Anlegen("start.tvp", Replace(Start, "<BackgroundSoundAttrib>0", "<BackgroundImage>b.png</BackgroundImage><BackgroundSound>a.wav</BackgroundSound><BackgroundSoundAttrib>1"))
        ' A 4 by 3 bitmap in the Graphics folder lets the size check identify exactly this image
        ' as the background.
        Using Bild As New Bitmap(4, 3)
            Bild.Save(Path.Combine(Path.GetDirectoryName(Tvl), "Graphics/b.png"), Imaging.ImageFormat.Png)
        End Using
        Dim f = Starten(Tvl)
        Try
            Assert.Equal(New Size(4, 3), f.Panel_Window.BackgroundImage.Size)
            Assert.EndsWith("a.wav", f.AxMediaPlayer1.FileName)
            ' a.wav dauert 0,2 s: nach dem Ende spielt der SndTimer es von vorn
            Assert.True(Warten(Function() f.AxMediaPlayer1.CurrentPosition > 0.1, 1000))
            Assert.True(Warten(Function() f.AxMediaPlayer1.CurrentPosition < 0.1, 1000))
            Assert.True(Warten(Function() f.AxMediaPlayer1.CurrentPosition > 0.05, 1000))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Seite_laden_beim_Loslassen_eines_Textfelds()
        Dim f = Starten(Anlegen("start.tvp", Start, Zwei))
        Try
            ' The text field's "Loslassen | Seite laden" command fires on mouse-up.
            Maus(Objekt(f, "Hallo"), "OnMouseUp")
            ' Hallo is gone, so the controls of the start page were replaced.
            Assert.Null(Objekt(f, "Hallo"))
            Assert.True(Objekt(f, "Zwei").Visible)
            ' The background now comes from the Zwei page.
            Assert.Equal(Color.FromArgb(255, 220, 255, 200), f.Panel_Window.BackColor)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Button_Drucktext_und_Ausloeser()
        Dim f = Starten(Anlegen("start.tvp", Start, Zwei))
        Try
            Dim b = Objekt(f, "Weiter")
            ' While pressed, the button shows PushedText. The Drücken sound in group 1 lands in
            ' AxMediaPlayer2; each group n uses player n+1, so groups 2, 3 and 4 use players 3, 4
            ' and 5 below.
            Maus(b, "OnMouseDown")
            Assert.Equal("gedrückt", b.Text)
            Assert.EndsWith("a.wav", f.AxMediaPlayer2.FileName)
            Maus(b, "OnMouseUp")
            Assert.Equal("Weiter", b.Text)
            ' The release runs "Sound Pause | Gruppe 1". Status 2 is also what a paused group 5
            ' shows in the sound test.
            Assert.Equal(2, SndStatus(1))
            Maus(b, "OnMouseClick")
            Assert.EndsWith("a.wav", f.AxMediaPlayer3.FileName)
            Maus(b, "OnMouseDoubleClick")
            Assert.EndsWith("a.wav", f.AxMediaPlayer4.FileName)
            Maus(b, "OnMouseHover")
            Assert.EndsWith("a.wav", f.AxMediaPlayer5.FileName)
        Finally
            Schliessen(f)
        End Try
    End Sub

End Class

Public Class StartTests

    Private Shared ReadOnly Gut As String = Seite("255|1|2|3", Element("TextField", 1, 1, "Gut"))

    <Fact>
    Public Sub Ohne_Argument_Dateidialog_Abbrechen_fragt_nach()
        ' Answers are used in order: Cancel closes the file dialog, Yes agrees to choose again,
        ' and Tvl is the file then picked.
        Dim Tvl = Anlegen("start.tvp", Gut)
        Antworten("Cancel", "Yes", Tvl)
        ' An empty argument makes the runtime ask for a project file first.
        Dim f = Starten("")
        Try
            Assert.NotNull(Objekt(f, "Gut"))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Fehlende_Startseite_oder_Tags_fragt_nach_anderer_tvl()
        Dim OhneTags = Anlegen("start.tvp", Gut)
        ' Removes the Tags folder with all its contents, so this project lacks its tags.
        IO.Directory.Delete(IO.Path.Combine(IO.Path.GetDirectoryName(OhneTags), "Tags"), True)
        ' The started project is rejected. Yes then chooses OhneTags, which is rejected for the
        ' missing tags. The second Yes chooses a complete project, whose page must appear.
        Antworten("Yes", OhneTags, "Yes", Anlegen("start.tvp", Gut))
        Dim f = Starten(Anlegen("fehlt.tvp", Gut))
        Try
            Assert.NotNull(Objekt(f, "Gut"))
        Finally
            Schliessen(f)
        End Try
    End Sub

End Class

Public Class BefehlTests

    <Fact>
    Public Sub Vollbild_ueber_dem_Hintergrund()
        ' Vollbild and KeyLock are named arguments of Anlegen that set project options.
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3"), Vollbild:="True"))
        Try
            Assert.Equal(FormBorderStyle.None, f.Owner.FormBorderStyle)
            ' The page form is centred horizontally, using integer division; on a 1920 px screen,
            ' (1920 - 640) \ 2 = 640.
            Assert.Equal((Screen.PrimaryScreen.Bounds.Width - 640) \ 2, f.Left)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Tastensperre_nach_KeyLock()
        ' With this KeyLock value, Alt+F4 is swallowed while Alt+Tab passes. No other flag is
        ' checked.
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3"), KeyLock:="0;1;0;0;0;0"))
        Try
            Dim AltF4 As New KeyEventArgs(Keys.F4 Or Keys.Alt), AltTab As New KeyEventArgs(Keys.Tab Or Keys.Alt)
            ' OnKeyDown is protected, so it is called by reflection on the form itself.
            Dim Taste = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Taste.Invoke(f, {AltF4})
            Taste.Invoke(f, {AltTab})
            Assert.True(AltF4.Handled)
            Assert.False(AltTab.Handled)
            Assert.True(f.KeyPreview)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Programm_starten()
        ' The project is created first so its folder exists. The script path only then becomes
        ' known and can be embedded in the page, which is overwritten afterwards.
        Dim Tvl = Anlegen("start.tvp", "")
        Dim Skript = IO.Path.Combine(IO.Path.GetDirectoryName(Tvl), "los.sh")
        ' The script only creates a marker file next to itself. chmod makes it executable for the
        ' "Programm Starten" command.
        IO.File.WriteAllText(Skript, "#!/bin/sh" & vbLf & "touch """ & Skript & ".ok""" & vbLf)
        Process.Start("chmod", "+x " & Skript).WaitForExit()
        IO.File.WriteAllText(IO.Path.Combine(IO.Path.GetDirectoryName(Tvl), "Pages/start.tvp"),
            "<BriroLix_Pagefile>" & Seite("255|1|2|3", Element("TextField", 1, 1, "Los", "CtrlCmd", "Klicken | Programm Starten | " & Skript)) & "</BriroLix_Pagefile>")
        Dim f = Starten(Tvl)
        Try
            Maus(Objekt(f, "Los"), "OnMouseClick")
            ' The program runs outside the test, so the marker is polled for up to 5 s.
            Assert.True(Warten(Function() IO.File.Exists(Skript & ".ok"), 5000))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Sounds_abspielen_pausieren_stoppen()
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3", Element("TextField", 1, 1, "Ton",
            "CtrlCmd", "Klicken | Sound Abspielen | a.wav | Gruppe 2", "CtrlCmd", "Klicken | Sound Abspielen | a.wav | Gruppe 5",
            "CtrlCmd", "Klicken | Sound Pause | Gruppe 5", "CtrlCmd", "Doppelklick | Sound Stopp | Gruppe 2",
            "CtrlCmd", "Überfliegen | Sound Stopp | Gruppe All", "CtrlCmd", "Überfliegen | Sound Abspielen | fehlt.wav | Gruppe 7"))))
        Try
            Dim l = Objekt(f, "Ton")
            Maus(l, "OnMouseClick")
            ' A single click runs all three Klicken commands in order. Group 2 plays in player 3
            ' and group 5 in player 6, and then group 5 is paused.
            Assert.EndsWith("a.wav", f.AxMediaPlayer3.FileName)
            Assert.EndsWith("a.wav", f.AxMediaPlayer6.FileName)
            Assert.Equal(2, SndStatus(5))
            Dim Stand = f.AxMediaPlayer6.CurrentPosition
            Warten(100)
            ' The position did not move within 100 ms, confirming the pause.
            Assert.Equal(Stand, f.AxMediaPlayer6.CurrentPosition)
            Maus(l, "OnMouseDoubleClick")
            ' The double-click stops only group 2, clearing its file name; group 5 keeps its file.
            Assert.Equal("", f.AxMediaPlayer3.FileName)
            Assert.EndsWith("a.wav", f.AxMediaPlayer6.FileName)
            Maus(l, "OnMouseHover")
            ' Hovering stops all groups, then tries fehlt.wav in group 7. Player 8 stays empty and
            ' an error is reported in LabelInfo.
            Assert.Equal("", f.AxMediaPlayer6.FileName)
            Assert.Equal("", f.AxMediaPlayer8.FileName)
            Assert.StartsWith("SoundDatei nicht gefunden.", LabelInfo)
        Finally
            Schliessen(f)
        End Try
    End Sub

    ''' <summary>Startet TVRT.exe als eigenen Prozess (End beendet den ganzen Prozess).</summary>
    Private Shared Function Runtime(ByVal Tvl As String) As Process
        ' TVRT.exe is expected next to the test assembly. It runs under mono with both paths
        ' quoted, so spaces in them survive.
        Dim Exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TVRT.exe")
        Return Process.Start(New ProcessStartInfo("mono", """" & Exe & """ """ & Tvl & """") With {.UseShellExecute = False})
    End Function

    <Fact>
    Public Sub Runtime_Beenden_und_Fenster_schliessen_beenden_den_Prozess()
        Dim Seite1 = Seite("255|1|2|3", Element("Button", 20, 20, "Ende", "CtrlCmd", "Loslassen | Runtime Beenden"))
        Dim p = Runtime(Anlegen("start.tvp", Seite1))
        Try
            ' The window may not exist yet, so the click is retried for up to 20 s. AndAlso binds
            ' tighter than OrElse, so each try is "exited, or found Ende, clicked it and the
            ' process ended within 1 s".
            Assert.True(Warten(Function() p.HasExited OrElse XFenster.Klicken("Ende") AndAlso p.WaitForExit(1000), 20000))
            Assert.True(p.WaitForExit(10000))
            Assert.Equal(0, p.ExitCode)
        Finally
            ' Kills a runtime that did not exit, so it cannot outlive the test.
            If Not p.HasExited Then p.Kill()
        End Try
        p = Runtime(Anlegen("start.tvp", Seite1))
        Try
            ' Same check as above, but the process must end through the window manager's close
            ' request to the "BriroLix" window.
            Assert.True(Warten(Function() p.HasExited OrElse XFenster.FensterSchliessen("BriroLix") AndAlso p.WaitForExit(1000), 20000))
            Assert.True(p.WaitForExit(10000))
            Assert.Equal(0, p.ExitCode)
        Finally
            If Not p.HasExited Then p.Kill()
        End Try
    End Sub

End Class
