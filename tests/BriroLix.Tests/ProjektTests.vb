Imports System.IO
Imports Xunit

''' <summary>Start, new, open, save, settings, layout, about and exit.</summary>
Public Class ProjektTests

    <Fact> Public Sub Start_OhneArgumentLeer_MitTvlGeoeffnet()
        Dim f = Starte()
        Assert.False(f.NavGear.Enabled)
        Assert.Equal("", f.TextBox1.Text)
        Assert.Equal(New Size(800, 600), f.Size)
        Beende(f)

        Dim ordner = NeuerOrdner()
        Try
            ' The path is wrapped in double quotes, so the program receives it as one command-line
            ' argument.
            f = Starte("""" & BeispielProjekt(ordner) & """")
            Assert.True(f.NavGear.Enabled)
            Assert.Equal("Visu1", f.TextBox1.Text)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Button1 takes its file name from SaveFileDialog1. It creates the .tvl and six folders beside
    ''' it. The second half checks that a file that already exists is neither overwritten nor
    ''' opened.
    ''' </summary>
    <Fact> Public Sub NeuesProjekt_TvlUndOrdnerDaneben_VorhandenerNameAbgelehnt()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte()
            Dim tvl = Path.Combine(ordner, "Neu.tvl")
            f.SaveFileDialog1.FileName = tvl
            ' MitDialogen's default answer must accept the preset FileName, because the asserts
            ' below need the file to exist; the cancel cases in other tests pass
            ' datei:=DialogResult.Cancel explicitly.
            MitDialogen(Sub() f.Button1.PerformClick())
            Assert.True(File.Exists(tvl))
            For Each d In {"Archives", "Graphics", "Pages", "Recipes", "Sounds", "Tags"}
                Assert.True(Directory.Exists(Path.Combine(ordner, d)), d)
            Next
            Assert.True(f.NavGear.Enabled)
            ' After creating the project, the basic settings panel is shown and MenuItem7 becomes
            ' available; the cancel test uses MenuItem7 to save.
            Assert.True(f.Panel_Grundeinstellung.Visible)
            Assert.True(f.MenuItem7.Enabled)
            Beende(f)

            ' A name that exists is refused: nothing is written, no project is open.
            f = Starte()
            ' "alt" serves as a marker: if the new-project step wrote anything, the read-back
            ' below would differ.
            File.WriteAllText(tvl, "alt")
            f.SaveFileDialog1.FileName = tvl
            MitDialogen(Sub() f.Button1.PerformClick())
            Assert.Equal("alt", File.ReadAllText(tvl))
            Assert.False(f.NavGear.Enabled)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opening loads each basic setting of the sample project into its control. The six checkboxes
    ''' are compared as one array, so a field read into the wrong position shows up as a mismatch.
    ''' </summary>
    <Fact> Public Sub Oeffnen_FelderSperrenUndStartseiten()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte()
            f.OpenFileDialog1.FileName = BeispielProjekt(ordner)
            MitDialogen(Sub() f.Button2.PerformClick())
            Assert.Equal("Visu1", f.TextBox1.Text)
            Assert.Equal("Tester", f.TextBox2.Text)
            Assert.Equal("1024 x 768", f.ComboBox1.Text)
            Assert.True(f.CheckBox8.Checked)
            Assert.Equal({True, False, False, True, False, False}, {f.CheckBox1.Checked, f.CheckBox2.Checked, f.CheckBox3.Checked, f.CheckBox4.Checked, f.CheckBox5.Checked, f.CheckBox6.Checked})
            Assert.True(f.CheckBox10.Checked)
            Assert.False(f.CheckBox11.Checked)
            ' The start-page list holds the fixed "Vorlage" entry followed by the project's page
            ' files, and the saved start page is selected.
            Assert.Equal({"Vorlage", "Seite1.tvp"}, f.ComboBox36.Items.Cast(Of String)().ToArray())
            Assert.Equal("Seite1.tvp", f.ComboBox36.Text)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling the open, new and save-as dialogs in turn must leave the open project and its
    ''' path untouched. The final save through MenuItem7 proves this by writing the name back into
    ''' the original file.
    ''' </summary>
    <Fact> Public Sub Abbrechen_InNeuOeffnenUndSpeichernUnter_AendertNichts()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte()
            Dim tvl = BeispielProjekt(ordner)
            f.OpenFileDialog1.FileName = tvl
            MitDialogen(Sub() f.Button2.PerformClick())
            f.OpenFileDialog1.FileName = Path.Combine(ordner, "Anders.tvl")
            MitDialogen(Sub() f.Button2.PerformClick(), datei:=DialogResult.Cancel)
            f.SaveFileDialog1.FileName = Path.Combine(ordner, "Neu.tvl")
            MitDialogen(Sub() f.Button1.PerformClick(), datei:=DialogResult.Cancel)
            MitDialogen(Sub() f.Button4.PerformClick(), datei:=DialogResult.Cancel)
            ' A cancelled new-project dialog creates nothing, even though a file name was preset.
            Assert.False(File.Exists(Path.Combine(ordner, "Neu.tvl")))
            Assert.Equal("Visu1", f.TextBox1.Text)
            f.MenuItem7.PerformClick()
            Assert.Contains("<Visuname>Visu1</Visuname>", File.ReadAllText(tvl))
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' An empty resolution is skipped: the window keeps its 800 x 600 default, and the author field
    ''' that follows is still read.
    ''' </summary>
    <Fact> Public Sub TvlLeser_LeereAufloesungUebersprungen_KurzeKeyLockListeWirft()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte("""" & BeispielProjekt(ordner, aufloesung:="") & """")
            Assert.Equal("Tester", f.TextBox2.Text)
            Assert.Equal(New Size(800, 600), f.Size)
            Beende(f)

            ' a resolution typed without the spaces: the fields after it are still read
            f = Starte("""" & BeispielProjekt(ordner, aufloesung:="1024x768") & """")
            Assert.True(f.CheckBox8.Checked)
            Beende(f)

            ' GS_LoadRoutine reads six KeyLock fields by position; a shorter list stops the opening.
            f = Starte()
            f.OpenFileDialog1.FileName = BeispielProjekt(ordner, keyLock:="1;1")
            ' With "1;1" only indices 0 and 1 exist, so reading the third KeyLock value fails. The
            ' exception is not caught inside the click and reaches the test through PerformClick.
            Assert.Throws(Of IndexOutOfRangeException)(Sub() MitDialogen(Sub() f.Button2.PerformClick()))
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Button3 saves to the path the project was opened from. Button4 writes to a new name and must
    ''' leave the earlier file at its last saved state.
    ''' </summary>
    <Fact> Public Sub Speichern_UndSpeichernUnter()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            Dim f = Starte("""" & tvl & """")
            f.TextBox1.Text = "Geaendert"
            f.Button3.PerformClick()
            Assert.Contains("<Visuname>Geaendert</Visuname>", File.ReadAllText(tvl))

            Dim anderer = Path.Combine(ordner, "Anders.tvl")
            f.SaveFileDialog1.FileName = anderer
            f.TextBox1.Text = "Kopie"
            MitDialogen(Sub() f.Button4.PerformClick())
            Assert.Contains("<Visuname>Kopie</Visuname>", File.ReadAllText(anderer))
            ' The original file still holds "Geaendert", so save-as wrote only the new file.
            Assert.Contains("<Visuname>Geaendert</Visuname>", File.ReadAllText(tvl))
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Every setting edited here must come back after a save and a fresh start from the same file.
    ''' </summary>
    <Fact> Public Sub Grundeinstellungen_GespeichertUndWiederGeoeffnet()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            Dim f = Starte("""" & tvl & """")
            Assert.Equal(New Size(1024, 768), f.Size)
            f.TextBox1.Text = "Anlage" : f.TextBox2.Text = "Ich"
            ' Index 2 of the resolution list is "1280 x 1024", and choosing it resizes the window
            ' at once, before any save.
            f.ComboBox1.SelectedIndex = 2
            Assert.Equal(New Size(1280, 1024), f.Size)
            f.CheckBox8.Checked = False
            ' Index 0 of the start-page list is "Vorlage", as the reopened form shows.
            f.ComboBox36.SelectedIndex = 0
            f.CheckBox1.Checked = False : f.CheckBox6.Checked = True : f.CheckBox11.Checked = True
            f.Button3.PerformClick()
            Beende(f)

            f = Starte("""" & tvl & """")
            Assert.Equal("Anlage", f.TextBox1.Text)
            Assert.Equal("Ich", f.TextBox2.Text)
            Assert.Equal("1280 x 1024", f.ComboBox1.Text)
            Assert.False(f.CheckBox8.Checked)
            Assert.Equal("Vorlage", f.ComboBox36.Text)
            Assert.Equal({False, False, False, True, False, True}, {f.CheckBox1.Checked, f.CheckBox2.Checked, f.CheckBox3.Checked, f.CheckBox4.Checked, f.CheckBox5.Checked, f.CheckBox6.Checked})
            ' And evaluates both operands. CheckBox10 stays checked from the sample file, and
            ' CheckBox11 keeps the change made above.
            Assert.True(f.CheckBox10.Checked And f.CheckBox11.Checked)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Worked numbers: folding the settings box shrinks GroupBox2 from 160 to 16 pixels, and
    ''' NavGear gains the freed 144 pixels. Unfolding gives them back.
    ''' </summary>
    <Fact> Public Sub Layout_EinstellungenEinUndAusklappen_Groesse()
        Dim f = Starte()
        Dim hoch = f.NavGear.Height
        Klick(f.PictureBox2)
        Assert.Equal(16, f.GroupBox2.Height)
        Assert.Equal(hoch + 144, f.NavGear.Height)
        Klick(f.PictureBox1)
        Assert.Equal(160, f.GroupBox2.Height)
        Assert.Equal(hoch, f.NavGear.Height)
        ' Growing the window from 800 x 600 to 1000 x 700 sets Shape01 to the width less 8 (992).
        ' NavGear takes all 100 extra pixels of height, and the top of the settings box sits 208
        ' pixels above the new height (492).
        f.Size = New Size(1000, 700)
        Assert.Equal(992, f.Shape01.Width)
        Assert.Equal(hoch + 100, f.NavGear.Height)
        Assert.Equal(700 - 208, f.GroupBox2.Top)
        Beende(f)
    End Sub

    ''' <summary>
    ''' Opening About starts the Flash movie with a non-empty Selector; its OK button hides the form
    ''' and clears Selector again.
    ''' </summary>
    <Fact> Public Sub Info_ZeigtFlashUndOkVersteckt()
        Dim f = Starte()
        f.MenuItem18.PerformClick()
        Dim about = Global.BriroLix.My.MyProject.Forms.About
        Assert.True(about.Visible)
        Assert.EndsWith("PelvavioArch.mass", about.shwFlashplayer.Movie)
        Assert.NotEqual("", about.shwFlashplayer.GetVariable("Selector"))
        about.Button1.PerformClick()
        Assert.False(about.Visible)
        Assert.Equal("", about.shwFlashplayer.GetVariable("Selector"))
        Beende(f)
    End Sub

    ''' <summary>
    ''' Passes only when the child process exits with code 0 within a minute; the child's standard
    ''' error becomes the failure message.
    ''' </summary>
    <Fact> Public Sub Beenden_EndetDasProgramm()
        ' "End" ends the whole process, so the menu is clicked in a process of its own (Kindprozess).
        Dim exe = New Uri(GetType(ProjektTests).Assembly.CodeBase).LocalPath
        ' The test assembly itself is started under mono with no extra arguments, which sends
        ' Kindprozess.Main down its exit path rather than the page path.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Standard error is read asynchronously before waiting, so the child cannot block on a
        ' full pipe while the parent waits for it to exit.
        Dim fehler = p.StandardError.ReadToEndAsync()
        ' After 60 seconds the child is killed and waited for, so the exit code checked below
        ' comes from the killed process.
        If Not p.WaitForExit(60000) Then p.Kill() : p.WaitForExit()
        Assert.True(p.ExitCode = 0, fehler.Result)
    End Sub

End Class

''' <summary>Entry of the test assembly when it is started by itself: opens the main window and clicks
''' Datei→Beenden (exit code 3 means the program did not end); with seite &lt;tvl&gt; it opens a page.</summary>
Module Kindprozess
    ''' <summary>
    ''' Only exactly two arguments with "seite" first take the page branch; anything else runs the
    ''' exit check.
    ''' </summary>
    Sub Main(args As String())
        If args.Length = 2 AndAlso args(0) = "seite" Then
            ' Double-clicks the first page of the project, which starts TVPEdit.exe from this folder.
            Dim s = Starte("""" & args(1) & """")
            Navigiere(s, 2)
            ' The first page item gets the focus, so the double-click acts on that page.
            s.ListView_General.Items(0).Focused = True
            DoppelKlick(s.ListView_General)
            ' Exit code 0 tells the parent that the double-click returned.
            Environment.Exit(0)
        End If
        Dim f = Starte()
        f.MenuItem12.PerformClick()
        ' This line is reached only if PerformClick returned; the parent's ExitCode = 0 check then
        ' fails.
        Environment.Exit(3)
    End Sub
End Module
