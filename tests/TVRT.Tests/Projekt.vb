Imports System.IO
Imports System.Threading
Imports VelriTra

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Schreibt kleine Projektordner in den Formaten, die die Runtime liest, und startet Form1 wie das
''' Programm (Kommandozeile TnTron, dann Load).
''' </summary>
Friend Module Projekt

    ''' <summary>Eine eigene Verbindung zur SPS dieses Rechners, über libnodave wie ein zweiter Teilnehmer.</summary>
    Friend Function Sps() As libnodave.daveConnection
        Dim fd As libnodave.daveOSserialType
        ' Opens TCP port 102 (ISO over TCP) on this machine and uses the one socket for both
        ' reading and writing. Anlegen's default Peer makes the runtime connect to the same
        ' address.
        fd.rfd = libnodave.openSocket(102, "127.0.0.1")
        fd.wfd = fd.rfd
        Dim di As New libnodave.daveInterface(fd, "Test", 0, libnodave.daveProtoISOTCP, libnodave.daveSpeed187k)
        di.initAdapter()
        ' Uses MPI address 2, rack 0 and slot 2, the values Anlegen writes into config.tvplc.
        Dim dc As New libnodave.daveConnection(di, 2, 0, 2)
        dc.connectPLC()
        Return dc
    End Function

    ''' <summary>
    ''' Prefix for references to PLC1's vars.txt; appending a variable name gives a full reference,
    ''' such as Tags &amp; "Zahl".
    ''' </summary>
    Friend Const Tags As String = "PLC1\vars.txt|"

    ''' <summary>Ein Projekt mit .tvl, Tags\PLC1 (config.tvplc, vars.txt), ColorSets.csf, zwei Seiten und a.wav.</summary>
    Friend Function Anlegen(ByVal Start As String, ByVal Seite1 As String, Optional ByVal Seite2 As String = "",
                            Optional ByVal Vollbild As String = "False", Optional ByVal KeyLock As String = "0;0;0;0;0;0",
                            Optional ByVal Peer As String = "127.0.0.1") As String
        ' Eight hex digits of a GUID keep the test folders apart.
        Dim Ordner As String = Path.Combine(Path.GetTempPath(), "tvrt_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        For Each d In {"Pages", "Tags/PLC1", "Sounds", "Graphics", "Recipes", "Archives"}
            Directory.CreateDirectory(Path.Combine(Ordner, d))
        Next
        ' Start names the start page inside the .tvl, while Seite1 is always written to
        ' Pages/start.tvp, so tests pass "start.tvp" to make the two match.
        Schreiben(Ordner, "demo.tvl", "<BriroLix_Project><Visuname>Demo</Visuname><Creator>T</Creator><Resolution>640 x 480</Resolution>" &
                  "<Fullscreen>" & Vollbild & "</Fullscreen><Startpage>" & Start & "</Startpage><Softkey>False</Softkey>" &
                  "<KeyLock>" & KeyLock & "</KeyLock><WinBlock>1;1</WinBlock></BriroLix_Project>")
        ' Peer becomes the address the runtime connects to; by default that is this machine, where
        ' Sps() connects too.
        Schreiben(Ordner, "Tags/PLC1/config.tvplc", "<BriroLix_PLC_Table><PLC><Name>PLC1</Name><ConnectionTyp>5</ConnectionTyp><ComPort>COM1</ComPort>" &
                  "<Baud>19200</Baud><Parity>E</Parity><IPAddress>" & Peer & "</IPAddress><MPIAddress>2</MPIAddress><RackNr>0</RackNr><SlotNr>2</SlotNr></PLC></BriroLix_PLC_Table>")
        ' One line per variable in the form Name=definition, separated by line feeds.
        File.WriteAllText(Path.Combine(Ordner, "Tags/PLC1/vars.txt"),
                  "Bit=DB10,X0.1" & vbLf & "Wert=DB10,BYTE1" & vbLf & "Zahl=DB10,INT2" & vbLf & "Gross=DB10,DINT4" & vbLf & "Wort=DB10,WORD8" & vbLf &
                  "DWort=DB10,DWORD10" & vbLf & "Zeit=DB10,DWORDDT14" & vbLf & "Zeichen=DB10,CHAR22.3" & vbLf & "Text=DB10,STRING26.8" & vbLf & "Merker=M,BYTE5" & vbLf)
        Dim Farben As String = ""
        ' Colour i of set CS1 has red i * 10. For i = 5 this gives
        ' <Color_05>255|50|0|0</Color_05>, with {0:00} padding the index to two digits.
        For i = 1 To 19
            Farben &= String.Format("<Color_{0:00}>255|{1}|0|0</Color_{0:00}>", i, i * 10)
        Next
        ' Border_01 to Border_10 run from 0 to 90 in steps of 10, alongside the 19 colours.
        Schreiben(Ordner, "Pages/ColorSets.csf", "<BriroLix_ColorSetFile><ColorSet><Name>CS1</Name><Border_01>0</Border_01><Border_02>10</Border_02>" &
                  "<Border_03>20</Border_03><Border_04>30</Border_04><Border_05>40</Border_05><Border_06>50</Border_06><Border_07>60</Border_07>" &
                  "<Border_08>70</Border_08><Border_09>80</Border_09><Border_10>90</Border_10>" & Farben & "</ColorSet></BriroLix_ColorSetFile>")
        ' An empty page text skips that file entirely.
        If Seite1 <> "" Then Schreiben(Ordner, "Pages/start.tvp", "<BriroLix_Pagefile>" & Seite1 & "</BriroLix_Pagefile>")
        If Seite2 <> "" Then Schreiben(Ordner, "Pages/page2.tvp", "<BriroLix_Pagefile>" & Seite2 & "</BriroLix_Pagefile>")
        ' 0,2 s Stille: 8000 Bytes je Sekunde
        Dim Wav As New MemoryStream, w As New BinaryWriter(Wav)
        ' Same layout as in Hilfe.Wav but without an ID3 tag: PCM, mono, 8 bits, 8000 Hz, with a
        ' RIFF size of 36 + 1600.
        w.Write("RIFF".ToCharArray()) : w.Write(36 + 1600) : w.Write("WAVEfmt ".ToCharArray()) : w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1))
        w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8)) : w.Write("data".ToCharArray()) : w.Write(1600) : w.Write(New Byte(1599) {})
        File.WriteAllBytes(Path.Combine(Ordner, "Sounds/a.wav"), Wav.ToArray())
        ' leerer Rezept-Index (Satzlänge 41): Kopf "IRDBX1" in Satz 1, Anzahl 0 in Satz 8
        Dim Index(8 * 41 - 1) As Byte
        ' Record 1 holds the length 6 in byte 0 and "IRDBX1" from byte 2 on. The file is 8 * 41 =
        ' 328 bytes, with every other byte zero.
        Index(0) = 6 : Text.Encoding.ASCII.GetBytes("IRDBX1").CopyTo(Index, 2)
        File.WriteAllBytes(Path.Combine(Ordner, "Recipes/RezDB_VA01.irdbx"), Index)
        ' The returned .tvl path is what Starten places on the command line.
        Return Path.Combine(Ordner, "demo.tvl")
    End Function

    Private Sub Schreiben(ByVal Ordner As String, ByVal Datei As String, ByVal Xml As String)
        ' The XML declaration and the encoding used for writing agree, so non-ASCII text such as
        ' umlauts reads back as written.
        File.WriteAllText(Path.Combine(Ordner, Datei), "<?xml version=""1.0"" encoding=""ISO-8859-1""?>" & Xml, Text.Encoding.GetEncoding("ISO-8859-1"))
    End Sub

    ''' <summary>Eine Seite: Page-Block und die übergebenen Elemente.</summary>
    Friend Function Seite(ByVal Farbe As String, ByVal ParamArray Elemente() As String) As String
        ' The page name is always P. Farbe is alpha|red|green|blue, and the elements are appended
        ' in the order given.
        Return "<Page><PageName>P</PageName><Pagecolor>" & Farbe & "</Pagecolor><BackgroundImageLayout>0</BackgroundImageLayout>" &
               "<BackgroundSoundAttrib>0</BackgroundSoundAttrib></Page>" & String.Join("", Elemente)
    End Function

    ''' <summary>Ein Element (TextField, IOField, Button) an x,y mit Text und weiteren Werten (Schlüssel, Wert, ...).</summary>
    Friend Function Element(ByVal Art As String, ByVal X As Integer, ByVal Y As Integer, ByVal Text As String, ByVal ParamArray Werte() As String) As String
        ' Every element is 120 x 30 with Visible 0, plus the given text.
        Dim s As String = "<" & Art & "><Position_X>" & X & "</Position_X><Position_Y>" & Y & "</Position_Y><Size_X>120</Size_X><Size_Y>30</Size_Y>" &
                          "<Text>" & Text & "</Text><Visible>0</Visible>"
        ' Werte alternates a tag name and its value. The loop stops at Length - 2, so a trailing
        ' name with no value is ignored: {"A", "1", "B"} writes only <A>1</A>.
        For i = 0 To Werte.Length - 2 Step 2
            s &= "<" & Werte(i) & ">" & Werte(i + 1) & "</" & Werte(i) & ">"
        Next
        Return s & "</" & Art & ">"
    End Function

    ''' <summary>Startet Form1 wie das Programm mit der .tvl auf der Kommandozeile.</summary>
    Friend Function Starten(ByVal Tvl As String) As Form1
        ' The tag and colour-set tables are shared module state; clearing them keeps an earlier
        ' test's entries out. TnTron must be set before Show so that loading reads the .tvl from
        ' it.
        TagTable.Clear()
        ColorSets.Clear()
        TnTron = Tvl
        LabelInfo = ""
        ' Each test gets a new Form1 rather than a default instance; Warten(50) lets its loading
        ' messages run.
        Dim f As New Form1
        f.Show()
        Warten(50)
        Return f
    End Function

    Friend Sub Warten(ByVal ms As Integer)
        ' A condition that never holds makes this pump messages for the full time.
        Warten(Function() False, ms)
    End Sub

    ''' <summary>Lässt die Nachrichtenschleife laufen, bis Bedingung gilt oder die Zeit um ist.</summary>
    Friend Function Warten(ByVal Bedingung As Func(Of Boolean), ByVal ms As Integer) As Boolean
        ' The condition is checked after every DoEvents and once more after the deadline, so one
        ' that turns true during the last sleep still counts. The loop runs at least once, even
        ' for ms = 0.
        Dim Ende As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            If Bedingung() Then Return True
            Thread.Sleep(5)
        Loop While Now < Ende
        Return Bedingung()
    End Function

    ''' <summary>Das Element der Seite mit diesem Text.</summary>
    Friend Function Objekt(ByVal f As Form1, ByVal Text As String) As Control
        ' Searches only the panel's direct children; the first match wins, and Nothing is returned
        ' when none matches.
        For Each c As Control In f.Panel_Window.Controls
            If c.Text = Text Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>Löst ein Mausereignis eines Elements aus, wie ein Klick es täte.</summary>
    Friend Sub Maus(ByVal c As Control, ByVal Ereignis As String)
        ' OnMouseHover and OnClick take plain EventArgs. Every other name gets a left-button press
        ' at (5,5) in the element's coordinates. An unknown name makes GetMethod return Nothing,
        ' and the call then throws.
        Dim Args As Object = If(Ereignis = "OnMouseHover" Or Ereignis = "OnClick", EventArgs.Empty, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        GetType(Control).GetMethod(Ereignis, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {Args})
    End Sub

    ''' <summary>
    ''' Beantwortet die nächsten modalen Dialoge der Reihe nach wie ein Benutzer: bei einer Meldung den
    ''' Knopf mit diesem Text ("Yes", "OK"), im Dateidialog den Pfad eintippen und "Open" drücken.
    ''' </summary>
    Friend Function Antworten(ByVal ParamArray Schritte() As String) As Queue(Of String)
        ' The caller keeps this queue. Answers are removed as dialogs are answered, so a test can
        ' check afterwards with Assert.Empty or Assert.Single whether the expected dialogs
        ' appeared.
        Dim Rest As New Queue(Of String)(Schritte)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Once the queue is empty, the timer stops itself on its next tick.
                               If Rest.Count = 0 Then t.Stop() : Return
                               For Each fo As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If fo.GetType().Name <> "DialogForm" And fo.GetType().Name <> "MessageBoxForm" Then Continue For
                                   Dim Knopf As String = Rest.Peek()
                                   ' In a file dialog, any answer other than "Cancel" is taken as
                                   ' a path: it is typed into each combo box whose text has no
                                   ' "*", and "Open" is pressed. Otherwise the answer names a
                                   ' button by its text.
                                   If fo.GetType().Name = "DialogForm" And Knopf <> "Cancel" Then
                                       Knopf = "Open"
                                       For Each c As Control In fo.Controls
                                           If c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("*") Then c.Text = Rest.Peek()
                                       Next
                                   End If
                                   For Each c As Control In fo.Controls
                                       ' At most one answer is used per tick: the matching button
                                       ' is clicked, the answer removed and the handler returns.
                                       ' If no button matches, nothing is taken and the next tick
                                       ' tries again.
                                       If TypeOf c Is Button AndAlso c.Text = Knopf Then Rest.Dequeue() : CType(c, Button).PerformClick() : Return
                                   Next
                               Next
                           End Sub
        t.Start()
        ' Kept so that Schliessen can dispose it; a timer still holding answers would otherwise go
        ' on acting on dialogs of later tests.
        Antworter.Add(t)
        Return Rest
    End Function

    Private ReadOnly Antworter As New List(Of System.Windows.Forms.Timer)

    ''' <summary>Schließt die Runtime des Tests; übrige Antworten verfallen.</summary>
    Friend Sub Schliessen(ByVal f As Form1)
        ' Disposing every timer drops the answers not yet used; only then is the form hidden and
        ' disposed.
        For Each t In Antworter
            t.Dispose()
        Next
        Antworter.Clear()
        f.Hide()
        f.Dispose()
    End Sub

End Module
