' Manages machine recipes in a random-access file, turns a PLC fault bitmap into numbered fault
' messages, and loads the project launcher and PLC configuration. Recipes are a 10 by 15 grid in
' Rezeptur with a twin copy in C_Rezeptur, and each recipe position maps to its own block of
' records behind a signature at record 1. The Notruf timer reads group bits and per-group fault
' bits, numbers the active faults in a 32 by 32 array, and publishes the result to ErrorArray and
' OldErrArray. Project loading parses key/value text that XMLDurchlauf leaves in XMLstrFileData,
' split on "<br>" and "|=|". OpenPLCTable and OpenVarTable both number the Tags subfolders from 0
' in enumeration order, and that number is the PLC index used by the tags and the alarm table.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variablen Deklaration"

#End Region


#Region "Rezeptur"

    ''' <summary>
    ''' Starts a transfer only if the first PLC is connected, a recipe is selected, RezIsOpen is not
    ''' empty and Betriebsart is neither 0 nor 1; the Fixed3D border gives pressed feedback while
    ''' the checks and the transfer run.
    ''' </summary>
    Private Sub Rez_SPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rez_SPS.Click
        If RezPower = 1 Then Exit Sub
        If PLC(0).Status.Connected = False Then Exit Sub
        Rez_SPS.BorderStyle = BorderStyle.Fixed3D
        If RezCombo.Text = "" Then
            shoutout = MsgBox("Kein Rezept ausgewählt.", MsgBoxStyle.Information)
            Rez_SPS.BorderStyle = BorderStyle.None
            Exit Sub
        End If
        ' RezIsOpen is set to the combo text by each successful load, save or empty recipe, so an
        ' empty value means the current grid came from none of them.
        If RezIsOpen.Text = "" Then
            shoutout = MsgBox("Rezept nicht gespeichert.", MsgBoxStyle.Information)
            Rez_SPS.BorderStyle = BorderStyle.None
            Exit Sub
        End If

        If (Betriebsart = 0) Or (Betriebsart = 1) Then
            shoutout = MsgBox("Rezepte können nur in Betriebsart Einrichten übertragen werden.", MsgBoxStyle.Information)
            Exit Sub
        End If
        RezeptZurSPS()
        Rez_SPS.BorderStyle = BorderStyle.None

    End Sub


    ''' <summary>
    ''' Writes all 150 grid values into the block for RezPos and copies each one into C_Rezeptur, so
    ''' both grids match the file afterwards. Because i is incremented before FilePut, cell (Xb, Yb)
    ''' goes to record StartByte + (Xb-1)*15 + Yb; for RezPos 1 StartByte is 10 and records 11 to
    ''' 160 are written, and for RezPos 2 StartByte is 360 and records 361 to 510 are written.
    ''' </summary>
    Private Sub RezDataSpeichern(ByVal RezPos As Integer)
        Dim i As Integer, X As Integer
        Dim Y As Integer
        Dim DBSignatur As String = ""
        Dim StartByte As Integer
        Dim Xb As Byte, Yb As Byte
        Try
            RezStatus.Text = "Rezept wird gespeichert."
            If File.Exists(RezPath & "\RezDB_VA01.irdbd") = True Then
                ' Record length 8 makes each record number address one 8-byte slot, so every grid
                ' value takes its own record.
                FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
                FileGet(1, DBSignatur, 1, False)
                StartByte = 10 + ((350 * RezPos) - 350)
                i = StartByte
                For Xb = 1 To 10
                    For Yb = 1 To 15
                        i = i + 1
                        FilePut(1, Rezeptur(Xb, Yb), i)
                        C_Rezeptur(Xb, Yb) = Rezeptur(Xb, Yb)
                    Next Yb
                Next Xb
                FileClose(1)
                RezIsOpen.Text = RezCombo.Text
                RezStatus.Text = "Rezept erfolgreich gespeichert."
                RezBrain = False
                Exit Sub
            End If
            ' A new file gets "IRDBD1" at record 1, written as a variable-length string with a
            ' 2-byte length prefix, which fills the 8-byte record exactly; the recipe is then
            ' written as in the branch above.
            If File.Exists(RezPath & "\RezDB_VA01.irdbd") = False Then
                shoutout = MsgBox("Neue Rezept-Datenbank wird angelegt! (keines Vorhanden)", MsgBoxStyle.Information)
                DBSignatur = "IRDBD1"
                FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
                FilePut(1, DBSignatur, 1, False)
                StartByte = 10 + ((350 * RezPos) - 350)
                i = StartByte
                For Xb = 1 To 10
                    For Yb = 1 To 15
                        i = i + 1
                        FilePut(1, Rezeptur(Xb, Yb), i)
                        C_Rezeptur(Xb, Yb) = Rezeptur(Xb, Yb)
                    Next Yb
                Next Xb
                FileClose(1)
                RezIsOpen.Text = RezCombo.Text
                RezStatus.Text = "Rezept erfolgreich gespeichert."
                RezBrain = False
                Exit Sub
            End If
        Catch
            RezStatus.Text = "Fehler beim Speichern."
            Try
                FileClose(1)
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Reads the same record layout as RezDataSpeichern, filling both Rezeptur and C_Rezeptur from
    ''' each record so the two grids match after a load. When the file is missing it is created with
    ''' the signature only, and the grids are left unchanged.
    ''' </summary>
    Private Sub RezDataLaden(ByVal RezPos As Integer)
        Dim i As Integer, X As Integer
        Dim Y As Integer
        Dim DBSignatur As String = ""
        Dim StartByte As Integer
        Dim Xb As Byte, Yb As Byte
        Try
            RezStatus.Text = "Rezept wird geladen."
            If File.Exists(RezPath & "\RezDB_VA01.irdbd") = True Then
                FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
                FileGet(1, DBSignatur, 1, False)
                StartByte = 10 + ((350 * RezPos) - 350)
                i = StartByte
                For Xb = 1 To 10
                    For Yb = 1 To 15
                        i = i + 1
                        ' FileGet reads into the array element by reference, using that element's
                        ' type to decide how many bytes to take from record i.
                        FileGet(1, Rezeptur(Xb, Yb), i)
                        FileGet(1, C_Rezeptur(Xb, Yb), i)
                    Next Yb
                Next Xb
                FileClose(1)
                RezIsOpen.Text = RezCombo.Text
                RezStatus.Text = "Rezept erfolgreich geladen."
                RezBrain = False
                RezCancel = False
                Exit Sub
            End If
            If File.Exists(RezPath & "\RezDB_VA01.irdbd") = False Then
                shoutout = MsgBox("Neue Rezept-Datenbank angelegt! (keines Vorhanden)", MsgBoxStyle.Information)
                DBSignatur = "IRDBD1"
                FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
                FilePut(1, DBSignatur, 1, False)
                FileClose(1)
                ' RezCancel is cleared on the non-exception paths, and the Catch leaves it as it
                ' was.
                RezCancel = False
            Else
                RezStatus.Text = "Fehler beim Laden des Rezeptes."
                RezCancel = False
            End If
        Catch
            Try
                FileClose(1)
            Catch
            End Try
            RezStatus.Text = "Fehler beim Laden des Rezeptes."
            MessageBox.Show("Fehler beim Laden des Rezeptes aus der Datenbank")
        End Try

    End Sub

    ''' <summary>
    ''' Sets RezPower True and ToSPSProof False before calling RezToSPS, which sets RezPower back to
    ''' False when its Try block ends or fails.
    ''' </summary>
    Private Sub RezeptZurSPS()
        If PLC(0).Status.Connected = False Then Exit Sub
        Try
            RezStatus.Text = "Übertrage Rezept zur SPS ..."
            RezPower = True
            ToSPSProof = False
            Call RezToSPS()
        Catch
            RezPower = False
            MessageBox.Show("Interner Fehler (Rezeptur-ÜbertragungsTimer)")
        End Try
    End Sub

    ''' <summary>
    ''' Zeroes both grids and marks the selected combo entry as open; Silent suppresses both the
    ''' message box and the status text but not the grid reset.
    ''' </summary>
    Private Sub LeeresRezept(ByVal Silent As Boolean)
        Dim Xb As Byte, Yb As Byte
        If Silent = False Then
            shoutout = MsgBox("Rezept ist leer.", MsgBoxStyle.Information)
        End If
        For Xb = 1 To 10
            For Yb = 1 To 15
                Rezeptur(Xb, Yb) = 0
                C_Rezeptur(Xb, Yb) = 0
            Next Yb
        Next Xb
        RezIsOpen.Text = RezCombo.Text
        If Silent = False Then
            RezStatus.Text = "Leeres Rezept erfolgreich geladen."
        End If
        RezBrain = False
        Rez_Open.BorderStyle = BorderStyle.None
    End Sub

    Private Sub RezToSPS()
        ' Prozedur wird von der Prozedur 'RezeptZurSPS' aufgerufen.

        If PLC(0).Status.Connected = False Then Exit Sub

        ' RezPower is cleared in both the success path and the Catch path, which ends the busy
        ' state set by RezeptZurSPS.
        Try
            Dim Xb As Integer
            Dim Yb As Integer

            For Xb = 1 To 10
                For Yb = 1 To 15
                Next Yb
            Next Xb

            RezStatus.Text = "Übertragung erfolgreich beendet"
            RezPower = False
        Catch
            RezPower = False
            RezStatus.Text = "Übertragung nicht erfolgreich"
            MessageBox.Show("Fehler Übertragung Rezeptur")
        End Try
    End Sub


    ''' <summary>
    ''' Zeroes the records of one recipe block with an Integer 0 in each record. Unlike the load and
    ''' save routines it has no Try block, so I/O errors propagate to the caller.
    ''' </summary>
    Private Sub GeloeschtesNeuErstellen(ByVal RezPos As Integer)
        Dim i As Integer, j As Integer, X As Integer
        Dim Y As Integer
        Dim DBSignatur As String = ""
        Dim StartByte As Integer, EndByte As Integer
        Dim Xb As Byte, Yb As Byte

        If File.Exists(RezPath & "\RezDB_VA01.irdbd") = True Then
            FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
            FileGet(1, DBSignatur, 1, False)
            StartByte = 10 + ((350 * RezPos) - 350)
            EndByte = 10 + (350 * RezPos)
            ' This clears StartByte to EndByte inclusive in the .irdbd file. For example, RezPos 1
            ' clears records 10 to 360, which is 351 records.
            For j = StartByte To EndByte
                FilePut(1, 0, j)
            Next j
            FileClose(1)
        ElseIf File.Exists(RezPath & "\RezDB_VA01.irdbd") = False Then
            shoutout = MsgBox("Neue Rezept-Datenbank wird angelegt! (keines Vorhanden)", MsgBoxStyle.Information)
            DBSignatur = "IRDBD1"
            FileOpen(1, RezPath & "\RezDB_VA01.irdbd", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 8)
            FilePut(1, DBSignatur, 1, False)
            FileClose(1)
        End If
    End Sub

