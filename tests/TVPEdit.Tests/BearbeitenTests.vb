Imports TVPEdit
Imports Xunit

''' <summary>Place, select, move, resize and edit page elements.</summary>
Public Class BearbeitenTests

    ''' <summary>
    ''' Paths below are appended to P without a separator, so Projekt must return a root that ends
    ''' in one.
    ''' </summary>
    Private P As String = Projekt()

    ''' <summary>
    ''' Each call opens the sample page Start.tvp in a fresh editor form, so the tests that start
    ''' with Neu see its stored elements.
    ''' </summary>
    Private Function Neu() As Form1
        Return Starten(P & "Pages/Start.tvp")
    End Function

    ''' <summary>
    ''' Saves the page over Start.tvp and reopens it in a new form. The asserts that follow
    ''' therefore read what was written to disk, not the live controls.
    ''' </summary>
    Private Function Speichern_und_Oeffnen(ByVal F As Form1) As Form1
        F.ToolStripButton_Save.PerformClick()
        Return Starten(P & "Pages/Start.tvp")
    End Function

    <Fact>
    Sub Jedes_Element_wird_mit_seinem_Werkzeug_aufgezogen()
        ' Starten without a page gives an empty editor, and New starts a blank page to draw on.
        Dim F = Starten()
        F.ToolStripButton_New.PerformClick()
        Dim Werkzeuge = {F.ToolStripButton_AddLabel, F.ToolStripButton_AddEA, F.ToolStripButton_AddButton, F.ToolStripButton_AddGrafik, F.ToolStripButton_AddComboBox}
        ' For i = 0 to 4, each tool draws in its own 100-pixel column. For example, i = 1 drags
        ' from (120, 30) to (200, 70).
        For i = 0 To 4
            Werkzeuge(i).PerformClick()
            ' The active tool is marked by a lime back colour.
            Assert.Equal(Color.Lime, Werkzeuge(i).BackColor)
            Ziehen(F, 20 + 100 * i, 30, 100 + 100 * i, 70)
        Next
        ' Clicking the active tool again switches drawing off, so SelectedDrawType returns to 0.
        Werkzeuge(4).PerformClick()
        Assert.Equal(0, GroundModul.SelectedDrawType)

        ' A drag covers both end points inclusively: 100 - 20 + 1 = 81 wide and 70 - 30 + 1 = 41
        ' high.
        Assert.Equal(New Rectangle(20, 30, 81, 41), Elemente(Of Label)(F).Single().Bounds)
        Assert.Equal(New Rectangle(120, 30, 81, 41), Elemente(Of TextBox)(F).Single().Bounds)
        Assert.Equal(New Rectangle(220, 30, 81, 41), Elemente(Of Button)(F).Single().Bounds)
        Assert.Equal(New Rectangle(320, 30, 81, 41), Elemente(Of PictureBox)(F).Single().Bounds)
        ' For the combo box only the location is compared.
        Assert.Equal(New Point(420, 30), Elemente(Of ComboBox)(F).Single().Location)
        Assert.Equal("81", F.TextBox_Obj_Width.Text)
        'die zuletzt gezogene Auswahlbox ist gewählt
        Assert.Equal(5, GroundModul.ConNow)

        ' Dialoge answers the save dialog with Neu.tvp. Reopening that file must show the four
        ' drawn elements with the same bounds.
        Using D As New Dialoge(Dialoge.Datei(P & "Pages/Neu.tvp"))
            F.ToolStripButton_SaveAs.PerformClick()
        End Using
        F = Starten(P & "Pages/Neu.tvp")
        Assert.Equal(New Rectangle(20, 30, 81, 41), Elemente(Of Label)(F).Single().Bounds)
        Assert.Equal(New Rectangle(120, 30, 81, 41), Elemente(Of TextBox)(F).Single().Bounds)
        Assert.Equal(New Rectangle(220, 30, 81, 41), Elemente(Of Button)(F).Single().Bounds)
        Assert.Equal(New Rectangle(320, 30, 81, 41), Elemente(Of PictureBox)(F).Single().Bounds)
    End Sub

    <Fact>
    Sub Auswaehlen_zeigt_die_Eigenschaften_und_die_leere_Seite_waehlt_ab()
        Dim F = Neu()
        Klicken(Elemente(Of Label)(F).Single())
        Assert.True(F.P_Objekte.Visible)
        Assert.False(F.P_Setup_Seite.Visible)
        Assert.Equal("Hallo", F.TextBox_Allgemein1_NurText.Text)
        Assert.True(F.CheckBox_SchriftColor_Rand.Checked)
        Assert.Equal("Ampel", F.ComboBox_CS_Textfarbe.Text)
        Assert.Equal(1, F.ComboBox_Steuern_Objekt.SelectedIndex)
        Assert.Equal("5", F.TextBox_Steuern_WertBis.Text)
        Assert.Equal("Hilfe", F.TextBox_Sonstiges_Hilfetext.Text)
        ' Each command line shows its trigger, command and target joined with " | ".
        Assert.Equal({"Loslassen | Seite laden | Zwei.tvp"}, F.ListBox_Steuern.Items.Cast(Of String).ToArray())
        Assert.True(F.ToolStripButton_Copy.Enabled)

        'Knopf: gedrückt zeigt er den Gedrückt-Text, losgelassen wieder seinen Text
        Dim B = Elemente(Of Button)(F).Single()
        Ereignis(B, "OnMouseDown", Maus(2, 2))
        Assert.Equal("Gedrueckt", B.Text)
        Ereignis(B, "OnMouseUp", Maus(2, 2))
        Assert.Equal("Weiter", B.Text)
        Assert.Equal("Weiter", F.TextBox_Allgemein1_Text.Text)

        ' A click on the page surface outside any element ends the selection.
        Ereignis(F.Panel_Window, "OnClick", EventArgs.Empty)
        Assert.False(F.P_Objekte.Visible)
        Assert.True(F.P_Setup_Seite.Visible)
        Assert.False(F.ToolStripButton_Copy.Enabled)
        Assert.Equal(-1, GroundModul.Gindex)
    End Sub

    <Fact>
    Sub Anfasser_aendern_die_Groesse_bis_zum_Seitenrand()
        Dim F = Neu()
        Dim L = Elemente(Of Label)(F).Single()
        Klicken(L)
        Dim SO = F.Shape_SO
        ' Shape_SO is the lower-right handle. Pressed at (3, 3) and released at (23, 13), it moves
        ' 20 right and 10 down, so the label grows by that much to 120 x 40 while its corner stays
        ' at (10, 20).
        Ereignis(SO, "OnMouseDown", Maus(3, 3))
        Ereignis(SO, "OnMouseMove", Maus(23, 13))
        Ereignis(SO, "OnMouseUp", Maus(23, 13))
        Assert.Equal(New Rectangle(10, 20, 120, 40), L.Bounds)
        Assert.Equal("120", F.TextBox_Obj_Width.Text)

        ' Dragging the west handle 503 pixels left would push the left edge far off the page. It
        ' stops at -1, while the right edge stays at 130 (10 + 120), giving a width of 131.
        Dim W = F.Shape_W
        Ereignis(W, "OnMouseDown", Maus(3, 3))
        Ereignis(W, "OnMouseMove", Maus(-500, 3))
        Ereignis(W, "OnMouseUp", Maus(-500, 3))
        Assert.Equal(-1, L.Left)
        Assert.Equal(130, L.Right)

        ' The clamped bounds, including the negative left edge, come back from the file.
        F = Speichern_und_Oeffnen(F)
        Assert.Equal(New Rectangle(-1, 20, 131, 40), Elemente(Of Label)(F).Single().Bounds)
    End Sub

    <Fact>
    Sub Pfeiltasten_verschieben_das_gewaehlte_Element()
        Dim F = Neu()
        Dim L = Elemente(Of Label)(F).Single()
        Klicken(L)
        ' Each arrow key moves the selected element by one pixel: (10, 20) becomes (11, 21).
        Ereignis(F, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Pumpen(250)
        Ereignis(F, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Pumpen(250)
        Assert.Equal(New Point(11, 21), L.Location)
        Assert.Equal("11", F.TextBox_Obj_Left.Text)

        'solange ein Eingabefeld den Fokus hat, bleiben die Tasten dort
        Ereignis(F.TextBox_Obj_Left, "OnGotFocus", EventArgs.Empty)
        Ereignis(F, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Pumpen(250)
        Assert.Equal(11, L.Left)
    End Sub

    <Fact>
    Sub Position_und_Groesse_werden_eingetippt()
        Dim F = Neu()
        Klicken(Elemente(Of TextBox)(F).Single())
        For Each Paar In {(F.TextBox_Obj_Left, "50"), (F.TextBox_Obj_Top, "70"), (F.TextBox_Obj_Width, "90"), (F.TextBox_Obj_Height, "33")}
            Paar.Item1.Text = Paar.Item2
            ' Enter (character 13) commits the typed value to the selected text field.
            Taste(Paar.Item1, ChrW(13))
        Next
        Assert.Equal(New Rectangle(50, 70, 90, 33), Elemente(Of TextBox)(F).Single().Bounds)
        F = Speichern_und_Oeffnen(F)
        Assert.Equal(New Rectangle(50, 70, 90, 33), Elemente(Of TextBox)(F).Single().Bounds)
    End Sub

    <Fact>
    Sub Kopieren_Einfuegen_Loeschen_und_Ebenen()
        Dim F = Neu()
        Dim L = Elemente(Of Label)(F).Single()
        Klicken(L)
        F.MenuItem_Copy.PerformClick()
        F.ToolStripButton_Paste.PerformClick()
        Dim Kopie = Elemente(Of Label)(F).Last()
        Assert.NotSame(L, Kopie)
        Assert.Equal(New Rectangle(20, 30, 100, 30), Kopie.Bounds)
        Assert.Equal("Hallo", Kopie.Text)
        Assert.Equal(Color.Red.ToArgb, Kopie.ForeColor.ToArgb)
        Assert.Equal(1, GroundModul.ExtLabel(1).ControlCommandos.Count)

        Klicken(Kopie)
        ' Hintergrund sends the copy to the back, which in a Controls collection means a higher
        ' child index. Vordergrund brings it in front of the original, which means a lower index.
        F.ToolStripButton_Hintergrund.PerformClick()
        Assert.True(F.Panel_Window.Controls.GetChildIndex(Kopie) > F.Panel_Window.Controls.GetChildIndex(L))
        F.MenuItem_Vordergrund.PerformClick()
        Assert.True(F.Panel_Window.Controls.GetChildIndex(Kopie) < F.Panel_Window.Controls.GetChildIndex(L))

        Klicken(L)
        ' Deleting hides the label instead of removing it, yet after the save only the copy is
        ' found, so hidden elements are not written.
        F.MenuItem_Delete.PerformClick()
        Assert.False(L.Visible)
        ' Delete works from the menu item and from the toolbar button alike.
        Klicken(Elemente(Of Button)(F).Single())
        F.ToolStripButton_Delete.PerformClick()

        F = Speichern_und_Oeffnen(F)
        Assert.Equal(New Point(20, 30), Elemente(Of Label)(F).Single().Location)
        Assert.Empty(Elemente(Of Button)(F))
    End Sub

    <Fact>
    Sub Eigenschaften_der_Register_werden_gespeichert()
        Dim F = Neu()
        Klicken(Elemente(Of Label)(F).Single())
        F.TextBox_Allgemein1_NurText.Text = "Neu"
        F.CheckBox_SchriftColor_Rand.Checked = False
        ' Clicking the tab label opens the font and colour page. The SO button sets bottom-right
        ' alignment, which is checked after reload.
        Ereignis(F.Label_SchriftColor, "OnClick", EventArgs.Empty)
        F.Button_SchriftColor_Text_SO.PerformClick()
        ' The three answers are used in the order the dialogs open: blue for the text colour,
        ' yellow for the background, then the font dialog. Its size list and OK button are reached
        ' by their field names.
        Using D As New Dialoge(Dialoge.Farbe(Color.Blue), Dialoge.Farbe(Color.Yellow),
                               Sub(Dlg, o)
                                   Dim Liste As ListBox = Feld(o, "fontsizeListBox")
                                   Liste.SelectedIndex = Liste.Items.IndexOf("14")
                                   CType(Feld(o, "okButton"), Button).PerformClick()
                               End Sub)
            Ereignis(F.Label_SchriftColor_Choose_TC, "OnClick", EventArgs.Empty)
            Ereignis(F.Label_SchriftColor_Choose_BGC, "OnClick", EventArgs.Empty)
            F.Button_SchriftColor_Schrift.PerformClick()
        End Using
        F.TextBox_SchriftColor_Textfarbe.Text = "PLC1\Tags.txt|Tank"
        ' Index 0 of the colour-set list is the empty entry, so the text colour ends up with no
        ' set; index 1 is "Ampel".
        F.ComboBox_CS_Textfarbe.SelectedIndex = 0
        F.ComboBox_CS_Hintergrundfarbe.SelectedIndex = 1
        F.TextBox_Steuern_Offset_X.Text = "7"
        F.TextBox_Steuern_Offset_Y_Var.Text = "PLC1\Tags.txt|Motor.Aus"
        ' Object index 2 with a lower value of 3 is stored as Visible = 2 and Visible_From = 3.
        F.ComboBox_Steuern_Objekt.SelectedIndex = 2
        F.TextBox_Steuern_WertVon.Text = "3"
        F.TextBox_Sonstiges_Hilfetext.Text = "Tipp"
        ' Selecting another element keeps the label's edits; the text field and the picture then
        ' get settings of their own.
        Klicken(Elemente(Of TextBox)(F).Single())
        F.TextBox_Allgemein2_Untergrenze.Text = "-5"
        F.ComboBox_Allgemein2_Datentyp.Text = "String"
        F.TextBox_Steuern_AVar.Text = "PLC1\Tags.txt|Tank"
        Klicken(Elemente(Of PictureBox)(F).Single())
        F.TextBox_Object_Picture.Text = "blau.png"
        ' Turning stretch off is stored as the layout None.
        F.CheckBox_Object_Stretch.Checked = False

        F = Speichern_und_Oeffnen(F)
        Dim L = Elemente(Of Label)(F).Single()
        Assert.Equal("Neu", L.Text)
        Assert.Equal(BorderStyle.None, L.BorderStyle)
        Assert.Equal(ContentAlignment.BottomRight, L.TextAlign)
        Assert.Equal(Color.Blue.ToArgb, L.ForeColor.ToArgb)
        Assert.Equal(Color.Yellow.ToArgb, L.BackColor.ToArgb)
        Assert.Equal(14, L.Font.Size)
        With GroundModul.ExtLabel(0)
            Assert.Equal("PLC1\Tags.txt|Tank", .Forecolor_Var)
            Assert.True(String.IsNullOrEmpty(.Forecolor_CS))
            Assert.Equal("Ampel", .Backcolor_CS)
            Assert.Equal(7, .Offset_X)
            Assert.Equal("PLC1\Tags.txt|Motor.Aus", .Offset_Y_Var)
            Assert.Equal(2, .Visible)
            Assert.Equal(3, .Visible_From)
            Assert.Equal("Tipp", .ToolTipText)
        End With
        Assert.Equal(-5, GroundModul.ExtTextEA(0).LowerLimit)
        Assert.Equal("String", GroundModul.ExtTextEA(0).DataTyp)
        Assert.Equal("PLC1\Tags.txt|Tank", GroundModul.ExtTextEA(0).Output_Var)
        Assert.Equal("blau.png", GroundModul.ExtPictureBox(0).BackgroundImage)
        Assert.Equal(ImageLayout.None, Elemente(Of PictureBox)(F).Single().BackgroundImageLayout)
    End Sub

    <Fact>
    Sub Seiteneinstellungen_werden_gespeichert()
        Dim F = Neu()
        F.TextBox_Page_Name.Text = "Haupt"
        Using D As New Dialoge(Dialoge.Farbe(Color.Green))
            Ereignis(F.Label_Page_PickColor, "OnClick", EventArgs.Empty)
        End Using
        F.TextBox_Seiten_Breite.Text = "500"
        ' The page size changes only when Enter is pressed in each size field; the assert before
        ' saving checks that the panel already has the new size.
        Taste(F.TextBox_Seiten_Breite, ChrW(13))
        F.TextBox_Seiten_Hohe.Text = "300"
        Taste(F.TextBox_Seiten_Hohe, ChrW(13))
        F.TextBox_BG_Picture.Text = "blau.png"
        F.CheckBox_BG_Stretch.Checked = False
        F.TextBox_Page_Sound.Text = "anders.wav"
        F.CheckBox_Page_SoundLoop.Checked = False
        Assert.Equal(New Size(500, 300), F.Panel_Window.Size)

        F = Speichern_und_Oeffnen(F)
        Assert.Equal("Haupt", F.TextBox_Page_Name.Text)
        Assert.Equal(Color.Green.ToArgb, F.Panel_Window.BackColor.ToArgb)
        Assert.Equal(New Size(500, 300), F.Panel_Window.Size)
        Assert.Equal("blau.png", F.TextBox_BG_Picture.Text)
        ' The background image is loaded from the stored name, not just shown as text.
        Assert.NotNull(F.Panel_Window.BackgroundImage)
        Assert.Equal(ImageLayout.None, F.Panel_Window.BackgroundImageLayout)
        Assert.Equal("anders.wav", F.TextBox_Page_Sound.Text)
        Assert.False(F.CheckBox_Page_SoundLoop.Checked)
    End Sub

    <Fact>
    Sub Hilfskreuz_und_Einklappen()
        Dim F = Neu()
        F.MenuItem_Hilfskreuz.PerformClick()
        Assert.True(F.Line_Cross_N.Visible)
        Ereignis(F.Panel_Window, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 100, 50, 0))
        Assert.Equal(New Rectangle(100, 0, 1, 50), F.Line_Cross_N.Bounds)
        F.MenuItem_Hilfskreuz.PerformClick()
        Assert.False(F.Line_Cross_N.Visible)

        ' The down arrow collapses the lower pane to within 30 pixels of the bottom and shows the
        ' up arrow. The up arrow restores a lower pane of 165 pixels.
        Ereignis(F.PictureBox_Down, "OnClick", EventArgs.Empty)
        Assert.True(F.SplitContainer1.SplitterDistance > F.SplitContainer1.Height - 30)
        Assert.True(F.PictureBox_Up.Visible)
        Ereignis(F.PictureBox_Up, "OnClick", EventArgs.Empty)
        Assert.Equal(F.SplitContainer1.Height - 165, F.SplitContainer1.SplitterDistance)
    End Sub

    <Fact>
    Sub Geloeschte_Plaetze_werden_nicht_wiederverwendet()
        Dim F = Neu()
        F.ToolStripButton_AddLabel.PerformClick()
        Ziehen(F, 300, 300, 340, 320)
        Dim Erster = GroundModul.Gindex
        F.ToolStripButton_Delete.PerformClick()
        Ziehen(F, 300, 300, 340, 320)
        Assert.Equal(Erster + 1, GroundModul.Gindex)
        Assert.Equal(2, Elemente(Of Label)(F).Count)
    End Sub

End Class
