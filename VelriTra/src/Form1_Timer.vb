' Drives the form's periodic work from timers. On each SiteTimer tick the ReadingVar list is
' walked, each tag is read from its connected PLC by the LND read function that matches its type,
' and the value is applied to a label, input field or button as visibility, colour or text.
' ColorSet_Auswertung maps a numeric value to a colour through a named colour set. SndTimer
' restarts or marks finished the eight media players. ConnectionTimer starts BGWorker_ConnectPLC,
' which pings and connects each configured PLC, while two further workers run GetReadingVars and
' GetSendingVars.
Imports VelriTra.GroundModul
Imports VelriTra.Modul_LND


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "deklarationen"

#Region "IO"

#End Region

#End Region

    ''' <summary>
    ''' Each entry in ReadingVar binds one PLC tag to one display property of one object. The
    ''' entry's Obj_Typ and Obj_ID pick the Ext* settings and the Top* control, and Obj_Pos picks
    ''' the property to change. The tick returns early during shutdown, while the read worker is
    ''' busy, when the list is empty, or while a previous evaluation is still running.
    ''' </summary>
    Private Sub SiteTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SiteTimer.Tick

        'Applikation beenden
        If GlobalClosing Then
            ' Sounds and all PLC connections are stopped before End ends the process, so nothing
            ' after it in this tick runs.
            Modul_SND.sndstop("Gruppe All")
            stopLNDall()
            End
        End If

        ' ReadingVar is not touched while BGWorker_ReadVars runs GetReadingVars; the tick is
        ' dropped and the next one tries again.
        If BGWorker_ReadVars.IsBusy Then Exit Sub

        'Auslesen unterbinden, wenn variablen auslese array dicht ist
        If ReadingVar.Count = 0 Then Exit Sub

        'Falls die letzte Auswertung noch nicht abgeschlossen ist
        If SiteTimerBreak Then Exit Sub
        ' A tick that arrives while this evaluation is still running leaves at once. The flag is
        ' cleared only after the loop finishes.
        SiteTimerBreak = True

        ' Declared without a type, so it holds an Object. The range comparisons, the Double
        ' parameter of ColorSet_Auswertung and the Text assignment all convert it by late binding.
        Dim HelpValue

        ' Entries whose PLC is not connected are skipped and keep whatever state their control
        ' last had.
        For i = 0 To ReadingVar.Count - 1
            Dim VarIO As New Tag_ReadWrite_Struct
            VarIO = ReadingVar.Item(i)
            If PLC(VarIO.PLC_ID).Status.Connected Then

                ' Reset for each entry, so an unknown Tag_Typ or Tag_Format leaves Nothing rather
                ' than the previous entry's value.
                HelpValue = Nothing

                'Read VAR
                If VarIO.Tag_Typ = "Boolean" Then

                    ' Bit reads also pass Tag_Bit. Char reads below also pass Tag_Loop. All other
                    ' types use only area, area number and address.
                    HelpValue = readBitLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress, VarIO.Tag_Bit)

                ElseIf VarIO.Tag_Typ = "Byte" Then

                    HelpValue = readByteLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)

                ElseIf VarIO.Tag_Typ = "Integer" Then

                    HelpValue = readIntLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)

                ElseIf VarIO.Tag_Typ = "DInteger" Then

                    ' In VB string comparison Nothing equals "", so an empty or missing format
                    ' takes the raw DINT read. "Date&Time" reads a date-time, "Time" yields an
                    ' empty string, and any other format leaves Nothing.
                    If VarIO.Tag_Format = Nothing Then
                        HelpValue = readDintLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)
                    ElseIf VarIO.Tag_Format = "Date&Time" Then
                        HelpValue = readDTLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)
                    ElseIf VarIO.Tag_Format = "Time" Then
                        HelpValue = ""
                    End If

                ElseIf VarIO.Tag_Typ = "Word" Then

                    HelpValue = readWordLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)

                ElseIf VarIO.Tag_Typ = "DWord" Then

                    ' Same format rule as DInteger, with the raw read done as a DWORD.
                    If VarIO.Tag_Format = Nothing Then
                        HelpValue = readDWordLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)
                    ElseIf VarIO.Tag_Format = "Date&Time" Then
                        HelpValue = readDTLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)
                    ElseIf VarIO.Tag_Format = "Time" Then
                        HelpValue = ""
                    End If

                ElseIf VarIO.Tag_Typ = "Char" Then

                    HelpValue = readCharLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress, VarIO.Tag_Loop)

                ElseIf VarIO.Tag_Typ = "String" Then

                    HelpValue = readStringLND(VarIO.PLC_ID, VarIO.Tag_Area, VarIO.Tag_AreaNumber, VarIO.Tag_Adress)

                End If

                'Write Display
                If VarIO.Obj_Typ = ObjektTypIO.Label Then                                             'Type Label
                    ' Tag and Beschreibung bindings change nothing on the display.
                    If VarIO.Obj_Pos = ObjectPosition.Tag Or VarIO.Obj_Pos = ObjectPosition.Beschreibung Then

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Visibility Then 'Visible

                        ' The range is inclusive at both ends. Example: with Visible_From 1,
                        ' Visible_To 5 and mode 1, a value of 3 or 5 shows the label and 6 hides
                        ' it. Mode 2 does the reverse, and any other mode leaves Visible
                        ' unchanged.
                        If (HelpValue >= ExtLabel(VarIO.Obj_ID).Visible_From) And (HelpValue <= ExtLabel(VarIO.Obj_ID).Visible_To) Then

                            If ExtLabel(VarIO.Obj_ID).Visible = 1 Then
                                TopLabel(VarIO.Obj_ID).Visible = True
                            ElseIf ExtLabel(VarIO.Obj_ID).Visible = 2 Then
                                TopLabel(VarIO.Obj_ID).Visible = False
                            End If
                        Else

                            If ExtLabel(VarIO.Obj_ID).Visible = 1 Then
                                TopLabel(VarIO.Obj_ID).Visible = False
                            ElseIf ExtLabel(VarIO.Obj_ID).Visible = 2 Then
                                TopLabel(VarIO.Obj_ID).Visible = True
                            End If

                        End If

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Backcolor Then 'Backcolor

                        ' The value is passed as Double, so label and button colour tags may
                        ' also lie outside 0..255.
                        TopLabel(VarIO.Obj_ID).BackColor = ColorSet_Auswertung(HelpValue, ExtLabel(VarIO.Obj_ID).Backcolor_CS, ExtLabel(VarIO.Obj_ID).DefaultBackcolor)

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Forecolor Then 'Forecolor

                        TopLabel(VarIO.Obj_ID).ForeColor = ColorSet_Auswertung(HelpValue, ExtLabel(VarIO.Obj_ID).Forecolor_CS, ExtLabel(VarIO.Obj_ID).DefaultForecolor)

                    End If

                ElseIf VarIO.Obj_Typ = ObjektTypIO.Eingabe Then                                             'Type Eingabe
                    If VarIO.Obj_Pos = ObjectPosition.Tag Or VarIO.Obj_Pos = ObjectPosition.Beschreibung Then

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Visibility Then                                 'Visible

                        ' Input fields and buttons use the label rule: mode 1 (Einblenden) shows the
                        ' field inside the Visible_From..Visible_To range, mode 2 (Ausblenden) hides it.
                        If Not ((HelpValue >= ExtTextEA(VarIO.Obj_ID).Visible_From) And (HelpValue <= ExtTextEA(VarIO.Obj_ID).Visible_To)) Then

                            If ExtTextEA(VarIO.Obj_ID).Visible = 1 Then
                                TopTextEA(VarIO.Obj_ID).Visible = False
                            ElseIf ExtTextEA(VarIO.Obj_ID).Visible = 2 Then
                                TopTextEA(VarIO.Obj_ID).Visible = True
                            End If
                        Else

                            If ExtTextEA(VarIO.Obj_ID).Visible = 1 Then
                                TopTextEA(VarIO.Obj_ID).Visible = True
                            ElseIf ExtTextEA(VarIO.Obj_ID).Visible = 2 Then
                                TopTextEA(VarIO.Obj_ID).Visible = False
                            End If

                        End If

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Backcolor Then 'Backcolor

                        ' Input fields pass the value as Double without CByte, so colour borders
                        ' above 255 or below 0 work here.
                        TopTextEA(VarIO.Obj_ID).BackColor = ColorSet_Auswertung(HelpValue, ExtTextEA(VarIO.Obj_ID).Backcolor_CS, ExtTextEA(VarIO.Obj_ID).DefaultBackcolor)

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Forecolor Then 'Forecolor

                        TopTextEA(VarIO.Obj_ID).ForeColor = ColorSet_Auswertung(HelpValue, ExtTextEA(VarIO.Obj_ID).Forecolor_CS, ExtTextEA(VarIO.Obj_ID).DefaultForecolor)

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Wert Then 'Value

                        ' The tooltip reads PLC_ID:Obj_ID:Tag_Adress. For example, PLC 0, object 3
                        ' and address 12 give "0:3:12". It is set again on every tick.
                        ToolTip1.SetToolTip(TopTextEA(VarIO.Obj_ID), VarIO.PLC_ID & ":" & VarIO.Obj_ID & ":" & VarIO.Tag_Adress)

                        ' A focused field is left alone, so the polled value does not replace what
                        ' the operator is typing.
                        If Not TopTextEA(VarIO.Obj_ID).Focused Then
                            TopTextEA(VarIO.Obj_ID).Text = HelpValue
                        End If

                    End If


                ElseIf VarIO.Obj_Typ = ObjektTypIO.Button Then                                        'Type Button
                    ' Buttons have no Wert branch, so a value binding on a button changes nothing.
                    If VarIO.Obj_Pos = ObjectPosition.Tag Or VarIO.Obj_Pos = ObjectPosition.Beschreibung Then

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Visibility Then                                 'Visible

                        If Not ((HelpValue >= ExtButton(VarIO.Obj_ID).Visible_From) And (HelpValue <= ExtButton(VarIO.Obj_ID).Visible_To)) Then

                            If ExtButton(VarIO.Obj_ID).Visible = 1 Then
                                TopButton(VarIO.Obj_ID).Visible = False
                            ElseIf ExtButton(VarIO.Obj_ID).Visible = 2 Then
                                TopButton(VarIO.Obj_ID).Visible = True
                            End If
                        Else

                            If ExtButton(VarIO.Obj_ID).Visible = 1 Then
                                TopButton(VarIO.Obj_ID).Visible = True
                            ElseIf ExtButton(VarIO.Obj_ID).Visible = 2 Then
                                TopButton(VarIO.Obj_ID).Visible = False
                            End If

                        End If

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Backcolor Then 'Backcolor

                        TopButton(VarIO.Obj_ID).BackColor = ColorSet_Auswertung(HelpValue, ExtButton(VarIO.Obj_ID).Backcolor_CS, ExtButton(VarIO.Obj_ID).DefaultBackcolor)

                    ElseIf VarIO.Obj_Pos = ObjectPosition.Forecolor Then 'Forecolor

                        TopButton(VarIO.Obj_ID).ForeColor = ColorSet_Auswertung(HelpValue, ExtButton(VarIO.Obj_ID).Forecolor_CS, ExtButton(VarIO.Obj_ID).DefaultForecolor)

                    End If


                End If


            End If
        Next

        ' Reached only when the loop completes. If an exception escapes the loop, the flag stays
        ' set and later ticks return at the guard above.
        SiteTimerBreak = False

    End Sub

    ''' <summary>
    ''' Searches ColorSets in order for a set whose Name equals ColorSet and walks its ten borders
    ''' from low to high. Odd colours are exact hits on a border, and even colours cover the band
    ''' below the next border. The chain is meaningful only when the borders ascend.
    ''' </summary>
    Private Function ColorSet_Auswertung(ByVal Value As Double, ByVal ColorSet As String, ByVal DefaultColor As Color) As Color
        Dim oneColorSet As ColorSetFile

        For g = 0 To ColorSets.Count - 1

            oneColorSet = ColorSets(g)

            ' If the value lies above Border_10, no branch returns, and the search goes on with
            ' any later set of the same name before falling back.
            If oneColorSet.Name = ColorSet Then

                'Zugehörige Color_XX ermitteln
                If Value = oneColorSet.Border_01 Then
                    Return oneColorSet.Color_01
                ElseIf Value < oneColorSet.Border_02 Then
                    Return oneColorSet.Color_02
                ElseIf Value = oneColorSet.Border_02 Then
                    Return oneColorSet.Color_03
                ElseIf Value < oneColorSet.Border_03 Then
                    Return oneColorSet.Color_04
                ElseIf Value = oneColorSet.Border_03 Then
                    Return oneColorSet.Color_05
                ElseIf Value < oneColorSet.Border_04 Then
                    Return oneColorSet.Color_06
                ElseIf Value = oneColorSet.Border_04 Then
                    Return oneColorSet.Color_07
                ElseIf Value < oneColorSet.Border_05 Then
                    Return oneColorSet.Color_08
                ElseIf Value = oneColorSet.Border_05 Then
                    Return oneColorSet.Color_09
                ElseIf Value < oneColorSet.Border_06 Then
                    Return oneColorSet.Color_10
                ElseIf Value = oneColorSet.Border_06 Then
                    Return oneColorSet.Color_11
                ElseIf Value < oneColorSet.Border_07 Then
                    Return oneColorSet.Color_12
                ElseIf Value = oneColorSet.Border_07 Then
                    Return oneColorSet.Color_13
                ElseIf Value < oneColorSet.Border_08 Then
                    Return oneColorSet.Color_14
                ElseIf Value = oneColorSet.Border_08 Then
                    Return oneColorSet.Color_15
                ElseIf Value < oneColorSet.Border_09 Then
                    Return oneColorSet.Color_16
                ElseIf Value = oneColorSet.Border_09 Then
                    Return oneColorSet.Color_17
                ElseIf Value < oneColorSet.Border_10 Then
                    Return oneColorSet.Color_18
                ElseIf Value = oneColorSet.Border_10 Then
                    Return oneColorSet.Color_19
                End If

            End If
        Next

        ' Used when no set has the given name, or when the value passes Border_10 in every set of
        ' that name.
        ColorSet_Auswertung = DefaultColor

    End Function

    ''' <summary>
    ''' Polls the eight players and handles the ones that have reached their end.
    ''' </summary>
    Private Sub SndTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SndTimer.Tick

        ' Each player is checked on its own, as an idle player also stands at its end (0 = 0).
        ' Player n uses Loopstatus(n-1) and SndStatus(n-1).
        If AxMediaPlayer1.CurrentPosition >= AxMediaPlayer1.Duration Then
            ' For a non-looping player, the SndStatus entry is set to 0 and the player is left at
            ' its end. For a looping player, it is rewound to 0 and played again, so SndStatus is
            ' not changed.
            If Loopstatus(0) = False Then
                SndStatus(0) = 0
            ElseIf Loopstatus(0) = True Then
                AxMediaPlayer1.CurrentPosition = 0
                AxMediaPlayer1.Play()
            End If

        End If
        If AxMediaPlayer2.CurrentPosition >= AxMediaPlayer2.Duration Then
            If Loopstatus(1) = False Then
                SndStatus(1) = 0
            ElseIf Loopstatus(1) = True Then
                AxMediaPlayer2.CurrentPosition = 0
                AxMediaPlayer2.Play()
            End If

        End If
        If AxMediaPlayer3.CurrentPosition >= AxMediaPlayer3.Duration Then
            If Loopstatus(2) = False Then
                SndStatus(2) = 0
            ElseIf Loopstatus(2) = True Then
                AxMediaPlayer3.CurrentPosition = 0
                AxMediaPlayer3.Play()
            End If

        End If
        If AxMediaPlayer4.CurrentPosition >= AxMediaPlayer4.Duration Then
            If Loopstatus(3) = False Then
                SndStatus(3) = 0
            ElseIf Loopstatus(3) = True Then
                AxMediaPlayer4.CurrentPosition = 0
                AxMediaPlayer4.Play()
            End If

        End If
        If AxMediaPlayer5.CurrentPosition >= AxMediaPlayer5.Duration Then
            If Loopstatus(4) = False Then
                SndStatus(4) = 0
            ElseIf Loopstatus(4) = True Then
                AxMediaPlayer5.CurrentPosition = 0
                AxMediaPlayer5.Play()
            End If

        End If
        If AxMediaPlayer6.CurrentPosition >= AxMediaPlayer6.Duration Then
            If Loopstatus(5) = False Then
                SndStatus(5) = 0
            ElseIf Loopstatus(5) = True Then
                AxMediaPlayer6.CurrentPosition = 0
                AxMediaPlayer6.Play()
            End If

        End If
        If AxMediaPlayer7.CurrentPosition >= AxMediaPlayer7.Duration Then
            If Loopstatus(6) = False Then
                SndStatus(6) = 0
            ElseIf Loopstatus(6) = True Then
                AxMediaPlayer7.CurrentPosition = 0
                AxMediaPlayer7.Play()
            End If

        End If
        If AxMediaPlayer8.CurrentPosition >= AxMediaPlayer8.Duration Then
            If Loopstatus(7) = False Then
                SndStatus(7) = 0
            ElseIf Loopstatus(7) = True Then
                AxMediaPlayer8.CurrentPosition = 0
                AxMediaPlayer8.Play()
            End If
        End If


    End Sub

    ''' <summary>
    ''' GetReadingVars runs on the worker thread. SiteTimer_Tick checks IsBusy on this worker before
    ''' it reads ReadingVar.
    ''' </summary>
    Private Sub BGWorker_ReadVars_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWorker_ReadVars.DoWork
        GetReadingVars()
    End Sub

    ''' <summary>
    ''' GetSendingVars runs on its own worker, separate from the read and connect workers.
    ''' </summary>
    Private Sub BGWorker_SendVars_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWorker_SendVars.DoWork
        GetSendingVars()
    End Sub

    ''' <summary>
    ''' Tries once per run to bring each configured, disconnected PLC online, and writes the outcome
    ''' into LabelInfo rather than into a control.
    ''' </summary>
    Private Sub BGWorker_ConnectPLC_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BGWorker_ConnectPLC.DoWork

        'Für jede PLN einen Verbindungsversuch starten
        For i As Byte = 0 To PLC.Length - 1
            ' Only slots with a name and a nonzero ConnectionTyp are handled; empty slots are
            ' skipped.
            If PLC(i).Name <> Nothing And PLC(i).Name <> "" AndAlso PLC(i).ConnectionTyp <> 0 Then
                ' A disconnected PLC is pinged first, so startLND is attempted only for a
                ' reachable address. An unreachable PLC leaves LabelInfo unchanged and is tried
                ' again on the next run. For an already connected PLC, the other branch reads bit
                ' M0.0 and discards the result.
                If PLC(i).Status.Connected = False Then

                    'PLC Pingen
                    If My.Computer.Network.Ping(PLC(i).IPAdresse) = True Then

                        'Einleiten der Verbindung
                        startLND(i, PLC(i).ConnectionTyp, PLC(i).ComPort, PLC(i).Baud, PLC(i).Parity, PLC(i).MPIAdresse, PLC(i).IPAdresse, PLC(i).RackNr, PLC(i).SlotNr)

                        'Status Label aktuallisieren
                        If PLC(i).Status.Connected = True Then
                            ' The result is judged by the Connected flag after startLND returns.
                            ' LND_Info and LND_Level are appended to either message.
                            LabelInfo = "PLC " & PLC(i).Name & "(" & PLC(i).IPAdresse & ") verbunden. " & LND_Info & LND_Level
                        ElseIf PLC(i).Status.Connected = False Then
                            LabelInfo = "PLC " & PLC(i).Name & "(" & PLC(i).IPAdresse & ") nicht gefunden. " & LND_Info & LND_Level
                        End If
                    End If


                ElseIf PLC(i).Status.Connected = True Then

                    ' TEST, M0.0 auslesen
                    readBitLND(i, "M", 0, 0, 0)

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Starts a connection run on each tick unless the previous run is still going.
    ''' </summary>
    Private Sub ConnectionTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectionTimer.Tick

        ' An interval of 100 applies only until the first tick. After that, connection runs repeat
        ' every 2000 ms.
        If ConnectionTimer.Interval = 100 Then ConnectionTimer.Interval = 2000

        ' RunWorkerAsync throws an InvalidOperationException on a busy worker, so a slow
        ' connection run makes this tick do nothing.
        If BGWorker_ConnectPLC.IsBusy = False Then

            BGWorker_ConnectPLC.RunWorkerAsync()

        End If

    End Sub

End Class