#End Region

#Region "Neue Fehlerauswertung"

    Private Sub Notruf_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Notruf.Tick
        'varten weil es sonst für den byte konv. nicht aufgeht,
        'übertragung doppelwort, nicht genug stellen in 32 bit überbrückt werden.
        'in schlimmsten fall fehler eine sekunde zu spät auswertbar.
        'Messen ob probleme aufgetreten!
        If PLC(FSetupArray(0)).Status.Connected = True Then
            ' With BigF at 0, F_Buttler counts ticks: five evaluations run (F_Buttler 1 to 5), and
            ' the sixth tick exits until a nonzero BigF resets the counter to 0.
            If BigF = 0 Then
                If F_Buttler = 5 Then Exit Sub
                F_Buttler = F_Buttler + 1
            Else
                F_Buttler = 0
            End If
            ' ErrArray is new on each tick, dimensioned 0 to 32, and only indices 1 to 32 are
            ' used; ErrNr counts the faults numbered during this tick.
            Dim ErrArray(32, 32) As Integer
            ' ErrCancel keeps a tick from running while another evaluation is still active; it is
            ' set before the reads and cleared at the end of the Sub.
            If ErrCancel = True Then Exit Sub
            Dim i As Integer, bytecheck As Single
            Dim j As Integer, rest As Single
            Dim W As Single, bi As Single
            Dim Nr As Byte, ShiftNr As Integer, bcN As Byte
            Dim byteLoop As Integer
            Dim k As Integer, Z As Integer
            Dim endl As Byte
            Dim ErrNr As Integer
            Dim bytecheck2 As Single, rest2 As Single
            Dim ai As Byte, ci As Byte
            Dim X As Integer, Y As Integer

            Try
                Dim xBytes As Array

                ErrCancel = True
                xBytes = readByteFLND(FSetupArray(0), "DB", FSetupArray(1), 6)
                ' The first four bytes are 32 group flags: bit ShiftNr of byte Nr selects group j
                ' = Nr*8 + ShiftNr.
                For Nr = 0 To 3
                    bytecheck = CSng(xBytes(Nr))
                    ' Bits are extracted by subtracting powers of two from the highest bit down;
                    ' for a byte value of 5, bit 2 leaves 1 and bit 0 leaves 0, so groups 2 and 0
                    ' of that byte are set.
                    For ShiftNr = 7 To 0 Step -1
                        W = bytecheck / (2 ^ ShiftNr)
                        If W >= 1 Then
                            bytecheck = bytecheck - (2 ^ ShiftNr)
                            j = ShiftNr + Nr * 8
                            Dim yBytes As Array
                            ' The offset passed is 10 + 4 * j, for example 10 for group 0 and 14
                            ' for group 1. Four bytes of each result are evaluated.
                            yBytes = readByteFLND(FSetupArray(0), "DB", FSetupArray(1), 10 + (4 * j))
                            For bcN = 0 To 3
                                bytecheck2 = CSng(yBytes(bcN))
                                For byteLoop = 7 To 0 Step -1
                                    bi = bytecheck2 / (2 ^ byteLoop)
                                    If bi >= 1 Then
                                        bytecheck2 = bytecheck2 - (2 ^ byteLoop)
                                        ' A set fault bit of group j fills cell (j+1,
                                        ' byteLoop+1+bcN*8), for example bit 3 of byte 1 gives
                                        ' column 12, and an empty cell receives the next value of
                                        ' ErrNr as its number.
                                        If ErrArray(j + 1, byteLoop + 1 + bcN * 8) = 0 Then
                                            ErrNr = ErrNr + 1
                                            ErrArray(j + 1, byteLoop + 1 + bcN * 8) = ErrNr
                                        End If
                                    ElseIf bi < 1 Then
                                        bi = bytecheck2
                                        If ErrArray(j + 1, byteLoop + 1 + bcN * 8) > 0 Then
                                            ErrArray(j + 1, byteLoop + 1 + bcN * 8) = 0
                                            ErrNr = ErrNr - 1
                                        End If
                                    End If
                                Next byteLoop
                            Next bcN
                        ElseIf W < 1 Then
                            W = bytecheck
                            For Z = (1 + (Nr * 8)) To (8 + (Nr * 8))
                                If ErrArray(ShiftNr + 1 + (Nr * 8), Z) > 0 Then
                                    ErrArray(ShiftNr + 1 + (Nr * 8), Z) = 0
                                    ErrNr = ErrNr - 1
                                End If
                            Next Z
                        End If
                    Next ShiftNr
                Next Nr
            Catch
            End Try

            '-----------------------------------------------dopplungen vermeiden?----------------
            Try
                ' endl becomes 1 when any cell holds a higher number than in the previous tick's
                ' OldErrArray, which includes a cell that was 0 before.
                For ai = 1 To 32
                    For ci = 1 To 32
                        If ErrArray(ai, ci) > OldErrArray(ai, ci) Then
                            endl = 1
                        ElseIf ErrArray(ai, ci) < OldErrArray(ai, ci) Then
                        End If
                    Next ci
                Next ai
            Catch
            End Try

            ' X ends as the highest number in ErrArray; when ErrNr is 0 or less, X stays 0 and the
            ' renumbering below does nothing.
            For k = 1 To ErrNr
                For ai = 1 To 32
                    For ci = 1 To 32
                        If ErrArray(ai, ci) > X Then X = ErrArray(ai, ci)
                    Next ci
                Next ai
            Next k
            ' Numbers are compacted in ascending order, scanning rows and then columns, so cells
            ' holding 2 and 5 become 1 and 2; an assigned Y never exceeds the current k, so a
            ' renumbered cell is not matched again.
            Y = 1
            For k = 1 To X
                For ai = 1 To 32
                    For ci = 1 To 32
                        If ErrArray(ai, ci) = k Then
                            ErrArray(ai, ci) = Y
                            Y = Y + 1
                        End If
                    Next ci
                Next ai
            Next k

            '----------------------------------------------------

            ErrorArray = ErrArray
            ' Both fields refer to this tick's array, and the next tick compares its fresh array
            ' against it.
            OldErrArray = ErrArray

            ' The message form is shown when the fault count rises above AllFehler, and AllFehler
            ' takes the new count in both branches.
            If ErrNr > AllFehler Then
                AllFehler = ErrNr
                Form_Meldungen.DefInstance.Visible = True
                Form_Meldungen.DefInstance.Activate()
            Else
                AllFehler = ErrNr
            End If

            ' This also shows the form when a cell's number rose while the total did not.
            If endl = 1 Then
                Form_Meldungen.DefInstance.Visible = True
                Form_Meldungen.DefInstance.Activate()
            End If
        End If

        ' This is also reached when the PLC is not connected.
        ErrCancel = False
    End Sub


