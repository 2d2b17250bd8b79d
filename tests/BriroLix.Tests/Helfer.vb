Imports System.IO
Imports System.Reflection
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What every test needs: the program's window as it starts, a project folder, and dialogs answered.</summary>
Friend Module Helfer

    ''' <summary>Starts the main window as the program does (its default instance), with a command line.</summary>
    Function Starte(Optional kommandozeile As String = "") As Global.BriroLix.Form1
        Global.BriroLix.My.MyProject.Forms.Form1 = Nothing
        Global.BriroLix.GroundModul.TnTron = kommandozeile
        Dim f = Global.BriroLix.My.MyProject.Forms.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Sub Beende(f As Form)
        f.Close()
        Global.BriroLix.My.MyProject.Forms.Form1 = Nothing
    End Sub

    Function NeuerOrdner() As String
        Dim d = Path.Combine(Path.GetTempPath(), "blxtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>A project as the program writes it, with a page, ready to be opened.</summary>
    Function BeispielProjekt(ordner As String, Optional keyLock As String = "1;0;0;1;0;0", Optional aufloesung As String = "1024 x 768") As String
        For Each d In {"Archives", "Graphics", "Pages", "Recipes", "Sounds", "Tags"}
            Directory.CreateDirectory(Path.Combine(ordner, d))
        Next
        File.WriteAllText(Path.Combine(ordner, "Pages", "Seite1.tvp"), "<BriroLix_Pagefile/>")
        Dim tvl = Path.Combine(ordner, "Test.tvl")
        File.WriteAllText(tvl, "<?xml version='1.0' encoding=""ISO-8859-1""?><BriroLix_Project><Visuname>Visu1</Visuname>" &
            "<Creator>Tester</Creator><Resolution>" & aufloesung & "</Resolution><Fullscreen>True</Fullscreen>" &
            "<Startpage>Seite1.tvp</Startpage><Softkey>False</Softkey><KeyLock>" & keyLock & "</KeyLock><WinBlock>1;0</WinBlock></BriroLix_Project>")
        Return tvl
    End Function

    ''' <summary>Runs a user action while a timer answers every modal dialog: a file dialog with datei (OK: the
    ''' name set beforehand is the one chosen), a message box with the given answer. Returns the message
    ''' boxes' captions.</summary>
    Function MitDialogen(aktion As Action, Optional antwort As DialogResult = DialogResult.Yes, Optional datei As DialogResult = DialogResult.OK) As List(Of String)
        Dim gesehen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        Const Intern = BindingFlags.NonPublic Or BindingFlags.Instance
        AddHandler t.Tick, Sub()
                               For Each g As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If Not g.Modal Then Continue For
                                   If g.GetType().Name.Contains("MessageBox") Then
                                       Dim text = g.GetType().GetField("msgbox_text", Intern)
                                       gesehen.Add(g.Text & "|" & If(text Is Nothing, "", text.GetValue(g)))
                                       g.DialogResult = antwort
                                   Else
                                       ' Mono's file dialog turns any closing but its own buttons' into Cancel, unless told
                                       ' not to; its Open button would also leave the folder in the user's dialog history.
                                       Dim dialog = g.GetType().GetField("owner", Intern)?.GetValue(g)
                                       If TypeOf dialog Is FileDialog Then GetType(FileDialog).GetField("disable_form_closed_event", Intern).SetValue(dialog, True)
                                       g.DialogResult = datei
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            aktion()
        Finally
            t.Dispose()
        End Try
        Return gesehen
    End Function

    ''' <summary>Clicks a control that has no PerformClick (PictureBox, Label), as the mouse does.</summary>
    Sub Klick(c As Control)
        Ereignis(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On... method.</summary>
    Sub Ereignis(c As Control, methode As String, e As EventArgs)
        c.GetType().GetMethod(methode, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Sub RechtsKlick(c As Control)
        Ereignis(c, "OnMouseClick", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
    End Sub

    Sub DoppelKlick(c As Control)
        Ereignis(c, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
        Ereignis(c, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>A controller folder as the program writes it.</summary>
    Sub BeispielSteuerung(ordner As String)
        Directory.CreateDirectory(Path.Combine(ordner, "Tags", "SPS1"))
        File.WriteAllText(Path.Combine(ordner, "Tags", "SPS1", "config.tvplc"), "<BriroLix_PLC_Table><PLC><Name>SPS1</Name><ConnectionTyp>5</ConnectionTyp>" &
            "<ComPort /><Baud /><Parity /><IPAddress>127.0.0.1</IPAddress><MPIAddress>2</MPIAddress><RackNr>0</RackNr><SlotNr>2</SlotNr></PLC></BriroLix_PLC_Table>")
    End Sub

    ''' <summary>Selects a node of the controller tree by its text, as a click on it does.</summary>
    Function Waehle(f As Global.BriroLix.Form1, text As String) As TreeNode
        Dim alle = f.TreeView_Steuerungen.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode)()))
        Dim knoten = alle.First(Function(n) n.Text = text)
        f.TreeView_Steuerungen.SelectedNode = knoten
        Return knoten
    End Function

    ''' <summary>Selects an entry of the navigation list as a click on it does.</summary>
    Sub Navigiere(f As Global.BriroLix.Form1, index As Integer)
        f.NavGear.Items(index).Focused = True
        f.NavGear.SelectedItems.Clear()
        f.NavGear.Items(index).Selected = True
        Application.DoEvents()
    End Sub

End Module
