Imports System.IO
Imports TVPEdit
Imports Xunit

''' <summary>Colour sets, pickers, sound preview, command editor and About.</summary>
Public Class DialogeTests

    Private P As String = Projekt()

    <Fact>
    Sub Farbsaetze_anlegen_aendern_und_loeschen()
        Dim F = Starten(P & "Pages/Start.tvp")
        F.MenuItem_ColorSet.PerformClick()
        Dim C = CType(Forms.Form_ColorSet, Form_ColorSet)
        Assert.True(C.Visible)
        Assert.Equal({"Ampel"}, C.ComboBox_Auswahl_CS.Items.Cast(Of String).ToArray())

        ' A new set named Tank gets the value 50 in its first row and the colour red. Add also
        ' lists it in the editor's colour-set combos, after the empty entry and Ampel.
        C.TextBox_Name_CS.Text = "Tank"
        C.TextBox_CS_01.Text = "50"
        Using D As New Dialoge(Dialoge.Farbe(Color.Red))
            Ereignis(C.Label_Color_01, "OnClick", EventArgs.Empty)
        End Using
        C.Button_Add.PerformClick()
        Assert.Equal({"", "Ampel", "Tank"}, F.ComboBox_CS_Hintergrundfarbe.Items.Cast(Of String).ToArray())

        C.ComboBox_Auswahl_CS.SelectedItem = "Ampel"
        ' Selecting Ampel loads its first colour, pure green.
        Assert.Equal(Color.FromArgb(255, 0, 255, 0), C.Label_Color_01.BackColor)
        ' The second row's value, changed to 8 and saved, is read back as Border_02 = 8.0.
        C.TextBox_CS_02.Text = "8"
        C.Button_Save.PerformClick()
        C.ComboBox_Auswahl_CS.SelectedItem = "Tank"
        Assert.Equal("50", C.TextBox_CS_01.Text)
        ' Delete removes the selected set, Tank, so "Tank" must not appear in the file.
        C.Button_Delete.PerformClick()
        C.Button_Ok.PerformClick()
        Assert.False(C.Visible)

        Dim Datei = File.ReadAllText(P & "Pages/ColorSets.csf")
        Assert.Contains("<Name>Ampel</Name>", Datei)
        Assert.DoesNotContain("Tank", Datei)
        ' OpenCSF rereads the file, so the check reads the written value rather than the one held
        ' in memory.
        GroundModul.OpenCSF(GroundModul.ProjectDirectory)
        Assert.Equal(8.0, GroundModul.ColorSets(0).Border_02)
    End Sub

    <Fact>
    Sub Farbsaetze_ohne_Projekt_melden_sich_ab()
        Dim F = Starten()
        Using D As New Dialoge()
            CType(Forms.Form_ColorSet, Form_ColorSet).Visible = True
            Assert.StartsWith("Dieser Seite gehört zu keinem Projekt", D.Texte.Single())
        End Using
        Assert.False(CType(Forms.Form_ColorSet, Form_ColorSet).Visible)
    End Sub

    <Fact>
    Sub Variablenauswahl_traegt_die_Variable_ein()
        Dim F = Starten(P & "Pages/Start.tvp")
        Klicken(Elemente(Of Label)(F).Single())
        ' Clicking the tab label opens the control tab. Button 07 fills the X-offset variable and
        ' button 09 the visibility variable.
        Ereignis(F.Label_Steuern, "OnClick", EventArgs.Empty)
        F.Button_Call_Variablen_07.PerformClick()
        Dim V = CType(Forms.Form_Variablen, Form_Variablen)
        Dim SPS = V.TreeView_PLCs.Nodes.Cast(Of TreeNode).Single()
        Assert.Equal("PLC1", SPS.Text)
        ' The PLC tree shows each PLC folder under Tags with its tag files as child nodes.
        Assert.Equal({"Tags.txt"}, SPS.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())

        'ohne gewählte Variable: Meldung, das Fenster bleibt
        Using D As New Dialoge()
            V.Button_Ok.PerformClick()
            Assert.StartsWith("Es wurde keine Variable", D.Texte.Single())
        End Using
        V.TreeView_PLCs.SelectedNode = SPS.Nodes(0)
        ' Selecting a file fills the variable tree with its groups; Nodes(0).Nodes(1) is the
        ' second entry under Motor.
        Assert.Equal({"Motor", "Tank"}, V.TreeView_Variablen.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        V.TreeView_Variablen.SelectedNode = V.TreeView_Variablen.Nodes(0).Nodes(1)
        V.Button_Ok.PerformClick()
        Assert.False(V.Visible)
        ' The stored name joins the PLC, the file and group.variable as "PLC\file|group.variable".
        Assert.Equal("PLC1\Tags.txt|Motor.Ein", F.TextBox_Steuern_Offset_X_Var.Text)
        Assert.Equal("PLC1\Tags.txt|Motor.Ein", GroundModul.ExtLabel(0).Offset_X_Var)

        F.Button_Call_Variablen_09.PerformClick()
        V.Button_Cancel.PerformClick()
        Assert.False(V.Visible)
        ' Cancel leaves the field empty.
        Assert.Equal("", F.TextBox_Steuern_Visible_Var.Text)

        'die gemerkte Datei gibt es nicht mehr: der Baum zeichnet beim nächsten Mal trotzdem
        File.Delete(P & "Tags/PLC1/Tags.txt")
        ' The remembered file is gone; opening the picker again must still leave the PLC node
        ' visible.
        F.Button_Call_Variablen_09.PerformClick()
        Pumpen(700)
        V.Button_Cancel.PerformClick()
        F.Button_Call_Variablen_09.PerformClick()
        Assert.True(V.TreeView_PLCs.Nodes(0).IsVisible)
        V.Button_Cancel.PerformClick()
    End Sub

    <Fact>
    Sub Grafikauswahl_zeigt_und_traegt_ein()
        Dim F = Starten(P & "Pages/Start.tvp")
        F.Button_Call_Graphics_01.PerformClick()
        Dim G = CType(Forms.Form_Graphics, Form_Graphics)
        ' The names are sorted because the tree order is not asserted.
        Assert.Equal({"bild.png", "blau.png"}, G.TreeView_Graphics.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray())
        'ohne Auswahl bleibt das Feld, wie es ist
        G.TreeView_Graphics.SelectedNode = Nothing
        G.Button_Ok.PerformClick()
        Assert.False(G.Visible)
        Assert.Equal("bild.png", F.TextBox_BG_Picture.Text)
        F.Button_Call_Graphics_01.PerformClick()
        G.TreeView_Graphics.SelectedNode = G.TreeView_Graphics.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "blau.png")
        ' Selecting a node loads a preview, and blau.png is 4 x 3 pixels.
        Assert.Equal(New Size(4, 3), G.PictureBox_Vorschau.Image.Size)
        G.Button_Ok.PerformClick()
        Assert.Equal("blau.png", F.TextBox_BG_Picture.Text)
        ' OK writes the name into both the text field and the page's BackgroundImage.
        Assert.Equal("blau.png", GroundModul.Pages.BackgroundImage)
    End Sub

    <Fact>
    Sub Soundauswahl_spielt_zeigt_den_Tag_und_traegt_ein()
        Dim F = Starten(P & "Pages/Start.tvp")
        ' New Byte(40) holds 41 zero bytes, because a VB array bound is inclusive.
        File.WriteAllBytes(P & "Sounds/kurz.wav", New Byte(40) {})
        F.Button_Call_Sounds_01.PerformClick()
        Dim S = CType(Forms.Form_Sounds, Form_Sounds)
        S.TreeView_Sounds.SelectedNode = S.TreeView_Sounds.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "ton.wav")
        S.Button_Play.PerformClick()
        ' Playing ton.wav reads the artist and year from its tag. SndStatus is 1 while playing, 2
        ' when paused and 0 when stopped, and Stop clears the title.
        Assert.Equal("Kuenstler", S.Label_Artist.Text)
        Assert.Equal("2008", S.Label_Year.Text)
        Assert.Equal(1, GroundModul.SndStatus)
        S.Button_Pause.PerformClick()
        Assert.Equal(2, GroundModul.SndStatus)
        S.Button_Stop.PerformClick()
        Assert.Equal(0, GroundModul.SndStatus)
        Assert.Equal("", S.Label_Titel.Text)

        'eine Datei ohne Platz für einen Tag spielt ohne Angaben
        S.CheckBox_Autoplay.Checked = True
        S.TreeView_Sounds.SelectedNode = S.TreeView_Sounds.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "kurz.wav")
        Assert.Equal("kurz.wav", S.Label_Name.Text)
        Assert.Equal("", S.Label_Artist.Text)
        S.Button_Ok.PerformClick()
        ' OK stops the autoplayed sound and writes the chosen name into the page sound field.
        Assert.Equal(0, GroundModul.SndStatus)
        Assert.Equal("kurz.wav", F.TextBox_Page_Sound.Text)

        'wieder geöffnet ist nichts gewählt, Abspielen bleibt ohne Wirkung
        F.Button_Call_Sounds_01.PerformClick()
        S.Button_Play.PerformClick()
        Assert.Equal(0, GroundModul.SndStatus)
    End Sub

    <Fact>
    Sub Hintergrundsound_vorhoeren_bis_zum_Ende()
        Dim F = Starten(P & "Pages/Start.tvp")
        F.Button_Sound_Play.PerformClick()
        Pumpen(100)
        Assert.True(F.Label_Sound_Time.Visible)
        Assert.Equal("0 / 2", F.Label_Sound_Time.Text)
        Pumpen(2300)
        Assert.False(F.Label_Sound_Time.Visible)
        Assert.Equal(0, F.Button_Sound_Play.Tag)
    End Sub

    <Fact>
    Sub Befehlseditor_haengt_einen_Steuerbefehl_an()
        Dim F = Starten(P & "Pages/Start.tvp")
        Klicken(Elemente(Of Button)(F).Single())
        Ereignis(F.ListBox_Steuern, "OnMouseDoubleClick", Maus(5, 5))
        Dim S = CType(Forms.Form_Steuern, Form_Steuern)
        Assert.True(S.Visible)
        ' The page list offers an empty entry plus each page file of the project. It is sorted
        ' because its order is not asserted.
        Assert.Equal({"", "Start.tvp", "Zwei.tvp"}, S.ComboBox_Seiten.Items.Cast(Of String).OrderBy(Function(t) t).ToArray())
        S.ComboBox_Ausloeser.SelectedItem = "Klicken"
        S.ComboBox_Befehl.SelectedItem = "Variable Steuern"
        S.TextBox_Wert.Text = "PLC1\Tags.txt|Motor.Ein"
        ' Without a control value, OK shows one message, answered with OK, and the form stays
        ' open.
        Using D As New Dialoge(Dialoge.Knopf(DialogResult.OK))
            S.Button_Ok.PerformClick()
            Assert.Single(D.Texte)
        End Using
        Assert.True(S.Visible)
        S.TextBox_Steuerwert.Text = "5"
        S.Button_Ok.PerformClick()
        Assert.False(S.Visible)
        Assert.Equal({"Klicken | Variable Steuern | PLC1\Tags.txt|Motor.Ein | 5"}, F.ListBox_Steuern.Items.Cast(Of String).ToArray())

        ' Der nächste Befehl hat nur seine eigenen Teile.
        Ereignis(F.ListBox_Steuern, "OnMouseDoubleClick", Maus(5, 5))
        S.ComboBox_Ausloeser.SelectedItem = "Drücken"
        S.ComboBox_Befehl.SelectedItem = "Seite laden"
        S.ComboBox_Seiten.SelectedItem = "Zwei.tvp"
        S.Button_Ok.PerformClick()

        Ereignis(F.ListBox_Steuern, "OnMouseDoubleClick", Maus(5, 5))
        S.ComboBox_Ausloeser.SelectedItem = "Loslassen"
        S.ComboBox_Befehl.SelectedItem = "Sound Abspielen"
        S.TextBox_Wert.Text = "ton.wav"
        S.ComboBox_Gruppe.SelectedItem = "Gruppe 1"
        S.Button_Ok.PerformClick()

        F.ToolStripButton_Save.PerformClick()
        F = Starten(P & "Pages/Start.tvp")
        ' After the save and reload, the button holds exactly the three commands in the order they
        ' were added.
        Assert.Equal({"Klicken | Variable Steuern | PLC1\Tags.txt|Motor.Ein | 5", "Drücken | Seite laden | Zwei.tvp", "Loslassen | Sound Abspielen | ton.wav | Gruppe 1"},
                     GroundModul.ExtButton(0).ControlCommandos.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Sub Info_zeigt_die_Pumpe_und_schaltet_sie_um()
        Dim F = Starten()
        F.MenuItem_Info.PerformClick()
        Dim A = CType(Forms.About, About)
        Assert.True(A.Visible)
        Assert.EndsWith("Pumpe.swf", A.AxShockwaveFlash2.Movie)
        Assert.EndsWith("PelvavioArch.mass", A.AxShockwaveFlash1.Movie)
        A.Button2.PerformClick()
        Assert.Equal("Unten", A.AxShockwaveFlash2.GetVariable("ExtDirection"))
        A.Button3.PerformClick()
        Assert.Equal(CStr(Color.Yellow.ToArgb), A.AxShockwaveFlash2.GetVariable("ExtColor"))
        A.Button5.PerformClick()
        A.Button5.PerformClick()
        Assert.Equal("0", A.AxShockwaveFlash2.GetVariable("ExtBlink"))
        A.Button1.PerformClick()
        Assert.False(A.Visible)
        Assert.Equal("", A.AxShockwaveFlash1.GetVariable("Selector"))
    End Sub

End Class