#End Region

#Region "Projekt laden"

    ''' <summary>
    ''' Parses the launcher XML into ProjFileInfo and BalRes, then sizes and shows Blackground and
    ''' makes it the owner of this form. An entry is applied only when it splits into exactly key
    ''' and value, so "Visuname|=|Anlage" sets VisuName, while entries with an unknown key or an
    ''' extra "|=|" are ignored.
    ''' </summary>
    Private Sub OpenTVL(ByVal LauncherFile As String)

        Dim Values() As String
        Dim ValuesInner() As String
        Dim Resolution() As String

        Dim i As Integer
        Dim j As Integer
        Dim ProjectDirectory As String


        Dim xml As New System.Xml.XmlDocument()
        ' XMLDurchlauf appends into XMLstrFileData, so it is cleared first to keep earlier files
        ' out of the parse.
        XMLstrFileData = ""

        xml.Load(LauncherFile)
        XMLDurchlauf(xml.DocumentElement)
        Values = Split(XMLstrFileData, "<br>")

        For i = 0 To Values.Length - 1
            ValuesInner = Split(Values(i), "|=|")

            If ValuesInner(0) = "Visuname" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.VisuName = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "Creator" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.Creator = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "Resolution" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.Resolution = ValuesInner(1)
                    ' This expects "width x height" with spaces around the x, for example "1024 x
                    ' 768". Both parts are converted implicitly, and a non-numeric part throws. An
                    ' empty value or one without " x " keeps the size BalRes has.
                    Resolution = Split(ValuesInner(1), " x ")
                    If Resolution.Length = 2 Then
                        BalRes.Width = Resolution(0)
                        BalRes.Height = Resolution(1)
                    End If
                    Panel_Window.AutoScrollMinSize = BalRes
                End If

            ElseIf ValuesInner(0) = "Fullscreen" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.Fullscreen = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "Startpage" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.StartPage = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "Softkey" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.SoftKey = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "KeyLock" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.KeyLock = ValuesInner(1)
                End If
            ElseIf ValuesInner(0) = "WinBlock" Then
                If ValuesInner.Length = 2 Then
                    ProjFileInfo.WinBlock = ValuesInner(1)
                End If
            End If

        Next i

        ' GS_LoadRoutine runs only after ProjFileInfo and BalRes are filled from the launcher.
        Call GS_LoadRoutine()


        Blackground.Text = "TVRT - " & ProjFileInfo.VisuName

        If ProjFileInfo.Fullscreen = True Then
            Blackground.FormBorderStyle = FormBorderStyle.None
            Blackground.WindowState = FormWindowState.Maximized
        Else
            ' Outside fullscreen the window gets BalRes plus 6 in width and 40 in height, for
            ' example 1030 by 808 for 1024 by 768.
            Blackground.Width = BalRes.Width + 6
            Blackground.Height = BalRes.Height + 40
        End If
        ' Der Hintergrund liegt hinter der Runtime: Form1 gehört ihm und liegt davor
        Me.Owner = Blackground
        Blackground.Show()
    End Sub

    ''' <summary>
    ''' Creates one PLC slot per Tags subfolder and fills it from that folder's config.tvplc.
    ''' HowMuchPLC is the folder count minus one and serves as the upper bound, so ReDim gives
    ''' exactly one slot per folder, and zero folders give empty arrays.
    ''' </summary>
    Private Sub OpenPLCTable(ByVal MyProjectDirectory As String)
        Dim f As String, v As Integer
        Dim i As Integer
        Dim PLCDataArray() As String
        Dim PLCDataArrayInner() As String
        Dim configSplit() As String

        Dim xml As New System.Xml.XmlDocument()
        Dim HowMuchPLC As Integer

        v = -1
        HowMuchPLC = System.IO.Directory.GetDirectories(MyProjectDirectory & SubDirectory.Tags).Length - 1

        Erase PLC
        ReDim PLC(HowMuchPLC)
        ReDim res(HowMuchPLC)
        ReDim res2(HowMuchPLC)
        ReDim fds(HowMuchPLC)
        ReDim di(HowMuchPLC)
        ReDim dc(HowMuchPLC)
        ' Sucht in PLC Ordnern nach Config Dateien bzw. holt Variablen heraus.
        For Each f In System.IO.Directory.GetDirectories(MyProjectDirectory & SubDirectory.Tags)
            ' v advances for every folder, including those without config.tvplc, whose slots keep
            ' default values, so slot v stays tied to the v-th folder.
            v = v + 1
            If System.IO.File.Exists(f & "\config.tvplc") = True Then
                XMLstrFileData = ""
                xml.Load(f & "\config.tvplc")
                XMLDurchlauf(xml.DocumentElement)
                PLCDataArray = Split(XMLstrFileData, "<br>")
                For i = 0 To PLCDataArray.Length - 1
                    PLCDataArrayInner = Split(PLCDataArray(i), "|=|")
                    If PLCDataArrayInner(0) = "PLC" Then
                        ' Directory takes the last path segment, splitting on both slash kinds, so
                        ' a folder ending in "\Tags\PLC1" gives "PLC1"; the value after "|=|" is
                        ' not used.
                        configSplit = f.Split("\"c, "/"c)
                        PLC(v).Directory = configSplit(configSplit.Length - 1)
                    ElseIf PLCDataArrayInner(0) = "Name" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).Name = PLCDataArrayInner(1)
                        End If
                    ElseIf PLCDataArrayInner(0) = "ConnectionTyp" Then
                        If PLCDataArrayInner.Length = 2 Then
                            ' CByte, CInt and CShort throw on non-numeric values, and with no Try
                            ' here the exception leaves the method before the connection timer is
                            ' started.
                            PLC(v).ConnectionTyp = CByte(PLCDataArrayInner(1))
                        End If
                    ElseIf PLCDataArrayInner(0) = "ComPort" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).ComPort = PLCDataArrayInner(1)
                        End If
                    ElseIf PLCDataArrayInner(0) = "Baud" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).Baud = PLCDataArrayInner(1)
                        End If
                    ElseIf PLCDataArrayInner(0) = "Parity" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).Parity = PLCDataArrayInner(1)
                        End If
                    ElseIf PLCDataArrayInner(0) = "IPAddress" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).IPAdresse = PLCDataArrayInner(1)
                        End If
                    ElseIf PLCDataArrayInner(0) = "MPIAddress" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).MPIAdresse = CInt(PLCDataArrayInner(1))
                        End If
                    ElseIf PLCDataArrayInner(0) = "RackNr" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).RackNr = CShort(PLCDataArrayInner(1))
                        End If
                    ElseIf PLCDataArrayInner(0) = "SlotNr" Then
                        If PLCDataArrayInner.Length = 2 Then
                            PLC(v).SlotNr = CShort(PLCDataArrayInner(1))
                        End If
                    End If
                Next
            End If
        Next f


        ' The connection timer starts only after every folder has been read.
        If ConnectOnStart Then
            ConnectionTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Walks the Tags subfolders with the same 0-based counter as OpenPLCTable. Each file other
    ''' than config.tvplc and Alarmtable.tvat goes to CollectTags with the name "folder\file" and
    ''' the counter as a Byte, which throws above 255. When several folders hold an alarm table, the
    ''' last one read sets FSetupArray(0).
    ''' </summary>
    Private Sub OpenVarTable(ByVal VarTableFile As String)
        Dim f As String
        Dim d As String
        Dim dArray() As String
        Dim fArray() As String
        Dim v As Integer

        v = -1

        For Each d In Directory.GetDirectories(ProjectDirectory & SubDirectory.Tags)

            v = v + 1
            dArray = d.Split("\"c, "/"c)

            For Each f In Directory.GetFiles(d)
                fArray = f.Split("\"c, "/"c)
                If fArray(fArray.Length - 1) <> "config.tvplc" And fArray(fArray.Length - 1) <> "Alarmtable.tvat" Then CollectTags(f, dArray(dArray.Length - 1) & "\" & fArray(fArray.Length - 1), CByte(v))
                ' Die Fehlertabelle gehört zur PLC ihres Ordners (FSetupArray(0))
                If fArray(fArray.Length - 1) = "Alarmtable.tvat" Then OpenErrTable(f) : FSetupArray(0) = v
            Next f

        Next d
    End Sub


#End Region

End Class
