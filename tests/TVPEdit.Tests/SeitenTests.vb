Imports System.IO
Imports TVPEdit
Imports Xunit

''' <summary>Start, new, open, save and save as of pages.</summary>
Public Class SeitenTests

    <Fact>
    Sub Start_mit_Seite_oeffnet_sie_im_Projekt()
        Dim P = Projekt()
        ' Opened with a project page on the command line, the editor finds the .tvl in the folder
        ' above Pages and shows its Visuname in the title.
        Dim F = Starten(P & "Pages/Start.tvp")

        Assert.Equal("TVPEdit - Start.tvp [Projekt: Demo]", F.Text)
        Assert.True(F.MenuItem_ColorSet.Enabled)
        ' The empty entry comes first, followed by the single set from ColorSets.csf.
        Assert.Equal({"", "Ampel"}, F.ComboBox_CS_Textfarbe.Items.Cast(Of String).ToArray())
        Assert.Equal(New Size(640, 480), F.Panel_Window.Size)
        ' ToArgb compares only the colour value. Color equality would also compare names, so a
        ' named colour would not equal the same value made with FromArgb.
        Assert.Equal(Color.FromArgb(255, 200, 220, 240).ToArgb, F.Panel_Window.BackColor.ToArgb)
        Assert.NotNull(F.Panel_Window.BackgroundImage)
        ' BackgroundSoundAttrib 1 in the file shows as a checked loop box.
        Assert.True(F.CheckBox_Page_SoundLoop.Checked)

        Dim L = Elemente(Of Label)(F).Single()
        Assert.Equal(New Rectangle(10, 20, 100, 30), L.Bounds)
        Assert.Equal("Hallo", L.Text)
        Assert.Equal(Color.Red.ToArgb, L.ForeColor.ToArgb)
        Assert.Equal(BorderStyle.FixedSingle, L.BorderStyle)
        ' ExtLabel(0) keeps the first text field's data beyond its visible properties. Its command
        ' list and colour-set name must come back from the file unchanged.
        Assert.Equal("Loslassen | Seite laden | Zwei.tvp", GroundModul.ExtLabel(0).ControlCommandos(0))
        Assert.Equal("Ampel", GroundModul.ExtLabel(0).Forecolor_CS)
        Assert.Equal(New Rectangle(10, 60, 80, 40), Elemente(Of TextBox)(F).Single().Bounds)
        Assert.Equal("PLC1\Tags.txt|Motor.Ein", GroundModul.ExtTextEA(0).Input_Var)
        Assert.Equal("Weiter", Elemente(Of Button)(F).Single().Text)
        Assert.True(GroundModul.ExtButton(0).Switch)
        Assert.NotNull(Elemente(Of PictureBox)(F).Single().BackgroundImage)
        Assert.True(F.ToolStrip_Toolbox.Enabled)
    End Sub

    <Fact>
    Sub Seite_ausserhalb_eines_Projekts_oeffnet_ohne_Projekt()
        ' The folder has no .tvl. The page text is ASCII only, so WriteAllText's default encoding
        ' produces the same bytes as ISO-8859-1.
        Dim D = Path.Combine(Path.GetTempPath(), "tvpedit_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(D)
        File.WriteAllText(D & "/Lose.tvp", Seite)
        Dim F = Starten(D & "/Lose.tvp")

        Assert.Equal("TVPEdit - Lose.tvp", F.Text)
        Assert.Equal("", GroundModul.ProjectDirectory)
        ' Without a project there is no ColorSets.csf to edit, so the colour-set menu stays
        ' disabled.
        Assert.False(F.MenuItem_ColorSet.Enabled)
        Assert.Single(Elemente(Of Label)(F))
    End Sub

    <Fact>
    Sub Neu_leert_nach_Rueckfrage()
        ' Started without a page, the toolbox is off. New asks nothing when no page is open, which
        ' is why no Dialoge is needed here. The new page has no file yet, so Save As is enabled
        ' but plain Save is not.
        Dim F = Starten()
        Assert.False(F.ToolStrip_Toolbox.Enabled)
        F.MenuItem_New.PerformClick()
        Assert.True(F.ToolStrip_Toolbox.Enabled)
        Assert.True(F.ToolStripButton_SaveAs.Enabled)
        Assert.False(F.ToolStripButton_Save.Enabled)

        F = Starten(Projekt() & "Pages/Start.tvp")
        ' With a page open, New asks first. "No" keeps the page, and the captured message text
        ' identifies which question was asked.
        Using D As New Dialoge(Dialoge.Knopf(DialogResult.No))
            F.ToolStripButton_New.PerformClick()
            Assert.StartsWith("Eine Visu ist noch aktiv", D.Texte.Single())
        End Using
        Assert.Single(Elemente(Of Label)(F))
        ' "Yes" discards the page and resets the title, the background and Save.
        Using D As New Dialoge(Dialoge.Knopf(DialogResult.Yes))
            F.ToolStripButton_New.PerformClick()
        End Using
        Assert.Empty(Elemente(Of Label)(F))
        Assert.Equal("TVPEdit", F.Text)
        Assert.Equal(Color.WhiteSmoke, F.Panel_Window.BackColor)
        Assert.False(F.ToolStripButton_Save.Enabled)
    End Sub

    <Fact>
    Sub Oeffnen_ueber_den_Dateidialog()
        Dim P = Projekt()
        Dim F = Starten()
        ' The full path is typed into the file dialog and confirmed.
        Using D As New Dialoge(Dialoge.Datei(P & "Pages/Start.tvp"))
            F.ToolStripButton_Open.PerformClick()
        End Using
        Assert.Equal("TVPEdit - Start.tvp [Projekt: Demo]", F.Text)
        Assert.Equal("Hallo", Elemente(Of Label)(F).Single().Text)
        Assert.True(F.ToolStripButton_Save.Enabled)

        'Abbrechen im Dialog lässt die Seite mit ihren Änderungen stehen
        F.TextBox_Page_Name.Text = "Geaendert"
        ' Opening again first asks about the active page ("Yes"), then the file dialog is
        ' cancelled. The edited name already sits in GroundModul.Pages, so both the page and its
        ' change survive.
        Using D As New Dialoge(Dialoge.Knopf(DialogResult.Yes), Dialoge.Abbrechen)
            F.MenuItem_Open.PerformClick()
        End Using
        Assert.Equal("Geaendert", GroundModul.Pages.PageName)
        Assert.Single(Elemente(Of Label)(F))
    End Sub

    <Fact>
    Sub Speichern_und_wieder_oeffnen_ergibt_dieselbe_Seite()
        Dim P = Projekt()
        Dim F = Starten(P & "Pages/Start.tvp")
        ' Save writes back to Start.tvp without any dialog, because the page already has a file
        ' name. Save As then takes the new name from the file dialog and switches the title to it.
        F.ToolStripButton_Save.PerformClick()
        Dim Neu = P & "Pages/Kopie.tvp"
        Using D As New Dialoge(Dialoge.Datei(Neu))
            F.MenuItem_SaveAs.PerformClick()
        End Using
        Assert.Equal("TVPEdit - Kopie.tvp [Projekt: Demo]", F.Text)

        ' Both the file rewritten by Save and the copy made by Save As are reopened in a fresh
        ' editor and must give back Seite's values. For example, layout 3 must come back as
        ' ImageLayout.Stretch.
        For Each Datei In {P & "Pages/Start.tvp", Neu}
            F = Starten(Datei)
            Assert.Equal(New Rectangle(10, 20, 100, 30), Elemente(Of Label)(F).Single().Bounds)
            Assert.Equal(Color.Red.ToArgb, Elemente(Of Label)(F).Single().ForeColor.ToArgb)
            Assert.Equal("Loslassen | Seite laden | Zwei.tvp", GroundModul.ExtLabel(0).ControlCommandos(0))
            Assert.Equal(2, GroundModul.ExtLabel(0).Visible_From)
            Assert.Equal(New Rectangle(10, 60, 80, 40), Elemente(Of TextBox)(F).Single().Bounds)
            Assert.Equal("Eingabefeld", GroundModul.ExtTextEA(0).FieldTyp)
            Assert.Equal("Gedrueckt", GroundModul.ExtButton(0).PushedText)
            Assert.Equal("bild.png", GroundModul.ExtPictureBox(0).BackgroundImage)
            Assert.Equal(ImageLayout.Stretch, Elemente(Of PictureBox)(F).Single().BackgroundImageLayout)
            Assert.Equal("Start", GroundModul.Pages.PageName)
            Assert.Equal(640, F.Panel_Window.Width)
        Next
    End Sub

    <Fact>
    Sub Fehlgeschlagenes_Speichern_stellt_die_Sicherung_wieder_her()
        Dim P = Projekt()
        Dim F = Starten(P & "Pages/Start.tvp")
        ' A lone high surrogate, U+D800, cannot be written, so saving fails after the old file has
        ' been backed up.
        F.TextBox_Page_Name.Text = "Kaputt" & ChrW(&HD800)
        Using D As New Dialoge(Dialoge.Knopf(DialogResult.OK))
            F.ToolStripButton_Save.PerformClick()
            Assert.Contains("Sicherheitskopie wurde wiederhergestellt", D.Texte.Single())
        End Using
        ' The restored file must equal Seite exactly when read in the ISO-8859-1 encoding it was
        ' written in.
        Assert.Equal(Seite, File.ReadAllText(P & "Pages/Start.tvp", Text.Encoding.GetEncoding("ISO-8859-1")))

        'unter einem neuen Namen gibt es keine Sicherung, die Meldung kommt trotzdem
        Using D As New Dialoge(Dialoge.Datei(P & "Pages/Neu.tvp"), Dialoge.Knopf(DialogResult.OK))
            ' The file dialog is answered first, then the failure message.
            F.MenuItem_SaveAs.PerformClick()
            Assert.Equal("Es ist ein Problem beim Speichern aufgetreten.", D.Texte.Single())
        End Using
    End Sub

End Class
