Imports System.IO
Imports System.Reflection
Imports TVPEdit

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the editor as the program does (the My.Forms default instance), builds a project folder
''' and plays the user on dialogs and mouse events.
''' </summary>
Friend Module Hilfe

    Friend ReadOnly Property Forms As Object
        Get
            Return Global.TVPEdit.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Fresh editor with an optional command line, shown like the program's main form.</summary>
    Friend Function Starten(Optional ByVal Befehlszeile As String = "") As Form1
        ' Every open window, including dialogs left over from an earlier test, is disposed first.
        ' ToList copies the collection because disposing a form removes it from
        ' Application.OpenForms while the loop is running.
        For Each Offen As Form In Application.OpenForms.Cast(Of Form).ToList()
            Offen.Dispose()
        Next
        ' Setting each default instance to Nothing drops the old form. The next read of
        ' My.MyProject.Forms.Form1 below therefore builds a new editor instead of returning the
        ' disposed one.
        Global.TVPEdit.My.MyProject.Forms.Form1 = Nothing
        Global.TVPEdit.My.MyProject.Forms.Form_ColorSet = Nothing
        Global.TVPEdit.My.MyProject.Forms.Form_Steuern = Nothing
        Global.TVPEdit.My.MyProject.Forms.Form_Variablen = Nothing
        Global.TVPEdit.My.MyProject.Forms.Form_Graphics = Nothing
        Global.TVPEdit.My.MyProject.Forms.Form_Sounds = Nothing
        Global.TVPEdit.My.MyProject.Forms.About = Nothing
        ' GroundModul is shared module state that lives across tests. Resetting the drawing tool,
        ' the sound status and the key record keeps one test's leftovers out of the next.
        GroundModul.SelectedDrawType = 0
        GroundModul.SndStatus = 0
        GroundModul.KeyCheck_Clear()
        ' The command line must be set before Show, because the editor reads it while starting to
        ' decide which page to open. An empty string starts with no page, as
        ' Neu_leert_nach_Rueckfrage relies on.
        GroundModul.TnTron = Befehlszeile
        Dim F As Form1 = Global.TVPEdit.My.MyProject.Forms.Form1
        F.Show()
        ' Pumping after Show lets the queued load, layout and paint messages run before the test
        ' inspects the form.
        Pumpen()
        Return F
    End Function

    ''' <summary>
    ''' Runs the message loop for about ms milliseconds, 30 by default. The condition is tested at
    ''' the end of the loop, so it runs at least once even for zero or negative ms. The 5 ms sleep
    ''' keeps the loop from spinning.
    ''' </summary>
    Friend Sub Pumpen(Optional ByVal ms As Integer = 30)
        Dim Ende = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While DateTime.Now < Ende
    End Sub

    ''' <summary>Raises a protected On* event method of a control, as the window system would.</summary>
    Friend Sub Ereignis(ByVal c As Control, ByVal Name As String, ByVal e As EventArgs)
        ' GetMethod on GetType(Control) finds the protected On* methods that Control declares.
        ' Invoke dispatches them virtually, so a subclass override runs as it would for a real
        ' window message. An unknown name makes GetMethod return Nothing, and the call then fails
        ' with a NullReferenceException.
        GetType(Control).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Friend Function Maus(ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        ' A single left click at (x, y) in the control's client coordinates, with no wheel
        ' movement.
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ''' <summary>A left drag on the page from (x1,y1) to (x2,y2).</summary>
    Friend Sub Ziehen(ByVal F As Form1, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        ' Down, a move to the midpoint, a move to the end, then up gives the handlers a real drag
        ' with an intermediate step. Integer division rounds the midpoint down, so a drag from
        ' (10,20) to (31,61) passes through (20,40).
        Ereignis(F.Panel_Window, "OnMouseDown", Maus(x1, y1))
        Ereignis(F.Panel_Window, "OnMouseMove", Maus((x1 + x2) \ 2, (y1 + y2) \ 2))
        Ereignis(F.Panel_Window, "OnMouseMove", Maus(x2, y2))
        Ereignis(F.Panel_Window, "OnMouseUp", Maus(x2, y2))
    End Sub

    ''' <summary>A click on an element (MouseDown and MouseUp at a point inside it).</summary>
    Friend Sub Klicken(ByVal c As Control)
        ' Press and release both land on (2,2), which lies inside any element at least three
        ' pixels wide and high.
        Ereignis(c, "OnMouseDown", Maus(2, 2))
        Ereignis(c, "OnMouseUp", Maus(2, 2))
    End Sub

    Friend Sub Taste(ByVal c As Control, ByVal k As Char)
        ' Delivers one typed character as KeyPress only, without KeyDown or KeyUp.
        Ereignis(c, "OnKeyPress", New KeyPressEventArgs(k))
    End Sub

    ''' <summary>The elements on the page (their Tag holds the slot), in page order.</summary>
    Friend Function Elemente(Of T As Control)(ByVal F As Form1) As List(Of T)
        ' Only visible controls whose Tag is an Integer count as page elements; anything else on
        ' the panel is skipped. Sorting by that Tag gives the slot order the tests rely on with
        ' Single or by position.
        Return F.Panel_Window.Controls.OfType(Of T).Where(Function(c) TypeOf c.Tag Is Integer AndAlso c.Visible).OrderBy(Function(c) CInt(c.Tag)).ToList()
    End Function

    Friend Function Feld(ByVal o As Object, ByVal Name As String) As Object
        Dim t As Type = o.GetType()
        ' GetField with these flags does not see private fields declared in a base class, so the
        ' search climbs the type hierarchy until some type declares the name. If no type does, t
        ' becomes Nothing and the next GetField call throws.
        Do While t.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            t = t.BaseType
        Loop
        Return t.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function

#Region "Projekt"

    ''' <summary>
    ''' One page with one element of each of four kinds: text field, I/O field, button and picture.
    ''' A restored file's text is later compared against it exactly, so SeitenTests' assertions must
    ''' follow any change here. Colours are alpha|red|green|blue: 255|200|220|240 is asserted as
    ''' Color.FromArgb(255, 200, 220, 240), and 255|255|0|0 as red.
    ''' </summary>
    Friend Const Seite As String = "<?xml version='1.0' encoding=""ISO-8859-1""?><BriroLix_Pagefile>" &
        "<Page><PageName>Start</PageName><Pagecolor>255|200|220|240</Pagecolor><BackgroundImage>bild.png</BackgroundImage>" &
        "<BackgroundImageLayout>3</BackgroundImageLayout><BackgroundSound>ton.wav</BackgroundSound><BackgroundSoundAttrib>1</BackgroundSoundAttrib>" &
        "<PageWidth>640</PageWidth><PageHeight>480</PageHeight></Page>" &
        "<TextField><Position_X>10</Position_X><Position_Y>20</Position_Y><Size_X>100</Size_X><Size_Y>30</Size_Y><Text>Hallo</Text>" &
        "<Forecolor>255|255|0|0</Forecolor><TextAlign>32</TextAlign><BorderStyle>1</BorderStyle><ToolTipText>Hilfe</ToolTipText>" &
        "<Visible>1</Visible><Visible_From>2</Visible_From><Visible_To>5</Visible_To><Forecolor_CS>Ampel</Forecolor_CS>" &
        "<ControlCommandos><CtrlCmd>Loslassen | Seite laden | Zwei.tvp</CtrlCmd></ControlCommandos></TextField>" &
        "<IOField><Position_X>10</Position_X><Position_Y>60</Position_Y><Size_X>80</Size_X><Size_Y>40</Size_Y>" &
        "<UpperLimit>99</UpperLimit><FieldTyp>Eingabefeld</FieldTyp><Input_Var>PLC1\Tags.txt|Motor.Ein</Input_Var></IOField>" &
        "<Button><Position_X>200</Position_X><Position_Y>20</Position_Y><Size_X>90</Size_X><Size_Y>30</Size_Y><Text>Weiter</Text>" &
        "<PushedText>Gedrueckt</PushedText><Switch>True</Switch></Button>" &
        "<PictureBox><Position_X>300</Position_X><Position_Y>100</Position_Y><Size_X>50</Size_X><Size_Y>40</Size_Y>" &
        "<BackgroundImage>bild.png</BackgroundImage><BackgroundImageLayout>3</BackgroundImageLayout></PictureBox>" &
        "</BriroLix_Pagefile>"

    ''' <summary>
    ''' A single colour set named Ampel, which the text field names in Forecolor_CS. It appears in
    ''' the colour-set combo box after an empty first entry.
    ''' </summary>
    Friend Const Farben As String = "<?xml version='1.0' encoding=""ISO-8859-1""?><BriroLix_ColorSetFile>" &
        "<ColorSet><Name>Ampel</Name><Border_01>1</Border_01><Color_01>255|0|255|0</Color_01></ColorSet></BriroLix_ColorSetFile>"

    ''' <summary>A project folder as BriroLix makes it; returns the project folder (with separator).</summary>
    Friend Function Projekt() As String
        ' A GUID in the folder name keeps separate test runs apart. The trailing "/" lets callers
        ' append relative paths such as "Pages/Start.tvp" directly.
        Dim P As String = Path.Combine(Path.GetTempPath(), "tvpedit_" & Guid.NewGuid().ToString("N")) & "/"
        For Each d In {"Pages", "Graphics", "Sounds", "Tags/PLC1"}
            Directory.CreateDirectory(P & d)
        Next
        ' The .tvl marks the folder as a project. Its Visuname, Demo, is what the title shows as
        ' "[Projekt: Demo]".
        File.WriteAllText(P & "Demo.tvl", "<BriroLix_Project><Visuname>Demo</Visuname><Creator>Test</Creator></BriroLix_Project>")
        ' Pages are written in ISO-8859-1 so the bytes agree with the encoding named in their XML
        ' declaration.
        File.WriteAllText(P & "Pages/Start.tvp", Seite, Text.Encoding.GetEncoding("ISO-8859-1"))
        File.WriteAllText(P & "Pages/Zwei.tvp", Seite, Text.Encoding.GetEncoding("ISO-8859-1"))
        File.WriteAllText(P & "Pages/ColorSets.csf", Farben)
        ' bild.png, the image the page and the picture box reference, exists as a real 4 x 3 PNG,
        ' so loading it succeeds. blau.png is not named by Seite.
        For Each Bild In {"bild.png", "blau.png"}
            Using b As New Bitmap(4, 3)
                b.Save(P & "Graphics/" & Bild, Imaging.ImageFormat.Png)
            End Using
        Next
        ' Two seconds of sound for the page's BackgroundSound, ton.wav.
        File.WriteAllBytes(P & "Sounds/ton.wav", Wav(2))
        File.WriteAllText(P & "Tags/PLC1/config.tvplc", "<Config/>")
        ' Three lines of the form Name=definition, separated by line feeds. The I/O field's
        ' Input_Var "PLC1\Tags.txt|Motor.Ein" names the first of them.
        File.WriteAllText(P & "Tags/PLC1/Tags.txt", "Motor.Ein=E,X0.0" & vbLf & "Motor.Aus=E,X0.1" & vbLf & "Tank=DB5,W2" & vbLf)
        Return P
    End Function

    ''' <summary>A silent 8 kHz mono 8-bit WAV of the given seconds with an ID3v1 tag at its end.</summary>
    Friend Function Wav(ByVal Sekunden As Integer) As Byte()
        Dim ms As New MemoryStream
        Dim w As New BinaryWriter(ms)
        ' One byte per sample at 8000 samples per second gives n audio bytes; Wav(2) makes n =
        ' 16000.
        Dim n As Integer = 8000 * Sekunden
        ' The RIFF size of 36 + n counts everything after the size field up to the end of the
        ' audio. That is the 4-byte WAVE id, the 24-byte fmt chunk and the 8-byte data header,
        ' plus n. The tag appended later lies outside this count.
        w.Write("RIFF".ToCharArray()) : w.Write(36 + n) : w.Write("WAVEfmt ".ToCharArray())
        ' The fmt chunk holds 16 bytes of format data: PCM format 1, one channel, 8000 Hz, 8000
        ' bytes per second, block align 1 and 8 bits per sample.
        w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000) : w.Write(CShort(1)) : w.Write(CShort(8))
        w.Write("data".ToCharArray()) : w.Write(n) : w.Write(New Byte(n - 1) {})
        ' The 128-byte ID3v1 block holds "TAG", then 30-byte title, artist and album fields and a
        ' 4-byte year; the remaining bytes stay zero. Wav(2) is therefore 44 + 16000 + 128 = 16172
        ' bytes long.
        Dim Tag(127) As Byte
        Text.Encoding.ASCII.GetBytes("TAG" & "Titel".PadRight(30) & "Kuenstler".PadRight(30) & "Album".PadRight(30) & "2008").CopyTo(Tag, 0)
        w.Write(Tag)
        Return ms.ToArray()
    End Function

#End Region

End Module

''' <summary>
''' Answers the modal dialogs the program opens (message boxes and the common dialogs) from a timer,
''' one step per dialog in order, and keeps the message texts.
''' </summary>
Friend Class Dialoge
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread. A modal dialog's own message loop keeps
    ''' dispatching those ticks, so the handler can act on the dialog while the code that opened it
    ''' is still blocked.
    ''' </summary>
    Private WithEvents T As New Timer With {.Interval = 40}
    ''' <summary>
    ''' Answers in the order the dialogs are expected to appear; each newly seen dialog takes the
    ''' next one.
    ''' </summary>
    Private ReadOnly Schritte As New Queue(Of Action(Of Form, Object))
    ''' <summary>
    ''' The text of each message box, in order of appearance. File and colour dialogs add nothing
    ''' here.
    ''' </summary>
    Friend ReadOnly Texte As New List(Of String)
    ''' <summary>
    ''' The answer assigned to each dialog currently shown. Later ticks reapply that same answer
    ''' instead of consuming another step.
    ''' </summary>
    Private ReadOnly Offen As New Dictionary(Of Form, Action(Of Form, Object))

    Sub New(ByVal ParamArray Antworten() As Action(Of Form, Object))
        For Each a In Antworten
            Schritte.Enqueue(a)
        Next
        ' The timer runs from construction on, so tests create Dialoge in a Using block around the
        ' click that opens the dialog.
        T.Start()
    End Sub

    Private Sub T_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
        ' ToList copies the list because an answer can close a form during the loop. Only forms
        ' whose type name is MessageBoxForm or DialogForm are treated as dialogs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            Dim Art As String = f.GetType().Name
            If f.Visible AndAlso (Art = "MessageBoxForm" OrElse Art = "DialogForm") Then
                If Not Offen.ContainsKey(f) Then
                    If Art = "MessageBoxForm" Then Texte.Add(CStr(Hilfe.Feld(f, "msgbox_text")))
                    ' A dialog that arrives after the queued answers run out is cancelled rather
                    ' than left open.
                    Offen(f) = If(Schritte.Count > 0, Schritte.Dequeue(), Abbrechen)
                    AddHandler f.VisibleChanged, AddressOf Zu
                End If
                ' The answer runs on every tick for as long as its dialog stays visible. File and
                ' colour dialogs receive their private owner field, the object holding the
                ' controls that Datei and Farbe look up; message boxes receive Nothing. Exit For
                ' limits each tick to a single dialog.
                Offen(f)(f, If(Art = "DialogForm", Hilfe.Feld(f, "owner"), Nothing))
                Exit For
            End If
        Next
    End Sub

    'Ein wieder gezeigter Dialog (die gemeinsamen Dialoge behalten ihr Fenster) gilt als neuer Dialog
    Private Sub Zu(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler is detached when the dialog hides, so a later showing attaches it exactly
        ' once again.
        Dim f As Form = sender
        If Not f.Visible Then
            Offen.Remove(f)
            RemoveHandler f.VisibleChanged, AddressOf Zu
        End If
    End Sub

    ''' <summary>Answers the message box with this button.</summary>
    Friend Shared Function Knopf(ByVal Ergebnis As DialogResult) As Action(Of Form, Object)
        ' Setting DialogResult on a modal form closes it and makes ShowDialog return that value.
        Return Sub(f, o) f.DialogResult = Ergebnis
    End Function

    ''' <summary>Types a file name into a file dialog and presses Open/Save.</summary>
    Friend Shared Function Datei(ByVal Name As String) As Action(Of Form, Object)
        Return Sub(f, o)
                   ' Typing into the file name box and clicking the open/save button acts as if
                   ' the user had entered the path.
                   CType(Hilfe.Feld(o, "fileNameComboBox"), ComboBox).Text = Name
                   CType(Hilfe.Feld(o, "openSaveButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Picks a colour in the colour dialog and presses OK.</summary>
    Friend Shared Function Farbe(ByVal c As Color) As Action(Of Form, Object)
        Return Sub(f, o)
                   ' Setting the panel's colour is taken as the user's choice before OK is
                   ' clicked.
                   CType(Hilfe.Feld(o, "selectedColorPanel"), Panel).BackColor = c
                   CType(Hilfe.Feld(o, "okButton"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Cancel, used both as an explicit step and as the fallback for dialogs beyond the queue.
    ''' </summary>
    Friend Shared ReadOnly Abbrechen As Action(Of Form, Object) = Sub(f, o) f.DialogResult = DialogResult.Cancel

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the timer ends all answering. Steps not yet used are dropped, while Texte stays
        ' readable.
        T.Stop()
        T.Dispose()
    End Sub
End Class
