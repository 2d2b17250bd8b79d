Imports System.IO
Imports Microsoft.Win32
Imports Xunit

''' <summary>Controllers, tag and alarm tables, pages, graphics, sounds, archives, file types, right-click panel.</summary>
Public Class InhaltTests

    ''' <summary>
    ''' Walks a controller through its whole life in the controller panel: create it with TCP/IP
    ''' settings, have a second controller with the same name refused, cancel, reopen it for
    ''' editing, switch it to serial, save, and check that the Fenster menu shows the same tree.
    ''' Every result is checked against config.tvplc on disk, not only against the controls.
    ''' </summary>
    <Fact> Public Sub Steuerung_Erstellen_Aendern_Abbrechen()
        Dim ordner = NeuerOrdner()
        Try
            ' The project path is quoted as a shell passes it, so a temp path with spaces still
            ' reaches the program as one argument.
            Dim f = Starte("""" & BeispielProjekt(ordner) & """")
            Navigiere(f, 1)
            Assert.True(f.TreeView_Steuerungen.Visible)
            f.Button14.PerformClick()
            Assert.True(f.Panel_Steuerungen.Visible)
            f.TextBox13.Text = "SPS1"
            ' The field switch happens as soon as Checked is set, without DoEvents. RadioButton5
            ' shows the address text box and hides the COM port combo.
            f.RadioButton5.Checked = True
            Assert.True(f.TextBox4.Visible) : Assert.False(f.ComboBox2.Visible)
            f.TextBox4.Text = "127.0.0.1" : f.TextBox5.Text = "2" : f.TextBox6.Text = "0" : f.TextBox7.Text = "2"
            f.Button15.PerformClick()
            Dim cfg = Path.Combine(ordner, "Tags", "SPS1", "config.tvplc")
            Assert.Contains("<IPAddress>127.0.0.1</IPAddress>", File.ReadAllText(cfg))
            Assert.False(f.Panel_Steuerungen.Visible)
            ' The tree's image list is filled once a controller exists; only a non-zero count is
            ' required.
            Assert.True(f.ImageList2.Images.Count > 0)

            ' The same name again is refused.
            f.Button14.PerformClick()
            f.TextBox13.Text = "SPS1"
            ' MitDialogen answers the refusal box with Yes and returns "caption|text", so the
            ' check matches the phrase wherever it appears.
            Dim boxen = MitDialogen(Sub() f.Button15.PerformClick())
            Assert.Contains(boxen, Function(b) b.Contains("bereits vorhanden"))
            ' Cancel closes the panel without writing anything; the single-node check further down
            ' confirms that.
            f.Button16.PerformClick()
            Assert.False(f.Panel_Steuerungen.Visible)

            ' Edit: the settings come back, serial fields for MPI.
            Waehle(f, "SPS1")
            ' Editing loads the saved settings back into the panel. The name box is disabled
            ' because the name is also the controller's folder name.
            f.Button11.PerformClick()
            Assert.True(f.RadioButton5.Checked)
            Assert.Equal("127.0.0.1", f.TextBox4.Text)
            Assert.False(f.TextBox13.Enabled)
            ' Choosing the serial option swaps the IP field for the COM port combo, the reverse of
            ' the switch used when creating.
            f.RadioButton1.Checked = True
            Assert.True(f.ComboBox2.Visible) : Assert.False(f.TextBox4.Visible)
            f.ComboBox2.Text = "COM 2" : f.TextBox3.Text = "19200"
            f.Button10.PerformClick()
            ' ConnectionTyp is stored as a number: 5 for the RadioButton5 choice (as in the sample
            ' file), 1 after switching to RadioButton1.
            Assert.Contains("<ConnectionTyp>1</ConnectionTyp>", File.ReadAllText(cfg))
            Assert.Contains("<ComPort>COM 2</ComPort>", File.ReadAllText(cfg))
            ' Fenster→Variablen shows the same tree.
            Navigiere(f, 0)
            ' Navigation entry 0 is chosen first, so the tree here has to come from the menu item
            ' and not from entry 1.
            f.MenuItem21.PerformClick()
            Assert.True(f.TreeView_Steuerungen.Visible)
            ' Exactly one top-level node proves that neither the refused duplicate nor the
            ' cancelled panel left a second controller behind.
            Assert.Equal({"SPS1"}, f.TreeView_Steuerungen.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a variable table in a controller folder, fills it in the grid, and checks the exact
    ''' file text. It then reopens the table and expects every row to decode back to what was typed.
    ''' </summary>
    <Fact> Public Sub Variablentabelle_Erstellen_Speichern_Laden_BereichUndTypCodes()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            BeispielSteuerung(ordner)
            Dim f = Starte("""" & tvl & """")
            Navigiere(f, 1)
            Waehle(f, "SPS1")
            ' Button12 opens the name entry, and Button24 creates Var.txt inside the selected
            ' controller's folder.
            f.Button12.PerformClick()
            f.TextBox11.Text = "Var"
            f.Button24.PerformClick()
            Dim txt = Path.Combine(ordner, "Tags", "SPS1", "Var.txt")
            Assert.True(File.Exists(txt))

            Waehle(f, "Var.txt")
            f.Button17.PerformClick()
            Assert.True(f.DataGridView_General.Visible)
            ' The table is edited in the main window's own grid; the default instance of Form2
            ' must stay hidden.
            Assert.False(Global.BriroLix.My.MyProject.Forms.Form2.Visible)
            Dim g = f.DataGridView_General
            ' The columns are name, type, area or DB number, address, and a fifth column left
            ' empty.
            g.Rows.Add("Speed", "Integer", "10", "4", "")
            g.Rows.Add("Flag", "Bit", "M", "3.1", "")
            g.Rows.Add("Eingang", "Byte", "E", "2", "")
            g.Rows.Add("Zeit", "Time", "11", "8", "")
            g.Rows.Add("Stempel", "Date&Time", "11", "12", "")
            f.Button19.PerformClick()
            ' A numeric area gets a DB prefix and a letter area stays as it is. For example,
            ' Integer, 10, 4 gives "DB10,INT4"; Bit, M, 3.1 gives "M,X3.1"; Date&Time, 11, 12
            ' gives "DB11,DWORDDT12". Every line, including the last, ends with CRLF.
            Assert.Equal("Speed=DB10,INT4" & vbCrLf & "Flag=M,X3.1" & vbCrLf & "Eingang=E,BYTE2" & vbCrLf & "Zeit=DB11,DWORDT8" & vbCrLf & "Stempel=DB11,DWORDDT12" & vbCrLf, File.ReadAllText(txt))

            ' Opened again by double-click in the tree: every row comes back as it was entered.
            Waehle(f, "Var.txt")
            ' DoppelKlick raises both MouseDoubleClick and DoubleClick, so the table opens
            ' whichever of the two the program handles.
            DoppelKlick(f.TreeView_Steuerungen)
            ' The grid's placeholder new row is skipped. CStr turns an empty cell's Nothing into
            ' "", so the empty fifth column compares as "".
            Dim zeilen = g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))).ToArray()
            ' Loading must reverse the encoding exactly; for example, "DB11,DWORDT8" has to come
            ' back as Time, 11, 8.
            Assert.Equal({"Speed|Integer|10|4|", "Flag|Bit|M|3.1|", "Eingang|Byte|E|2|", "Zeit|Time|11|8|", "Stempel|Date&Time|11|12|"}, zeilen)
            ' Save after the tree's double-click and after the button both write the file.
            g.Rows.RemoveAt(0)
            f.Button19.PerformClick()
            Assert.DoesNotContain("Speed", File.ReadAllText(txt))
            f.Button9.PerformClick()
            Assert.False(g.Visible)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the controller's alarm table, edits one row and the error DB, saves it, and reloads
    ''' it. It also checks that the help text appears both from the panel's button and from the
    ''' menu.
    ''' </summary>
    <Fact> Public Sub Alarmtabelle_Erstellen_Bearbeiten_Speichern_Hilfe()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            BeispielSteuerung(ordner)
            Dim f = Starte("""" & tvl & """")
            Navigiere(f, 1)
            Waehle(f, "SPS1")
            ' Only one alarm table can exist per controller: once Alarmtable.tvat exists, the
            ' create button is disabled.
            f.Button13.PerformClick()
            Dim tvat = Path.Combine(ordner, "Tags", "SPS1", "Alarmtable.tvat")
            Assert.True(File.Exists(tvat))
            Assert.False(f.Button13.Enabled)

            Waehle(f, "Alarmtable.tvat")
            f.Button18.PerformClick()
            Assert.True(f.Panel22.Visible)
            ' TextBox35 is saved as ErrorDB (20 here); the ComboBox12 value is set but not checked
            ' in the file.
            f.TextBox35.Text = "20" : f.ComboBox12.Text = "64"
            Dim g = f.DataGridView_General
            g.Rows.Add()
            ' Cells 1 to 3 hold the text, the class and the acknowledgment; cell 0 holds the
            ' address, which Adresse sets.
            g.Rows(0).Cells(1).Value = "Motor gestoert" : g.Rows(0).Cells(2).Value = "Fehler" : g.Rows(0).Cells(3).Value = "Quittierung"
            ' An address given as a byte alone is completed with bit 0, so "12" becomes "12.0".
            Assert.Equal("12.0", Adresse(g, "12"))
            f.Button19.PerformClick()
            Dim inhalt = File.ReadAllText(tvat)
            Assert.Contains("<ErrorDB>20</ErrorDB>", inhalt)
            Assert.Contains("<Address>12.0</Address>", inhalt)
            Assert.Contains("<Acknowledgment>Quittierung</Acknowledgment>", inhalt)

            ' Reopened by the button, the row is back.
            Waehle(f, "Alarmtable.tvat")
            f.Button18.PerformClick()
            Assert.Equal("Motor gestoert", g.Rows(0).Cells(1).Value)
            Assert.Equal("20", f.TextBox35.Text)

            Dim hilfe = MitDialogen(Sub() f.Button34.PerformClick())
            hilfe.AddRange(MitDialogen(Sub() f.MenuItem31.PerformClick()))
            ' Each of the two help routes must show a message containing FehlerSammelBit, two in
            ' total.
            Assert.Equal(2, hilfe.Where(Function(b) b.Contains("FehlerSammelBit")).Count)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the address cell of row 0 the way a user edit does, with it as the current cell, so the
    ''' program's checking code sees it as the edited cell. Returns whatever that checking left in
    ''' the cell, which is "" when the input was rejected.
    ''' </summary>
    Private Function Adresse(g As DataGridView, wert As String) As String
        g.CurrentCell = g.Rows(0).Cells(0)
        g.Rows(0).Cells(0).Value = wert
        Return CStr(g.Rows(0).Cells(0).Value)
    End Function

    ''' <summary>
    ''' A byte.bit address is kept only when it is valid. 7.3 stays; bit 9 is out of range, and
    ''' negative or non-numeric input is cleared to "".
    ''' </summary>
    <Fact> Public Sub Adresspruefung_ByteUndBit()
        Dim ordner = NeuerOrdner()
        Try
            BeispielSteuerung(ordner)
            Dim f = Starte("""" & BeispielProjekt(ordner) & """")
            Navigiere(f, 1)
            Waehle(f, "SPS1")
            f.Button13.PerformClick()
            Waehle(f, "Alarmtable.tvat")
            f.Button18.PerformClick()
            Dim g = f.DataGridView_General
            g.Rows.Add()
            Assert.Equal("7.3", Adresse(g, "7.3"))
            Assert.Equal("", Adresse(g, "5.9"))
            Assert.Equal("", Adresse(g, "-1.0"))
            Assert.Equal("", Adresse(g, "abc"))
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    <Fact> Public Sub Seiten_Auflisten_NeueSeite()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte("""" & BeispielProjekt(ordner) & """")
            Navigiere(f, 2)
            Assert.Equal({"Seite1.tvp"}, f.ListView_General.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
            f.Button20.PerformClick()
            Assert.True(f.Panel4.Visible)
            f.TextBox10.Text = "Seite2"
            f.Button21.PerformClick()
            ' A new page is written with an opening <BriroLix_Pagefile> tag, unlike the
            ' self-closing sample page, and the list grows to two entries.
            Assert.Contains("<BriroLix_Pagefile>", File.ReadAllText(Path.Combine(ordner, "Pages", "Seite2.tvp")))
            Assert.Equal(2, f.ListView_General.Items.Count)
            ' An existing page is not overwritten.
            f.Button20.PerformClick()
            f.TextBox10.Text = "Seite1"
            ' Exactly one message appears, and Seite1.tvp keeps its original content.
            Assert.Single(MitDialogen(Sub() f.Button21.PerformClick()))
            Assert.Equal("<BriroLix_Pagefile/>", File.ReadAllText(Path.Combine(ordner, "Pages", "Seite1.tvp")))
            ' A name that cannot be written is reported, not dropped.
            f.Button20.PerformClick()
            ' The slash makes the target a subfolder "Neu" under Pages, which does not exist, so
            ' the write fails. The program must report that with one message.
            f.TextBox10.Text = "Neu/Seite"
            Assert.Single(MitDialogen(Sub() f.Button21.PerformClick()))
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the test assembly as a separate mono process with the arguments "seite" and the project
    ''' file. A shell script placed next to it as TVPEdit.exe records the arguments it is called
    ''' with in aufruf.txt.
    ''' </summary>
    <Fact> Public Sub Seite_OeffnetTVPEditAusDemProgrammordner()
        ' The program's own folder is the test's own folder only when it runs as a process of its own.
        Dim ordner = NeuerOrdner()
        ' CodeBase is a file URI; LocalPath turns it back into a file system path.
        Dim exe = New Uri(GetType(InhaltTests).Assembly.CodeBase).LocalPath
        Dim editor = Path.Combine(Path.GetDirectoryName(exe), "TVPEdit.exe")
        Try
            ' The stub runs through its #!/bin/sh line once chmod has made it executable, so this
            ' test depends on a Unix shell.
            File.WriteAllText(editor, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Path.Combine(ordner, "aufruf.txt") & """" & vbLf)
            Process.Start("chmod", "+x """ & editor & """").WaitForExit()
            Dim tvl = BeispielProjekt(ordner)
            ' Standard error is read asynchronously so a full pipe cannot block the child while
            ' the test waits; it becomes the failure message if the exit code is not 0.
            Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ seite """ & tvl & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim fehler = p.StandardError.ReadToEndAsync()
            ' A child that hangs is killed after 60 s, so one test cannot stall the whole run.
            If Not p.WaitForExit(60000) Then p.Kill() : p.WaitForExit()
            Assert.True(p.ExitCode = 0, fehler.Result)
            Dim aufruf = Path.Combine(ordner, "aufruf.txt")
            ' The editor is started without being waited on, so the file is polled for up to 50 ×
            ' 100 ms = 5 s until it has content.
            For i = 1 To 50
                If File.Exists(aufruf) AndAlso File.ReadAllText(aufruf) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Backslashes are normalized to slashes, so either path style passes; the last
            ' argument must be the start page, Seite1.tvp.
            Assert.EndsWith("Seite1.tvp", File.ReadAllText(aufruf).Trim().Replace("\", "/"))
        Finally
            File.Delete(editor)
            Directory.Delete(ordner, True)
        End Try
    End Sub

    <Fact> Public Sub Grafiken_Vorschau_Sounds_AbspielenUndEnde()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            Using b As New Bitmap(4, 4)
                b.Save(Path.Combine(ordner, "Graphics", "bild.bmp"), Imaging.ImageFormat.Bmp)
                b.Save(Path.Combine(ordner, "Graphics", "bild.gif"), Imaging.ImageFormat.Gif)
            End Using
            Dim wav = Path.Combine(ordner, "Sounds", "ton.wav")
            ' The RIFF size 36 + 1600 counts "WAVE", the 24-byte fmt chunk, the 8-byte data header
            ' and the 1600 data bytes.
            Using w As New BinaryWriter(File.Create(wav))
                ' 0.2 s of 8 kHz, 8-bit mono silence
                w.Write("RIFF".ToCharArray()) : w.Write(36 + 1600) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
                ' Byte rate 8000 = 8000 samples × 1 byte; block align is 1 and there are 8 bits
                ' per sample; 1600 bytes = 0.2 s × 8000.
                w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8)) : w.Write("data".ToCharArray()) : w.Write(1600) : w.Write(New Byte(1599) {})
            End Using
            Dim f = Starte("""" & tvl & """")
            f.MenuItem23.PerformClick()
            Dim item = f.ListView_General.Items(0)
            Assert.Equal("bild.bmp", item.Text)
            ' Selecting an entry fills the name box and loads the preview image.
            item.Focused = True : item.Selected = True
            Assert.Equal("bild.bmp", f.TextBox54.Text)
            Assert.NotNull(f.GraphicsPreview.Image)
            MitDialogen(Sub() DoppelKlick(f.ListView_General))
            ' A GIF's last byte (its trailer) is needed for the preview.
            item = f.ListView_General.Items(1)
            item.Focused = True : item.Selected = True
            ' The GIF preview must decode to the full 4 × 4 image. Refresh then forces a paint, so
            ' an image that decoded badly would fail here as well.
            Assert.Equal(New Size(4, 4), f.GraphicsPreview.Image.Size)
            f.GraphicsPreview.Refresh()

            Navigiere(f, 4)
            item = f.ListView_General.Items(0)
            item.Focused = True : item.Selected = True
            Assert.True(f.Button51.Enabled)
            ' Button51 toggles between "Abspielen" and "Stoppen" and passes the chosen file to the
            ' player.
            f.Button51.PerformClick()
            Assert.Equal("Stoppen", f.Button51.Text)
            Assert.EndsWith("ton.wav", f.AxMediaPlayer1.FileName)
            ' Waits up to 10 s for the 0.2 s sound to end, pumping messages so the program can
            ' reset the button text by itself.
            Dim ende = Date.Now.AddSeconds(10)
            While f.Button51.Text = "Stoppen" And Date.Now < ende
                Application.DoEvents() : Threading.Thread.Sleep(20)
            End While
            Assert.Equal("Abspielen", f.Button51.Text)
            ' Two clicks start and then stop playback by hand. Afterwards the text must be back to
            ' "Abspielen" and SndTimer must be stopped.
            f.Button51.PerformClick()
            f.Button51.PerformClick()
            Assert.Equal("Abspielen", f.Button51.Text)
            Assert.False(f.SndTimer.Enabled)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    <Fact> Public Sub ArchiveUndRezepte_Listen()
        Dim ordner = NeuerOrdner()
        Try
            Dim tvl = BeispielProjekt(ordner)
            ' Empty files are enough here: the lists only need to show the file names.
            File.WriteAllText(Path.Combine(ordner, "Archives", "a.tvarc"), "")
            File.WriteAllText(Path.Combine(ordner, "Recipes", "r.tvrez"), "")
            Dim f = Starte("""" & tvl & """")
            Navigiere(f, 5)
            Assert.Equal("a.tvarc", f.ListView_General.Items(0).Text)
            f.MenuItem33.PerformClick()
            Assert.Equal("r.tvrez", f.ListView_General.Items(0).Text)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Registers each file type separately, checks the extension keys and open commands, then
    ''' removes everything. It registers all types at once, checks one icon key, and removes
    ''' everything again. The Finally block deletes the keys with throwOnMissingSubKey False, so
    ''' cleanup succeeds whether or not they still exist.
    ''' </summary>
    <Fact> Public Sub Dateitypen_Registrieren_Entfernen()
        Dim typen = {"TVL", "TVP", "TVAT", "TVARC", "TVREZ", "TVPLC"}
        Dim f = Starte()
        Try
            f.MenuItem22.PerformClick()
            Assert.True(f.RegistryPanel.Visible)
            For Each b In {f.Button_Reg_TVL, f.Button_Reg_TVP, f.Button_Reg_TVAT, f.Button_Reg_TVARC, f.Button_Reg_TVREZ, f.Button_Reg_TVPLC}
                b.PerformClick()
            Next
            For Each t In typen
                Assert.Equal("BriroLix_" & t & "_File", Registry.ClassesRoot.OpenSubKey("." & t.ToLower()).GetValue(""))
            Next
            ' The TVL open command must end with the quoted program path, a space, and the quoted
            ' "%1" file argument.
            Assert.EndsWith(""" ""%1""", CStr(Registry.ClassesRoot.OpenSubKey("BriroLix_TVL_File\shell\open\command").GetValue("")))
            Assert.Contains("TVPEdit.exe", CStr(Registry.ClassesRoot.OpenSubKey("BriroLix_TVP_File\shell\open\command").GetValue("")))
            f.Button_Reg_Del.PerformClick()
            f.Button_Reg_ALL.PerformClick()
            ' Button_Reg_ALL must also create the DefaultIcon key for the last type, TVREZ.
            Assert.NotNull(Registry.ClassesRoot.OpenSubKey("BriroLix_TVREZ_File\DefaultIcon"))
            f.Button_Reg_Del.PerformClick()
            For Each t In typen
                Assert.Null(Registry.ClassesRoot.OpenSubKey("." & t.ToLower()))
                Assert.Null(Registry.ClassesRoot.OpenSubKey("BriroLix_" & t & "_File"))
            Next
            f.Button_Reg_Close.PerformClick()
            Assert.False(f.RegistryPanel.Visible)
        Finally
            For Each t In typen
                Registry.ClassesRoot.DeleteSubKeyTree("." & t.ToLower(), False)
                Registry.ClassesRoot.DeleteSubKeyTree("BriroLix_" & t & "_File", False)
            Next
            Beende(f)
        End Try
    End Sub

    ''' <summary>
    ''' The right-click panel's first entry depends on the selected navigation entry: 1 "Neue
    ''' Steuerung", 2 "Neue Seite", 3 "Grafik einfügen". Clicking the entry opens that page's panel
    ''' and hides the right-click panel.
    ''' </summary>
    <Fact> Public Sub Rechtsklickpanel_EintraegeUndDoppelklick()
        Dim ordner = NeuerOrdner()
        Try
            Dim f = Starte("""" & BeispielProjekt(ordner) & """")
            Navigiere(f, 1)
            RechtsKlick(f.NavGear)
            Assert.True(f.NavRightClick_Panel.Visible)
            Assert.Equal("Neue Steuerung", f.NavRightClick_Label1.Text)
            Klick(f.NavRightClick_Label1)
            Assert.True(f.Panel_Steuerungen.Visible)
            Assert.False(f.NavRightClick_Panel.Visible)

            Navigiere(f, 2)
            RechtsKlick(f.NavGear)
            Assert.Equal("Neue Seite", f.NavRightClick_Label1.Text)
            Klick(f.NavRightClick_Label1)
            Assert.True(f.Panel4.Visible)

            ' "Grafik einfügen" copies the chosen file into Graphics and lists it.
            Dim bild = Path.Combine(ordner, "neu.bmp")
            Using b As New Bitmap(2, 2)
                b.Save(bild, Imaging.ImageFormat.Bmp)
            End Using
            Navigiere(f, 3)
            RechtsKlick(f.NavGear)
            Assert.Equal("Grafik einfügen", f.NavRightClick_Label1.Text)
            ' FileName is set beforehand and MitDialogen answers the file dialog with OK, so this
            ' file counts as the one chosen and is copied into Graphics.
            f.OpenFileDialog1.FileName = bild
            MitDialogen(Sub() Klick(f.NavRightClick_Label1))
            Assert.True(File.Exists(Path.Combine(ordner, "Graphics", "neu.bmp")))
            Assert.Equal("neu.bmp", f.ListView_General.Items(0).Text)

            ' For entries 5 and 6, only the panel's appearance and its hiding after a click are
            ' checked.
            For Each i In {5, 6}
                Navigiere(f, i)
                RechtsKlick(f.NavGear)
                Assert.True(f.NavRightClick_Panel.Visible)
                Klick(f.NavRightClick_Label1)
                Assert.False(f.NavRightClick_Panel.Visible)
            Next

            Navigiere(f, 1)
            Assert.False(f.Panel_Steuerungen.Visible)
            ' A double-click on the navigation list opens the same panel as the right-click entry
            ' did.
            DoppelKlick(f.NavGear)
            Assert.True(f.Panel_Steuerungen.Visible)
            Beende(f)
        Finally
            Directory.Delete(ordner, True)
        End Try
    End Sub

End Class
