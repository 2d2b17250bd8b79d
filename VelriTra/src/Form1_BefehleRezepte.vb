Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "V-BASIC Steuerungsbereich"

    'Variable aus der Visu holen
#Region "Vartabelle"
    'Variable aus der Visu holen
#Region "Variablen Deklaration"

    'Damit die Labels zu jeder Zeit anpassen kann, muss ein neues Feld aufgebaut werden

#End Region

#End Region


#Region "Generelle Sub's"

#Region "VisuRT - Commandofenster"

    'Ist der Mausz Zeiger eingetaucht, dann ausführen wenn cursor das Button Verlässt.
    Private Sub TopButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'anlegen der Control Variabelen
        Dim eigenschaft As Control

        'übergeben des Controlldenamen an die Variabele
        eigenschaft = sender
        ' A Tag above NextFreeIndex(TopButton) - 1 returns here, before ExtButton is indexed with
        ' it.
        If eigenschaft.Tag > NextFreeIndex(TopButton) - 1 Then Exit Sub
        Dim X As Integer
        'Schleife über alle ControlsComand Anzahl auslesen 
        For X = 0 To ExtButton(eigenschaft.Tag).ControlCommandos.Count - 1
            'Prüfung ob String leer; kann nach Laden neue Runtime nicht über 0 Laufen, deshalb wenn String leer abgebrochen um FehlerMeldung zu vermeiden
            If ExtButton(eigenschaft.Tag).ControlCommandos.Item(X) = "" Then Exit Sub
            'Alle Commandos des Controlls durchlaufen
            Dim BefehlsString() As String = Split(ExtButton(eigenschaft.Tag).ControlCommandos.Item(X), " | ")
            'Durchlaufen nach Befehlen starten
            If BefehlsString(0) = "Überfliegen" Then
                ' Element 0 is the trigger, element 1 the command name, and elements from 2 on are
                ' its arguments. Only commands triggered by "Überfliegen" run on hover.
                SteuernCommando(BefehlsString)
            End If
        Next
    End Sub
    '#########################################################################################
    '####################################################################### Commando Parsing
    '#########################################################################################
    'Befehle aus den Visu-Commandos auslesen un evtl. Daten übergeben
    Private Sub SteuernCommando(ByVal CmdString As Array)
        'Befehl abfragen
        If CmdString.GetValue(1) = "Runtime Beenden" Then
            ' Ending and page loading are only flagged here and carried out in SteuernLastCommand.
            ' That routine clears Panel_Window and the control arrays, which the calling hover
            ' loop is still indexing.
            LastVisuEnd = True
        Else
            If CmdString.GetValue(1) = "Programm Starten" Then
                'Befehl mit zusätzelicher Angabe
                'Variabeln eintragen aus der DB (Muss aus dem Array "STEUERN" heraus zugewiesen werden)
                'Programm starten
                If IO.File.Exists(CmdString.GetValue(2)) Then
                    ' File.Exists checks element 2 as a whole, so it must be the bare path of an
                    ' existing file; appended arguments make the check fail. The process id that
                    ' Shell returns is not used.
                    Shell(CmdString.GetValue(2), AppWinStyle.NormalFocus)
                Else
                    LabelInfo = "Programm nicht gefunden. (" & CmdString.GetValue(2) & ")"
                End If

            Else
                If CmdString.GetValue(1) = "Sound Abspielen" Then
                    'Prüfen ob die Datei vorhanden ist
                    If IO.File.Exists(ProjectDirectory & SubDirectory.Sounds & CmdString.GetValue(2)) Then
                        ' Element 2 is a file name under the project's sound directory. Element 3
                        ' is passed to sndplay as its first argument.
                        sndplay((CmdString.GetValue(3)), (ProjectDirectory & SubDirectory.Sounds & CmdString.GetValue(2)), False)
                    Else
                        'Meldung bei Fehler
                        LabelInfo = "SoundDatei nicht gefunden. (" & ProjectDirectory & SubDirectory.Sounds & CmdString.GetValue(2) & ")"
                        Exit Sub
                    End If
                Else
                    If CmdString.GetValue(1) = "Sound Pause" Then
                        sndpaus(CmdString.GetValue(2))
                    Else
                        If CmdString.GetValue(1) = "Sound Stopp" Then
                            sndstop(CmdString.GetValue(2))
                        Else
                            '################################################################################################ Button Befehle
                            If CmdString.GetValue(1) = "Variable Steuern" Then
                                'Aussendende Variabel aufbereiten

                                Dim Sending As Tag_ReadWrite_Struct = SendingVar(CmdString.GetValue(2))
                                ' Der Wert kommt aus diesem Befehl: eine Variable kann je Auslöser einen eigenen haben
                                Sending.Tag_Value = CmdString.GetValue(3)
                                'Daten anzeigen
                                LabelInfo = ("PLC-send(" & Sending.PLC_ID & " | " & Sending.Tag_Area & _
                                Sending.Tag_AreaNumber & " | " & Sending.Tag_Adress & "." & _
                                Sending.Tag_Bit & " = " & Sending.Tag_Value & ")")
                                'Auswerten ob Bit oder mehr
                                If Sending.Tag_Typ = "Boolean" Then
                                    'Bit´s schreiben
                                    If PLC(Sending.PLC_ID).Status.Connected = True Then
                                        ' Writes happen only while the PLC is connected, but
                                        ' LabelInfo above is set either way.
                                        Call writeBitLND(Sending.PLC_ID, Sending.Tag_Area, Sending.Tag_AreaNumber, Sending.Tag_Adress, Sending.Tag_Bit, Sending.Tag_Value)
                                    End If
                                ElseIf Sending.Tag_Typ = "Byte" Then
                                    'Bit´s schreiben
                                    If PLC(Sending.PLC_ID).Status.Connected = True Then
                                        Call writeByteLND(Sending.PLC_ID, Sending.Tag_Area, Sending.Tag_AreaNumber, Sending.Tag_Adress, Sending.Tag_Value)
                                    End If
                                ElseIf Sending.Tag_Typ = "Integer" Or Sending.Tag_Typ = "Word" Then
                                    'Bit´s schreiben
                                    If PLC(Sending.PLC_ID).Status.Connected = True Then
                                        Call writeIntLND(Sending.PLC_ID, Sending.Tag_Area, Sending.Tag_AreaNumber, Sending.Tag_Adress, Sending.Tag_Value)
                                    End If
                                ElseIf Sending.Tag_Typ = "DInteger" Or Sending.Tag_Typ = "DWord" Then
                                    'Bit´s schreiben
                                    If PLC(Sending.PLC_ID).Status.Connected = True Then
                                        ' Tag_Typ is matched against these exact strings; any
                                        ' other type writes nothing.
                                        Call writeDintLND(Sending.PLC_ID, Sending.Tag_Area, Sending.Tag_AreaNumber, Sending.Tag_Adress, Sending.Tag_Value)
                                    End If
                                End If


                            Else
                                If CmdString.GetValue(1) = "Boolsche Variable toggeln" Then
                                    'Bit lesen und umgekehrt schreiben
                                    Dim Toggle As Tag_ReadWrite_Struct = SendingVar(CmdString.GetValue(2))
                                    If PLC(Toggle.PLC_ID).Status.Connected = True Then
                                        Call writeBitLND(Toggle.PLC_ID, Toggle.Tag_Area, Toggle.Tag_AreaNumber, Toggle.Tag_Adress, Toggle.Tag_Bit, IIf(readBitLND(Toggle.PLC_ID, Toggle.Tag_Area, Toggle.Tag_AreaNumber, Toggle.Tag_Adress, Toggle.Tag_Bit) = 0, 1, 0))
                                    End If

                                Else
                                    If CmdString.GetValue(1) = "Seite laden" Then
                                        If IO.File.Exists(ProjectDirectory & SubDirectory.Pages & CmdString.GetValue(2)) Then
                                            ' Element 2 is a file name under the pages directory.
                                            ' Only the path is stored here, and the page is loaded
                                            ' later.
                                            LastPageLoad = ProjectDirectory & SubDirectory.Pages & CmdString.GetValue(2)
                                        Else
                                            'Meldung bei Fehler
                                            LabelInfo = "Seite nicht gefunden. (" & ProjectDirectory & SubDirectory.Pages & CmdString.GetValue(2) & ")"
                                        End If
                                    End If
                                End If
                                '################################################################################################ Button Befehle

                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    '#########################################################################################
    '################################################################### Commandos abarbeiten
    '#########################################################################################
    'Commandos Abarbeiten (Befehle ausführen)
    Private Sub SteuernLastCommand()
        'Prüfen ob Runtime Beendet werden soll
        If LastVisuEnd = True Then
            'Fertig! Laufwerke freigeben, Fresetten beenden und Nachricht hinterlassen!
            sndstop("Gruppe All")
            ' End stops the process at once and no form closing events run, so sounds and PLC
            ' connections are stopped before it.
            stopLNDall()
            End
        End If

        'Runtime für Normalen Seitenwechsel vorbereiten
        'Seite laden (Seitenwechsel)
        If LastPageLoad <> "" Then
            'Sounds anhalten
            sndstop("Gruppe All")
            'Bilder, Controlls und weiteres entfernen
            '####################################Bild###############################################
            Panel_Window.BackgroundImage = Nothing
            ' The controls and every control array are emptied before OpenTVP, so the new page
            ' builds its arrays from nothing.
            Panel_Window.Controls.Clear()
            TopLabel = Nothing
            TopTextEA = Nothing
            TopButton = Nothing
            Pages = Nothing
            ExtLabel = Nothing
            ExtTextEA = Nothing
            ExtButton = Nothing

            'Daten des letzen Window´s laden 
            OpenTVP(LastPageLoad)


            ' This is cleared only after OpenTVP returns. If OpenTVP throws, the same page load is
            ' tried again on the next call.
            LastPageLoad = "" '''' Var leeren

        End If
    End Sub

#End Region

#End Region

#Region "Rezeptverwaltung"
    '################################################################################################ Rezeptverwaltung

    '################################################################################################ Rezeptverwaltungsvariabeln
    '################################################################################################ ProjectTVPPath
    '################################################################################################ Systemfunktionen
    '################################################################################################ Rezeptverwaltungsfunktionen

    '############################################################################################################ Open_RezDB()
    Private Sub Open_RezDB()
        ' RezCancel is True while a recipe action has the index open or a prompt up, and the list
        ' is not reloaded then. Callers must set it back to False before calling this.
        If RezCancel = True Then Exit Sub
        Dim Ax As String
        Dim RezName As String = ""
        Dim x As Integer
        Dim nrezepte As Integer
        Dim rezlock As Byte
        Ax = ""

        If IO.File.Exists(RezPath & "\RezDB_VA01.irdbx") Then
            '########################################################################################################## Rezeptdatei schon vorhanden! 
            'Logik : 
            'File Speichern: IRDBX + [Zuletzt Belegte Rezeptnummer](z.B. "IRDBX1" = Nr.1 ; "IRDBX003" = Nr.3)
            'Rezepte in Files 
            'Rezeptnummer 001;002;003  alle Freien nummern sind bis zum 999 Frei + neue Nummern.
            'Rezeptname: RezDB_VA01"Rezeptname".irdbx
            Ax = ""

            ' The index uses records of 41 bytes: record 1 is the header and record 8 the recipe
            ' count. For recipe n, record 7+3n holds the name, 8+3n its number and 9+3n its flag,
            ' so recipe 1 uses records 10 to 12 and recipe 2 uses 13 to 15. Names are stored after
            ' a 2-byte length, so a name has to fit in the remaining 39 bytes.
            FileOpen(2, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)
            'Get Header
            FileGet(2, Ax, 1, False)

            'GET %
            FileGet(2, nrezepte, 8)

            'Füllen der Liste
            RezCombo.Items.Clear()
            ' With a count of 0 the loop does not run and the list stays empty.
            For x = 1 To nrezepte
                'näste Rez Record holen
                FileGet(2, RezName, 7 + (x * 3), False) 'Rezeptname
                FileGet(2, rezlock, 9 + (x * 3)) 'RezeptSperre/Übernommen

                ' The handlers use these flag values: 0 deleted, 1 saved with data, 2 opens
                ' without loading data, 3 locked. Only 1 and 2 are listed here. The " *" that
                ' marks flag 2 is stripped again wherever names are compared.
                If rezlock = 1 Then
                    RezCombo.Items.Add(RezName)
                ElseIf rezlock = 2 Then
                    RezCombo.Items.Add(RezName & " *")
                End If

            Next
            FileClose(2)

        ElseIf Not IO.File.Exists(RezPath & "\RezDB_VA01.irdbx") Then
            '########################################################################################################## Rezeptdatei noch nicht vorhanden 
            shoutout = MsgBox("Neuer Rezept-Index wird angelegt! (keines Vorhanden)", vbInformation)
            'Index Kopfdaten eintragen
            Ax = "IRDBX1"
            ' A new index holds only the header and a count of 0; records 2 to 7 are never
            ' written.
            FileOpen(2, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)
            FilePut(2, Ax, 1, False)
            FilePut(2, 0, 8)
            FileClose(2)
        End If

    End Sub
    '############################################################################################################ Rez_Open_Click()
    Private Sub Rez_Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rez_Open.Click
        ' While RezPower is True every recipe button does nothing.
        If RezPower = True Then Exit Sub

        Dim n As Integer
        Dim RezName As String = ""
        Dim AnzRezepte As Integer
        Dim rezlock As Byte

        ''''''''Neues Rezept überbügeln?
        If RezBrain = True Then
            shoutout = MsgBox("Die Rezeptverwaltung enthält Daten die noch nicht gespeichert wurden." & vbCr & "Soll trotzdem ein neues Rezept geladen werden?", vbYesNo)
            If shoutout = vbNo Then Exit Sub
        End If

        ' The sunken border shows the button as pressed, and each exit path below sets it back to
        ' None.
        Rez_Open.BorderStyle = BorderStyle.Fixed3D

        If RezCombo.Text = "" Then
            shoutout = MsgBox("Kein Rezept ausgewählt.", vbInformation)
            Rez_Open.BorderStyle = BorderStyle.None
            Exit Sub
        Else
            RezCancel = True
            FileOpen(1, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)

            FileGet(1, AnzRezepte, 8)

            For n = 1 To AnzRezepte
                'näste Rez Record holen
                FileGet(1, RezName, 7 + (n * 3), False) 'Rezeptname
                ' The " *" list suffix is removed before comparing. A matching name with flag 0 or
                ' 3 is passed over, so the search goes on and ends in "Rezept nicht vorhanden".
                If Replace(RezCombo.Text, " *", "") = RezName Then
                    FileGet(1, rezlock, 9 + (n * 3)) 'RezeptSperre/Übernommen
                    ' Flag 2 only clears the form. Flag 1 clears it and then loads the data by
                    ' recipe number n.
                    If rezlock = 2 Then
                        'Rezept war als "schon einmal übernommen" markiert 
                        FileClose(1)
                        LeeresRezept(False)
                        Rez_Open.BorderStyle = BorderStyle.None
                        RezCancel = False
                        Exit Sub

                    ElseIf rezlock = 1 Then
                        'Daten enthalten! 
                        FileClose(1)
                        LeeresRezept(True)
                        RezDataLaden(n)
                        Rez_Open.BorderStyle = BorderStyle.None
                        RezCancel = False
                        Exit Sub
                    End If
                End If
            Next
            FileClose(1)
            shoutout = MsgBox("Rezept nicht vorhanden.", vbInformation)
            Rez_Open.BorderStyle = BorderStyle.None
            RezCancel = False
            Exit Sub
        End If
    End Sub
    '############################################################################################################ Rez_Neu_Click()
    Private Sub Rez_Neu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rez_Neu.Click
        If RezPower = True Then Exit Sub
        If RezBrain = True Then
            shoutout = MsgBox("Die Rezeptverwaltung enthält Daten die noch nicht gespeichert wurden." & vbCr & "Soll trotzdem ein neues Rezept geladen werden?", vbYesNo)
            If shoutout = vbNo Then Exit Sub

        End If
        Call LeeresRezept(True)
        RezCombo.Text = ""
        RezIsOpen.Text = ""
        RezCombo.Focus()
    End Sub
    '############################################################################################################ Rez_Save_Click()
    Private Sub Rez_Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rez_Save.Click
        If RezPower = True Then Exit Sub

        Dim n As Integer
        Dim rezistvorhanden As Boolean
        Dim anzrezepte As Integer
        Dim rezlock As Byte
        Dim RezName As String = ""

        Try

            Rez_Save.BorderStyle = BorderStyle.Fixed3D

            'Fehler ausgrenzen
            If RezCombo.Text = "" Then
                shoutout = MsgBox("Kein Rezeptname eingegeben.", vbInformation)
                Rez_Save.BorderStyle = BorderStyle.None
                Exit Sub
            End If
            ' This question is asked only when a recipe was opened before and the name in the box
            ' differs from it.
            If RezIsOpen.Text <> RezCombo.Text And RezIsOpen.Text <> "" Then
                shoutout = MsgBox("Die Rezeptnamen des geladenen und des zu speichernden Rezeptes sind unterschiedlich." & vbCr & "Soll trotzdem unter diesem Rezeptnamen gespeichert werden ?", vbYesNo)
                If shoutout = vbNo Then
                    RezStatus.Text = "Speichern vom Benutzer abgebrochen."
                    Rez_Save.BorderStyle = BorderStyle.None
                    Exit Sub
                End If
            End If

            ' Rezeptdaten Öffnen 
            FileOpen(1, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)
            FileGet(1, anzrezepte, 8)


            'Prüfen ob Rez vorhanden
            For n = 1 To anzrezepte

                FileGet(1, RezName, 7 + (n * 3), False) 'Rezeptname
                If Replace(RezCombo.Text, " *", "") = RezName Then
                    'Rezept ist vorhanden
                    rezistvorhanden = True

                    'Sperren prüfen
                    FileGet(1, rezlock, 9 + (n * 3)) 'RezeptSperre/Übernommen

                    ' A deleted name keeps its slot and number. Yes sets flag 1; No sets flag 2
                    ' and clears the old data with GeloeschtesNeuErstellen. Both answers keep the
                    ' index open for the saving pass below, while Cancel leaves without saving.
                    If rezlock = 0 Then
                        'Rezept geÖffnet aber gelöscht
                        RezCancel = True
                        shoutout = MsgBox("Diese Rezeptnummer gab es bereits, wurde aber gelöscht. Soll sie Wiederhergestellt werden?", vbYesNoCancel)
                        If shoutout = vbCancel Then
                            FileClose(1)
                            RezCancel = False
                            shoutout = MsgBox("Speichern abgebrochen !!!", vbInformation)
                            Exit Sub
                        ElseIf shoutout = vbYes Then
                            FilePut(1, 1, 9 + (n * 3)) 'RezeptSperre/Übernommen Weder entsperren
                            RezCombo.Items.Add(RezCombo.Text)
                            shoutout = MsgBox("Rezeptnummer <" & RezCombo.Text & "> wiederhergestellt.", vbInformation)
                            RezCancel = False
                        ElseIf shoutout = vbNo Then
                            FilePut(1, 2, 9 + (n * 3)) 'RezeptSperre/Übernommen Weder entsperren
                            FileClose(1)
                            RezCombo.Items.Add(RezCombo.Text)
                            Call GeloeschtesNeuErstellen(n)
                            FileOpen(1, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)
                            RezCancel = False
                        End If
                    End If
                    ' A locked recipe is left without saving anything.
                    If rezlock = 3 Then
                        FileClose(1)
                        shoutout = MsgBox("Rezeptnummer schon vorhanden! (Gesperrt)", vbInformation)
                        Exit Sub
                    End If
                End If
            Next
            'Rezept ist neu, als nächstes in die Daten] hinzufügen
            If rezistvorhanden = False Then
                ' A new recipe gets the next number, so with 4 entries it becomes number 5 in
                ' records 22, 23 and 24. The count in record 8 is written last, so the new slot is
                ' only counted once its records exist.
                anzrezepte += 1
                FilePut(1, RezCombo.Text, 7 + (anzrezepte * 3), False) 'Rezeptname
                FilePut(1, anzrezepte, 8 + (anzrezepte * 3))
                FilePut(1, 2, 9 + (anzrezepte * 3))
                FilePut(1, anzrezepte, 8)

            End If
            ' This second pass finds the slot, sets its flag to 1 and hands its number to
            ' RezDataSpeichern. A restored deleted name therefore also ends up with flag 1.
            For n = 1 To anzrezepte

                FileGet(1, RezName, 7 + (n * 3), False) 'Rezeptname
                If Replace(RezCombo.Text, " *", "") = RezName Then
                    FilePut(1, 1, 9 + (n * 3)) 'RezeptSperre/Übernommen Weder entsperren
                    FileClose(1)
                    RezDataSpeichern(n)
                    Rez_Save.BorderStyle = BorderStyle.None
                    RezIsOpen.Text = RezName
                    'Rezeptname unter aktuell geladene wieder ins Textfeld damit sowohl der Kopf als auch die Aktuellen Dateien automatisch übernommen werden
                    RezCombo.Text = RezName
                    ' This reloads the list with the new flag. RezCancel must already be False
                    ' here, or Open_RezDB returns at once.
                    Open_RezDB()
                    Exit Sub
                End If
            Next

            FileClose(1)
            shoutout = MsgBox("Neu Angelegtes Rezept beim Speichern nicht gefunden.", vbInformation)
            Rez_Save.BorderStyle = BorderStyle.None

        Catch
            ' File number 1 is closed here because FileOpen on a number that is still open raises
            ' an error at the next recipe action.
            RezStatus.Text = "Fehler beim Speichern."
            Try
                FileClose(1)
            Catch
            End Try
        End Try
    End Sub
    '############################################################################################################ Rez_Del_Click()
    Private Sub Rez_Del_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Rez_Del.Click
        If RezPower = True Then Exit Sub
        Dim n As Integer
        Dim anzrezepte As Integer
        Dim RezName As String = ""

        Try

            Rez_Del.BorderStyle = BorderStyle.Fixed3D

            If RezCombo.Text = "" Then
                shoutout = MsgBox("Kein Rezept ausgewählt.", vbInformation)
                RezStatus.Text = ""
                Exit Sub
            End If
            ' Rezeptdaten Öffnen
            'Prüfen ob vorhanden , Sperren und Löschen
            FileOpen(1, RezPath & "\RezDB_VA01.irdbx", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 41)
            FileGet(1, anzrezepte, 8)


            For n = 1 To anzrezepte

                FileGet(1, RezName, 7 + (n * 3), False) 'Rezeptname
                If Replace(RezCombo.Text, " *", "") = RezName Then

                    RezCancel = True
                    shoutout = MsgBox("Soll das Rezept <" & RezCombo.Text & "> gelöscht werden?", vbYesNo)
                    If shoutout = vbNo Then
                        FileClose(1)
                        Rez_Del.BorderStyle = BorderStyle.None
                        RezCancel = False
                        RezStatus.Text = "Löschen Abgebrochen."
                        Exit Sub
                    End If

                    If shoutout = vbYes Then
                        ' Deleting only sets the flag to 0. The name, the number and the count
                        ' stay, so Save can later restore the same number.
                        FilePut(1, 0, 9 + (n * 3)) 'RezeptSperre/Übernommen
                        FileClose(1)
                        Rez_Del.BorderStyle = BorderStyle.None
                        RezCombo.Text = ""
                        RezCancel = False
                        RezStatus.Text = "Rezept erfolgreich gelöscht."
                        Open_RezDB()
                        LeeresRezept(True)
                        Exit Sub
                    End If
                End If
            Next
            FileClose(1)
            Rez_Del.BorderStyle = BorderStyle.None
            RezStatus.Text = "Rezept erfolgreich gelöscht."
        Catch
            RezStatus.Text = "Fehler beim löschen."
        End Try
    End Sub
#End Region

#End Region
End Class
