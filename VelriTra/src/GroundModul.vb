Imports System.IO
Imports System.Drawing.Color
Imports System.Xml

Module GroundModul
    ''' <summary>
    ''' Für ReadTags und WriteTags
    ''' </summary>
    ''' <remarks></remarks>
    Structure Tag_ReadWrite_Struct
        Public PLC_ID As Byte
        Public Tag_Typ As String
        Public Tag_Area As String
        Public Tag_AreaNumber As Integer
        Public Tag_Adress As Integer
        Public Tag_Bit As Byte
        Public Tag_Loop As Integer
        Public Tag_Format As String
        Public Tag_Value As String
        Public Obj_Typ As Byte
        Public Obj_ID As Byte
        Public Obj_Pos As Byte
    End Structure
    ''' <summary>
    ''' zum KeyCheck von Eingaben einer Tastatur
    ''' 10.07.2007
    ''' </summary>
    ''' <remarks></remarks>
    Structure struct_KeyCheck
        Public Alt_Tab As Boolean
        Public Alt_Esc As Boolean
        Public Alt_F4 As Boolean
        Public Str_Esc As Boolean
        Public Str_Alt_Entf As Boolean
        Public Win As Boolean
    End Structure
    ''' <summary>
    ''' zum Sperren von Windows.
    ''' 15.09.2008
    ''' </summary>
    ''' <remarks></remarks>
    Structure struct_WinCheck
        Public Taskbar As Boolean
        Public Taskman As Boolean
    End Structure
    ''' <summary>
    ''' Struktur: Erweiterte Eingenschaften von Controls
    ''' 2007.12.18 Check
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Extended_Label
        'Hilfe in Anwendung als Blank markiert ?
        Dim _Blank As Boolean
        'ist das Label verwendet worden ?
        Dim Used As Boolean
        'Name für das ToolTip
        Dim ToolTipText As String
        'Variable für eine Verschiebung von X Achse
        Dim Offset_X_Var As String
        'damit gerechnete Daten
        Dim Offset_X As Integer
        'siehe für X sache
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        'Variable für Sichtbarkeit
        Dim Visible_Var As String
        'Lokaler Zustand des Trigers
        Dim Visible As Byte
        'Sichtbar von einem oder auch nur einem bestimmten Zustand
        Dim Visible_From As Integer
        Dim Visible_To As Integer

        'Var für Hintergrundfarbe und Namen von Color_Sets
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        'Zustände der ColorSets, ZB. ColorSet_04
        Dim Backcolor_CS As String
        Dim Forecolor_CS As String
        'Standartfarben
        Dim DefaultBackcolor As Color
        Dim DefaultForecolor As Color

        ''' <summary>
        ''' A new structure leaves ControlCommandos as Nothing until an ArrayList is assigned.
        ''' </summary>
        Dim ControlCommandos As ArrayList
    End Structure
    ''' <summary>
    ''' Struktur: Erweiterte Eingenschaften von Controls
    ''' 2007.12.18 Check
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure Extended_EAFeld
        'Hilfe in Anwendung als Blank markiert ?
        Dim _Blank As Boolean
        'ist das Label verwendet worden ?
        Dim Used As Boolean
        'Name für das ToolTip
        Dim ToolTipText As String
        'Variable für eine Verschiebung von X Achse
        Dim Offset_X_Var As String
        'damit gerechnete Daten
        Dim Offset_X As Integer
        'siehe für X sache
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        'Variable für Sichtbarkeit
        Dim Visible_Var As String
        'Lokaler Zustand des Trigers
        Dim Visible As Byte
        'Sichtbar von einem oder auch nur einem bestimmten Zustand
        Dim Visible_From As Integer
        Dim Visible_To As Integer

        'Var für Hintergrundfarbe und Namen von Color_Sets
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        'Zustände der ColorSets, ZB. ColorSet_04
        Dim Backcolor_CS As String
        Dim Forecolor_CS As String
        'Standartfarben
        Dim DefaultBackcolor As Color
        Dim DefaultForecolor As Color

        Dim UpperLimit As Long
        Dim LowerLimit As Long
        Dim FieldTyp As String
        Dim DataTyp As String

        Dim Input_Var As String
        Dim Output_Var As String

        Dim ControlCommandos As ArrayList

    End Structure
    Public Structure Extended_Button
        'Hilfe in Anwendung als Blank markiert ?
        Dim _Blank As Boolean
        'ist der Button verwendet worden ?
        Dim Used As Boolean
        'Name für das ToolTip
        Dim ToolTipText As String
        'Variable für eine Verschiebung von X Achse
        Dim Offset_X_Var As String
        'damit gerechnete Daten
        Dim Offset_X As Integer
        'siehe für X sache
        Dim Offset_Y_Var As String
        Dim Offset_Y As Integer
        'Variable für Sichtbarkeit
        Dim Visible_Var As String
        'Lokaler Zustand des Trigers
        Dim Visible As Byte
        'Sichtbar von einem oder auch nur einem bestimmten Zustand
        Dim Visible_From As Integer
        Dim Visible_To As Integer

        'Var für Hintergrundfarbe und Namen von Color_Sets
        Dim Backcolor_Var As String
        Dim Forecolor_Var As String
        'Zustände der ColorSets, ZB. ColorSet_04
        Dim Backcolor_CS As String
        Dim Forecolor_CS As String
        'Standartfarben
        Dim DefaultBackcolor As Color
        Dim DefaultForecolor As Color

        Dim PushedText As String
        Dim Switch As Boolean

        Dim ControlCommandos As ArrayList
    End Structure


    ''' <summary>
    ''' Zwischenspeicher ColorSets -> XML
    ''' Geladen werden wieder die fertigen ColorSets aus den Pages
    ''' </summary>
    ''' <remarks></remarks>
    Public Structure ColorSetFile

        'Name des colorsets
        Dim Name As String
        'in Benutzung
        Dim Used As Boolean
        ''' <summary>
        ''' OpenCSF never sets Deleted. Used becomes True once a Name line is read.
        ''' </summary>
        Dim Deleted As Boolean
        'den einzelnen Borders zugeordnete Werte
        Dim Border_01 As Double
        Dim Border_02 As Double
        Dim Border_03 As Double
        Dim Border_04 As Double
        Dim Border_05 As Double
        Dim Border_06 As Double
        Dim Border_07 As Double
        Dim Border_08 As Double
        Dim Border_09 As Double
        Dim Border_10 As Double
        'bis zu diesem Wert verwende Farbe 01
        Dim Color_01 As Color
        'siehe oben
        Dim Color_02 As Color
        Dim Color_03 As Color
        Dim Color_04 As Color
        Dim Color_05 As Color
        Dim Color_06 As Color
        Dim Color_07 As Color
        Dim Color_08 As Color
        Dim Color_09 As Color
        Dim Color_10 As Color
        Dim Color_11 As Color
        Dim Color_12 As Color
        Dim Color_13 As Color
        Dim Color_14 As Color
        Dim Color_15 As Color
        Dim Color_16 As Color
        Dim Color_17 As Color
        Dim Color_18 As Color
        Dim Color_19 As Color

    End Structure

    Structure MainDirs

        Dim Archives As String
        Dim Graphics As String
        Dim Pages As String
        Dim Recipes As String
        Dim Sounds As String
        Dim Tags As String

    End Structure
    ''' <summary>
    ''' These folder names are appended directly to the project directory, so each must end with
    ''' "\".
    ''' </summary>
    Public SubDirectory As MainDirs

    Structure PosHeight

        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer

    End Structure

    Structure SndHeader

        Dim Name As String
        Dim Titel As String
        Dim Artist As String
        Dim Album As String
        Dim Year As String

    End Structure

    ''' <summary>
    ''' STRUCTUR Projektfile Informationen
    ''' </summary>
    ''' <remarks>TnTron.exe Startparamters: -TVL !!!!!</remarks>
    Structure TVL_ProjectFile
        '-Projektname
        Dim VisuName As String
        '-Person und Firma
        Dim Creator As String
        '-gewünschte Auflösung
        Dim Resolution As String
        '-Vollbild erwünscht
        Dim Fullscreen As String
        '-Startbild
        Dim StartPage As String
        '-Verwendung Soft-Key
        Dim SoftKey As String
        '-------------DI------
        '-Für Generelle Projekteigenschaft
        'Aktiviert Key-Check
        Dim KeyLock As String
        'Blockt Windows
        Dim WinBlock As String
        '-------------DI------

    End Structure
    Public ProjFileInfo As TVL_ProjectFile
    Public GlobalClosing As Boolean
    Public KeyCheck As struct_KeyCheck
    Public WinCheck As struct_WinCheck

    Public FAntwort As String
    Public NumTCheck As Integer
    Public Betriebsart As Integer
    Public AllFehler As Integer

    ''' <summary>
    ''' STRUCTUR Page_Ini File
    ''' </summary>
    ''' <remarks>Bilddefinition für jede Page</remarks>
    Structure Page_Settings
        '-Pagename
        Dim PageName As String
        '-Farbe des Background zuweißen
        Dim PageColor As Color
        '-Breite und Höhe ziehen
        Dim PageWidth As Long
        Dim PageHeight As Long
        '-Image
        Dim BackgroundImage As String
        Dim BackgroundImageLayout As Byte
        'Background Sound
        Dim BackgroundSound As String
        Dim BackgroundSoundAttrib As Byte
    End Structure
    Public Pages As Page_Settings

    ''' <summary>
    ''' -globaler Tagloader geladen über GroundModul.CollectTags()
    ''' -global verwendete Tagsets direkt abrufen
    ''' -dieses Array muss immer warm gehalten weren, bedeutet: nach änderungen immer überarbeiten
    ''' BSP.: DBNr=1, Byte 20.0 Bit 0
    ''' </summary>
    ''' <remarks></remarks>
    Structure TagStruct

        ''' <summary>
        ''' Tag_Bit is set only for Boolean tags, Tag_Loop only when the definition has a dot, and
        ''' Tag_Format only for DWORD Time and Date&amp;Time.
        ''' </summary>
        Public PLC_ID As Byte
        Public TagName As String
        Public Tag_Typ As String
        Public Tag_Area As String
        Public Tag_AreaNumber As Integer
        Public Tag_Adress As Integer
        Public Tag_Bit As Byte
        Public Tag_Loop As Integer
        Public Tag_Format As String

    End Structure
    ''' <summary>
    ''' Holds boxed TagStruct values, so reading an item gives a copy.
    ''' </summary>
    Public TagTable As New ArrayList

    'vereinfachte Ausgabe der Meldedatei
    Public LabelInfo As String = "no Message ..."

    ''' <summary>
    ''' VB bounds are upper indices, so this array has 71 entries (0 to 70) and the (32, 32) arrays
    ''' are 33 by 33.
    ''' </summary>
    Public FSetupArray(70) As String

    Public FMeldeArray(32, 32) As String
    Public FAttribArray(32, 32) As Byte

    Public ErrorArray(32, 32) As Integer

    'Startup per /V command
    Public TnTron As String = Command()


    Public ColorSets As New ArrayList

    Public VarTabelle(0, 0) As String
    Public ErrTabelle(0, 0) As String

    Public Loopstatus(8) As Boolean
    Public SndStatus(8) As Byte


    Public Declare Function SetParent% Lib "user32" (ByVal hWndChild%, ByVal hWndNewParent%)

    'VBVisu.NET ... das ist neu 14.12.04
    Public verz As String = ""

    Public XMLstrFileData As String

    'Ersatz für FileIO.ReadData
    Public z_pages As Integer
    Public z_tf(), z_egf(), z_agf(), z_b() As Integer
    Public z_vt, z_et, z_gt, z_st As Integer
    Public Puffer() As Byte

    '2003.05.20 hinzugefügt, nach erzeugung *.exe nötig
    Public shoutout As Object
    Public sso As Object
    Public sea As EventArgs

    ''' <summary>
    ''' insbesondere für das Globals.DAT und auch PLC.DAT bei der Offline Simulation
    ''' </summary>
    ''' <remarks>Pfad zur vorhandenen Projektdatei</remarks>
    Structure PLC_Status

        Dim Go As Boolean
        Dim Connected As Boolean
        Dim Fault As Boolean

    End Structure

    Structure TVPLC_File
        Dim Directory As String
        Dim Name As String
        Dim ConnectionTyp As Byte
        Dim ComPort As String
        Dim Baud As String
        Dim Parity As String
        Dim IPAdresse As String
        Dim MPIAdresse As Integer
        Dim RackNr As Int16
        Dim SlotNr As Int16
        Dim Status As PLC_Status
    End Structure
    ''' <summary>
    ''' PLC and the libnodave arrays below start with one element each, at index 0.
    ''' </summary>
    Public PLC(0) As TVPLC_File
    'und hier die anderen
    Public fds(0) As libnodave.daveOSserialType
    Public di(0) As libnodave.daveInterface
    Public dc(0) As libnodave.daveConnection
    Public res(0), res2(0) As Integer
    Public ConnectOnStart As Boolean = True

    ''' <summary>
    ''' Wandelt eine Hex-Zahl in eine BCD-Zahl
    ''' </summary>
    ''' <param name="Value">zu konvertierender Wert</param>
    ''' <returns>Integer</returns>
    ''' <remarks>Funktioniert für 8Bit Zahlen</remarks>
    Public Function Hex2Dez(ByVal Value As Integer) As Integer
        If Value < 16 Then
            Return Value
        Else
            Return (Value \ 16) * 10 + (Value Mod 16)
        End If
    End Function


    Public BCV_Ergebniss As String
#Region "KonvTools"
    ''' <summary>
    ''' The counterpart of FloatKonverter. Treats the number as a 32-bit single-precision pattern
    ''' and writes its decimal value to BCV_Ergebniss, formatted "0.0". Example: 1069547520 has
    ''' exponent 127 and fraction 0.5, which gives "1.5". Callers read BCV_Ergebniss after the call,
    ''' because nothing is returned.
    ''' </summary>
    Sub BinaryConverter(ByVal SingleToBinary As Single)
        Dim BCV_float_Zw As Single, BCV_long_Ziel As Single
        Dim bitcount As Single
        Dim BCV_Bit_Vor As Boolean
        Dim BCV_Exp As Single, BCV_Bit_Exp As Double
        Dim BCV_Mantisse As Single
        Dim BCV_Vorzeichen As Boolean

        'Check if zero
        If (SingleToBinary = 0) Then
            BCV_Ergebniss = Format(0, "0.0")
            Exit Sub
        End If

        'Wert in Zwischenspeicher schreiben
        BCV_long_Ziel = SingleToBinary

        'Nur positiver Wert für Weitere Rechnung
        If (SingleToBinary < 0) Then
            ' A negative input is taken as the signed form of the pattern. For example,
            ' -1082130432 + 2^32 gives 3212836864, with bit 31 set.
            BCV_long_Ziel = BCV_long_Ziel + (2 ^ 32)
        End If

        'Gehe rückwärts von 31 bis 0 zum Vorzeichen
        '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
        For bitcount = 31 To 0 Step -1
            'Prüfe an der Akt. Stelle ob diese ein Bit besitzt oder nicht!

            BCV_float_Zw = BCV_long_Ziel - (2L ^ bitcount)

            'Wenn keine Mantisse dann hier schon raus
            If BCV_float_Zw < 0 Then
                BCV_Bit_Vor = False

            ElseIf BCV_float_Zw >= 0 Then
                BCV_long_Ziel = BCV_long_Ziel - (2L ^ bitcount)
                BCV_Bit_Vor = True
            End If

            'BIT ID der Stelle prüfen, setzt die jeweiligen werte in !!
            If bitcount = 31 Then

                'Vorzeichen -> Stelle 31
                If BCV_Bit_Vor = True Then BCV_Vorzeichen = True

            ElseIf bitcount > 22 Then

                'Exponent: Stelle 30 bis 23
                If BCV_Bit_Vor = True Then BCV_Exp = BCV_Exp + (2L ^ (bitcount - 23))

            Else
                'Mantisse: Stelle kleiner 23
                If BCV_Bit_Vor = True Then BCV_Mantisse = BCV_Mantisse + (2L ^ (23 - bitcount - (2L * (23 - bitcount))))

            End If
        Next bitcount
        '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-

        'Wenn es keine Mantisse dann keine berechnung
        If BCV_Mantisse = 0 Then 'sonderwert

            If BCV_Exp = 0 Then BCV_Ergebniss = Format(0, "0.0") : Exit Sub

            If BCV_Exp = 255 Then BCV_Ergebniss = "Unendlich" : Exit Sub

        End If

        'Berechnung starten: rechne
        BCV_Bit_Exp = (1 + BCV_Mantisse) * (2 ^ (BCV_Exp - 127))

        If BCV_Vorzeichen = True Then
            BCV_Bit_Exp = BCV_Bit_Exp - (2 * BCV_Bit_Exp)
        End If

        'Write Ergebniss into Ausgabe
        BCV_Ergebniss = Format(BCV_Bit_Exp, "0.0")
    End Sub

    'Nicht im Kurzen DDC Format!
    Public fcp_ausgabe As Single
    ''' <summary>
    ''' Turns decimal text into the IEEE 754 single-precision bit pattern, read as a signed 32-bit
    ''' number, and writes it to fcp_ausgabe. With 1.5 in the current culture's format: exponent 127
    ''' and fraction 0.5 give 127 * 2^23 + 2^22 = 1069547520. With -1: 2^31 + 1065353216 - 2^32
    ''' gives -1082130432. Empty text, a lone sign or zero give 0.
    ''' </summary>
    Sub FloatKonverter(ByVal fcp_toconv As String)
        Dim fcp_ber As Double
        Dim vorz_bool As Boolean
        Dim faktor As Double
        Dim mantisse As Double
        Dim Exp As Double
        Dim Res As Double
        Dim bit As Double
        Dim mrest As Double
        Dim tmp As Double
        Dim epos As Double
        Dim mpos As Double

        'Fehlerfall prüfen
        Try

            'Ergebnis
            fcp_ausgabe = 0

            'Prime needs
            fcp_ber = 0

            'Entry-Check
            If fcp_toconv = "" Or fcp_toconv = "-" Or fcp_toconv = "+" Then Exit Sub

            'Sonderfall Zero: bei Null hier beenden
            If CDbl(fcp_toconv) = 0 Then fcp_ausgabe = 0 : Exit Sub

            'Check Negativ -> in Positiv umwandeln und Vorzeichen merken
            If CDbl(fcp_toconv) < 0 Then

                'Negativzahl
                vorz_bool = True
                'bits berichtigung + x
                fcp_ber = fcp_ber + 2147483648.0#
                'Spielerei
                fcp_toconv = CStr(CDbl(fcp_toconv) - (CDbl(fcp_toconv) * 2))

            End If

            'Exp bestimmen
            Res = 1
            Do
                Exp = Res - 127.0#
                faktor = 2 ^ Exp

                'prüfe faktor auf sinnvolle multiplikation
                mantisse = (CDbl(fcp_toconv) / faktor)

                'Richtige Exp zahl gefunden
                If mantisse >= 1 AndAlso mantisse < 2 Then Exit Do

                Res = Res + 1
            Loop Until Res > 254

            'Sonderfall nicht gefunden, bei <1 und >2 ist keine Lösung zu finden
            If mantisse < 1 AndAlso mantisse >= 2 Then fcp_ber = 0 : Exit Sub

            'Mantisse ohne führende 1
            mrest = mantisse - 1

            '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-

            'Exp in Bits Berechnen bit23 bis bit30
            tmp = 256
            epos = 30
            Do
                tmp = tmp / 2.0#

                'prüfe faktor auf sinnvolle multiplikation unter beachtung das nach bits erhöht werden muss um tmp
                If (Res / tmp) >= 1 Then
                    'bestehender exp - datenzahl
                    'berechne res = exp
                    Res = Res - tmp
                    fcp_ber = fcp_ber + (2.0# ^ epos)

                End If

                epos = epos - 1

            Loop Until epos < 23

            '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-

            'Mantisse in Bits Berechnen bit22 bis bit0
            mpos = -1
            Do
                'Alternative des Vorgang Laut Skript:
                bit = 23.0# + mpos
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'prüfe faktor auf sinnvolle multiplikation
                If mrest / (2.0# ^ mpos) >= 1 Then
                    'bestehende exp - datenzahl
                    'berechne res = exp
                    mrest = mrest - (2.0# ^ mpos)
                    fcp_ber = fcp_ber + (2.0# ^ bit)
                End If
                mpos = mpos - 1
            Loop Until mpos < -23

            '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-

            'Showtime
            If vorz_bool = True Then fcp_ber = fcp_ber - 4294967296.0# ' was in negativ wandelt!

            'Wandeln
            fcp_ausgabe = fcp_ber

        Catch
            shoutout = MsgBox("Wert für VariablenTyp zu groß oder zu klein!", MsgBoxStyle.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Splits the low 8 bits into Result0 (bit 0) to Result7 (bit 7), each 0 or 1. For example, 5
    ''' gives Result0 = 1 and Result2 = 1 and the rest 0. Every output is written on each run, so
    ''' callers need not clear them. A negative input gives all zeros.
    ''' </summary>
    Sub conv_by2bi(ByVal ByteCode As Single, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0, Optional ByRef Result2 As Byte = 0, Optional ByRef Result3 As Byte = 0, Optional ByRef Result4 As Byte = 0, Optional ByRef Result5 As Byte = 0, Optional ByRef Result6 As Byte = 0, Optional ByRef Result7 As Byte = 0)

        'Zerlegen einer Eingangsgröße/Wertes in Eizelbits

        ''Eingang: Byte abzügl. HH -> nur die untere Component annehmen
        ''Ausgang: Byte auf Feld30 bis Feld37 als Ausganswert

        Dim div As Single
        Dim BinAzu, BinAzu1 As Single
        Dim StelleX As Integer

        BinAzu1 = ByteCode
        'Bit 7

        For StelleX = 7 To 0 Step (-1)
            'Suchen und Subtrahieren der Aktuelle Stelle In = Out!
            div = BinAzu1 / (2 ^ StelleX)

            'Setzen der Bits im Array Temp auf Feld30 -> Feld37
            If div >= 1 Then
                BinAzu1 = BinAzu1 - (2 ^ StelleX)

                If StelleX = 7 Then
                    Result7 = 1
                ElseIf StelleX = 6 Then
                    Result6 = 1
                ElseIf StelleX = 5 Then
                    Result5 = 1
                ElseIf StelleX = 4 Then
                    Result4 = 1
                ElseIf StelleX = 3 Then
                    Result3 = 1
                ElseIf StelleX = 2 Then
                    Result2 = 1
                ElseIf StelleX = 1 Then
                    Result1 = 1
                ElseIf StelleX = 0 Then
                    Result0 = 1
                End If
            ElseIf div < 1 Then
                BinAzu = BinAzu1 'sonderfall swap
                If StelleX = 7 Then
                    Result7 = 0
                ElseIf StelleX = 6 Then
                    Result6 = 0
                ElseIf StelleX = 5 Then
                    Result5 = 0
                ElseIf StelleX = 4 Then
                    Result4 = 0
                ElseIf StelleX = 3 Then
                    Result3 = 0
                ElseIf StelleX = 2 Then
                    Result2 = 0
                ElseIf StelleX = 1 Then
                    Result1 = 0
                ElseIf StelleX = 0 Then
                    Result0 = 0
                End If
            End If
        Next StelleX
    End Sub


    ''' <summary>
    ''' Splits into two bytes, Result0 the high byte and Result1 the low byte. For example, 300
    ''' gives 1 and 44. A negative input is taken as its 16-bit two's complement, so -2 gives 255 and 254.
    ''' </summary>
    Sub conv_in2by(ByVal IntCode As Single, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0)
        Dim div As Single
        Dim BinAzu, BinAzu1 As Single
        Dim StelleX As Integer

        'Reset !
        Result0 = 0 'HighByte
        Result1 = 0 'LowByte

        'Aus PelvavioUG.vba
        'Eingang: Double -> nur die untere Component annehmen
        'Ausgang: Double High & Lowbyte jeweils auf Feld30 bis Feld37 & Feld40 bis Feld47 als Ausganswert

        If IntCode < 0 Then IntCode = IntCode + 65536
        BinAzu1 = IntCode

        For StelleX = 15 To 0 Step (-1)

            'Suchen und Subtrahieren der Aktuelle Stelle In = Out!
            div = BinAzu1 / (2 ^ StelleX)

            'Setzen der Bits im Array Temp auf Feld30 -> Feld37
            If div >= 1 Then
                BinAzu1 = BinAzu1 - (2 ^ StelleX)

                'Bit 15 - 14
                If StelleX = 15 Then
                    Result0 = Result0 + 128
                ElseIf StelleX = 14 Then
                    Result0 = Result0 + 64

                    'Bit 13 - 12
                ElseIf StelleX = 13 Then
                    Result0 = Result0 + 32
                ElseIf StelleX = 12 Then
                    Result0 = Result0 + 16

                    'Bit 11 - 10
                ElseIf StelleX = 11 Then
                    Result0 = Result0 + 8
                ElseIf StelleX = 10 Then
                    Result0 = Result0 + 4

                    'Bit 9 - 8
                ElseIf StelleX = 9 Then
                    Result0 = Result0 + 2
                ElseIf StelleX = 8 Then
                    Result0 = Result0 + 1

                    'Bit 7 - 6
                ElseIf StelleX = 7 Then
                    Result1 = Result1 + 128
                ElseIf StelleX = 6 Then
                    Result1 = Result1 + 64

                    'Bit 5 - 4
                ElseIf StelleX = 5 Then
                    Result1 = Result1 + 32
                ElseIf StelleX = 4 Then
                    Result1 = Result1 + 16

                    'Bit 3 - 2
                ElseIf StelleX = 3 Then
                    Result1 = Result1 + 8
                ElseIf StelleX = 2 Then
                    Result1 = Result1 + 4

                    'Bit 1 - 0
                ElseIf StelleX = 1 Then
                    Result1 = Result1 + 2
                ElseIf StelleX = 0 Then
                    Result1 = Result1 + 1
                End If

            ElseIf div < 1 Then
                BinAzu = BinAzu1 'sonderfall swap
            End If

        Next StelleX
    End Sub

    ''' <summary>
    ''' Splits into four bytes, most significant first. For example, 70000 gives 0, 1, 17 and 112.
    ''' A negative input is taken as its 32-bit two's complement, so -2 gives 255, 255, 255 and 254.
    ''' </summary>
    Sub conv_di2by(ByVal IntCode As Double, Optional ByRef Result0 As Byte = 0, Optional ByRef Result1 As Byte = 0, Optional ByRef Result2 As Byte = 0, Optional ByRef Result3 As Byte = 0)

        'Aus PelvavioUG.vba
        'Eingang: Double -> nur die untere Component annehmen
        'Ausgang: Double High & Lowbyte jeweils auf Feld30 bis Feld37 & Feld40 bis Feld47 als Ausganswert
        '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
        'Reset !
        Result0 = 0
        Result1 = 0
        Result2 = 0
        Result3 = 0

        Dim div As Double
        Dim BinAzu, BinAzu1 As Double
        Dim StelleX As Integer

        '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
        If IntCode < 0 Then IntCode = IntCode + 4294967296.0
        BinAzu1 = IntCode

        For StelleX = 31 To 0 Step (-1)

            'Suchen und Subtrahieren der Aktuelle Stelle In = Out!
            div = BinAzu1 / (2 ^ StelleX)

            'Setzen der Bits im Array Temp auf Feld30 -> Feld37
            If div >= 1 Then
                BinAzu1 = BinAzu1 - (2 ^ StelleX)

                'die Kästchen in denen etwas passiert geht von 31 bis 0

                'Bit 31 - 30
                If StelleX = 31 Then
                    Result0 = Result0 + 128
                ElseIf StelleX = 30 Then
                    Result0 = Result0 + 64

                    'Bit 29 - 28
                ElseIf StelleX = 29 Then
                    Result0 = Result0 + 32
                ElseIf StelleX = 28 Then
                    Result0 = Result0 + 16

                    'Bit 27 - 26
                ElseIf StelleX = 27 Then
                    Result0 = Result0 + 8
                ElseIf StelleX = 26 Then
                    Result0 = Result0 + 4

                    'Bit 25 - 24
                ElseIf StelleX = 25 Then
                    Result0 = Result0 + 2
                ElseIf StelleX = 24 Then
                    Result0 = Result0 + 1

                    'Bit 23 - 22
                ElseIf StelleX = 23 Then
                    Result1 = Result1 + 128
                ElseIf StelleX = 22 Then
                    Result1 = Result1 + 64

                    'Bit 21 - 20
                ElseIf StelleX = 21 Then
                    Result1 = Result1 + 32
                ElseIf StelleX = 20 Then
                    Result1 = Result1 + 16

                    'Bit 19 - 18
                ElseIf StelleX = 19 Then
                    Result1 = Result1 + 8
                ElseIf StelleX = 18 Then
                    Result1 = Result1 + 4

                    'Bit 17 - 16
                ElseIf StelleX = 17 Then
                    Result1 = Result1 + 2
                ElseIf StelleX = 16 Then
                    Result1 = Result1 + 1

                    'Bit 15 - 14
                ElseIf StelleX = 15 Then
                    Result2 = Result2 + 128
                ElseIf StelleX = 14 Then
                    Result2 = Result2 + 64

                    'Bit 13 - 12
                ElseIf StelleX = 13 Then
                    Result2 = Result2 + 32
                ElseIf StelleX = 12 Then
                    Result2 = Result2 + 16

                    'Bit 11 - 10
                ElseIf StelleX = 11 Then
                    Result2 = Result2 + 8
                ElseIf StelleX = 10 Then
                    Result2 = Result2 + 4

                    'Bit 9 - 8
                ElseIf StelleX = 9 Then
                    Result2 = Result2 + 2
                ElseIf StelleX = 8 Then
                    Result2 = Result2 + 1

                    'Bit 7 - 6
                ElseIf StelleX = 7 Then
                    Result3 = Result3 + 128
                ElseIf StelleX = 6 Then
                    Result3 = Result3 + 64

                    'Bit 5 - 4
                ElseIf StelleX = 5 Then
                    Result3 = Result3 + 32
                ElseIf StelleX = 4 Then
                    Result3 = Result3 + 16

                    'Bit 3 - 2
                ElseIf StelleX = 3 Then
                    Result3 = Result3 + 8
                ElseIf StelleX = 2 Then
                    Result3 = Result3 + 4

                    'Bit 1 - 0
                ElseIf StelleX = 1 Then
                    Result3 = Result3 + 2
                ElseIf StelleX = 0 Then
                    Result3 = Result3 + 1
                End If

            ElseIf div < 1 Then
                BinAzu = BinAzu1 'sonderfall swap
            End If

        Next StelleX


    End Sub

    ''' <summary>
    ''' Splits milliseconds into hours, minutes, seconds and milliseconds by repeated subtraction.
    ''' For example, 3723456 gives 1, 2, 3 and 456. The counters are added to and never set, so
    ''' callers pass them in as 0. A negative input leaves the counters unchanged and gives a
    ''' negative Millisekunden.
    ''' </summary>
    Sub conv_time(ByVal Time_In_ms As Double, ByRef Stunden As Integer, ByRef Minuten As Integer, ByRef Sekunden As Integer, ByRef Millisekunden As Integer)

        Dim BinDiv As Double
        Dim TimeFin As Boolean
        Dim StelleX As Integer
        Dim F_Tmp As Double


        F_Tmp = Time_In_ms

        For StelleX = 3 To 0 Step (-1)

            ' Reset for each unit. Otherwise the flag left True by the hour loop would let the
            ' minute and second loops count at most once.
            TimeFin = False

            If StelleX = 3 Then 'Stunden

                Do
                    'Suchen und Subtrahieren der Aktuelle Stelle In = Out!
                    BinDiv = F_Tmp - 3600000.0!

                    If BinDiv >= 0 Then
                        F_Tmp = F_Tmp - 3600000.0!
                        Stunden = Stunden + 1
                    ElseIf BinDiv < 0 Then
                        BinDiv = F_Tmp
                        TimeFin = True
                    End If

                Loop Until TimeFin

            ElseIf StelleX = 2 Then 'Minuten

                Do
                    BinDiv = F_Tmp - (60 * 1000)

                    If BinDiv >= 0 Then
                        F_Tmp = F_Tmp - CLng((60 * 1000))
                        Minuten = Minuten + 1
                    ElseIf BinDiv < 0 Then
                        BinDiv = F_Tmp
                        TimeFin = True
                    End If

                Loop Until TimeFin

            ElseIf StelleX = 1 Then 'Sekunden

                Do
                    BinDiv = F_Tmp - 1000

                    If BinDiv >= 0 Then
                        F_Tmp = F_Tmp - 1000
                        Sekunden = Sekunden + 1
                    ElseIf BinDiv < 0 Then
                        BinDiv = F_Tmp
                        TimeFin = True
                    End If

                Loop Until TimeFin

            ElseIf StelleX = 0 Then 'Millisekunden
                ' CInt rounds any fractional remainder to the nearest whole number, with ties
                ' going to the even number.
                Millisekunden = CInt(F_Tmp)
            End If

        Next StelleX

    End Sub
#End Region
    ''' <summary>
    ''' Returns the folder of the given path, with a trailing "\", when any file path in it contains
    ''' ".tvl" in any letter case. Otherwise it returns "". ProjFileInfo is reset in both cases, and
    ''' OpenCSF runs even with "".
    ''' </summary>
    Function Check_Project(ByVal Fullpath_To_Check As String) As String
        Dim i As Integer
        Dim MyProjektfile As String = ""
        Dim MyRückgabe As String = ""
        Dim Splitter() As String

        'Projektinformationen zurücksetzen
        ProjFileInfo = New TVL_ProjectFile

        'Nach der Startpage suchen
        'zerlege passed argument
        Splitter = Path.GetFullPath(Fullpath_To_Check).Split("\"c, "/"c)
        'suchet in dir minus letzten split wert nach der .tvl
        If Splitter.Length >= 2 Then
            ' Rebuilds the path from every segment except the last, e.g. "C:\Proj\Start.tvl" gives
            ' "C:\Proj\".
            For i = 0 To (Splitter.Length - 2)
                MyProjektfile = MyProjektfile & Splitter(i) & "\"
            Next i

            If Directory.Exists(MyProjektfile) Then

                For Each file As String In Directory.GetFiles(MyProjektfile)
                    If InStr(LCase(file), ".tvl") > 0 Then
                        MyRückgabe = MyProjektfile
                    End If
                Next file
            End If

        End If

        'Color Sets übernehmen
        OpenCSF(MyRückgabe)

        Return MyRückgabe
    End Function

    ''' <summary>
    ''' Loads ColorSets.csf from the Pages subfolder and appends each complete set to ColorSets. The
    ''' list is not cleared here, so a second call adds the sets again. A missing file leaves
    ''' ColorSets unchanged.
    ''' </summary>
    Sub OpenCSF(ByVal MyProjectDirectory As String)

        Dim docXML As New XmlDocument()
        Dim i As Integer
        Dim Col As String = ""

        'Laden der ColorSet Datei
        If File.Exists(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf") Then

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' XMLDurchlauf only appends, so data left from an earlier load would be parsed again
            ' as colour sets.
            XMLstrFileData = "" 'Vorsichtshalber auf ""

            docXML.Load(MyProjectDirectory & SubDirectory.Pages & "ColorSets.csf")
            XMLDurchlauf(docXML.DocumentElement)

            Dim CurColorSet As ColorSetFile
            Dim CurLines() As String
            Dim CurTmp() As String
            Dim RGB_Tmp() As String

            ' Each line is "Key|=|Value" or a bare key. A bare "ColorSet" line starts a new set,
            ' and any other unknown key is ignored.
            CurLines = Split(XMLstrFileData, "<br>")
            CurColorSet = New ColorSetFile

            For i = 0 To CurLines.Length - 1

                'In ihre Einzelteile zerlegen
                CurTmp = Split(CurLines(i), "|=|")

                'Füllen des ColorSets
                If CurTmp(0) = "ColorSet" Then
                    'neues ColorSet
                    CurColorSet = New ColorSetFile

                ElseIf CurTmp(0) = "Name" And CurTmp.Length = 2 Then
                    CurColorSet.Name = CurTmp(1)
                    CurColorSet.Used = True

                ElseIf CurTmp(0) = "Border_01" And CurTmp.Length = 2 Then
                    ' CDbl parses with the current culture, so the decimal separator in the file
                    ' must match it.
                    CurColorSet.Border_01 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_02" And CurTmp.Length = 2 Then
                    CurColorSet.Border_02 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_03" And CurTmp.Length = 2 Then
                    CurColorSet.Border_03 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_04" And CurTmp.Length = 2 Then
                    CurColorSet.Border_04 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_05" And CurTmp.Length = 2 Then
                    CurColorSet.Border_05 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_06" And CurTmp.Length = 2 Then
                    CurColorSet.Border_06 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_07" And CurTmp.Length = 2 Then
                    CurColorSet.Border_07 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_08" And CurTmp.Length = 2 Then
                    CurColorSet.Border_08 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_09" And CurTmp.Length = 2 Then
                    CurColorSet.Border_09 = CDbl(CurTmp(1))

                ElseIf CurTmp(0) = "Border_10" And CurTmp.Length = 2 Then
                    CurColorSet.Border_10 = CDbl(CurTmp(1))


                ElseIf CurTmp(0) = "Color_01" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    ' The value is "A|R|G|B" with alpha first. It has four parts, each converted
                    ' implicitly to Integer and each within 0 to 255.
                    CurColorSet.Color_01 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_02" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_02 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_03" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_03 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_04" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_04 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_05" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_05 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_06" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_06 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_07" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_07 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_08" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_08 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_09" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_09 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_10" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_10 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_11" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_11 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_12" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_12 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_13" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_13 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_14" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_14 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_15" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_15 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_16" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_16 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_17" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_17 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_18" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_18 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                ElseIf CurTmp(0) = "Color_19" And CurTmp.Length = 2 Then
                    RGB_Tmp = Split(CurTmp(1), "|")
                    CurColorSet.Color_19 = FromArgb(RGB_Tmp(0), RGB_Tmp(1), RGB_Tmp(2), RGB_Tmp(3))

                    ' A set is stored only when its Color_19 line is read. Color_19 must therefore
                    ' be the last field of every set, and a set without it is never added. After
                    ' Add the list holds its own copy, so lines after Color_19 change only
                    ' CurColorSet and not the stored set.
                    ColorSets.Add(CurColorSet)
                End If

            Next i

            Windows.Forms.Cursor.Current = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Reads "Name=Definition" lines and appends one TagStruct per line to TagTable, named
    ''' "Prefix|Name" with PLC_ID = id. TagTable is not cleared. If the file is missing, the
    ''' FileStream constructor throws to the caller.
    ''' </summary>
    Sub CollectTags(ByVal VarFile As String, ByVal Prefix As String, ByVal id As Byte)
        Dim VarFile_Line As String
        Dim SplitterStart() As String

        Dim stream As New FileStream(VarFile, FileMode.Open, FileAccess.Read)

        Dim reader As New StreamReader(stream)

        'zuweißung der erste Stelle
        Dim Varsplitter() As String = New String(0) {}
        Dim StreamLength As Long = 0
        Dim LineIndex As Long = 0
        Dim VarLines() As String

        'Durchlauf kopieren
        VarLines = Split(Replace(reader.ReadToEnd, vbCr, ""), vbLf)
        reader.Close()

        ' After sorting, TagTable order follows the sorted line text instead of the file order.
        Array.Sort(VarLines)

        'Zuweißung des Array
        Varsplitter = New String(VarLines.Length) {}

        Dim MyNewTag As TagStruct
        For Each VarFile_Line In VarLines

            ' Empty lines and any line containing "(ALIASES)" are skipped.
            If InStr(VarFile_Line, "(ALIASES)") = 0 And VarFile_Line <> "" Then

                SplitterStart = Split(VarFile_Line, "=")

                ' A line with no "=" or with more than one "=" is dropped.
                If SplitterStart.Length = 2 Then

                    MyNewTag = New TagStruct
                    'kommt auf die Richtige StellenZahl an !
                    MyNewTag.PLC_ID = id
                    MyNewTag.TagName = Prefix & "|" & SplitterStart(0)
                    ' DeCrypt_Tag_Inat catches its own errors, so a tag with a bad definition is
                    ' still added with whatever fields were filled.
                    DeCrypt_Tag_Inat(SplitterStart(1), MyNewTag)
                    'in Datenablage (.TagName nötig) einfügen
                    TagTable.Add(MyNewTag)

                End If


            End If
        Next VarFile_Line

    End Sub

    ''' <summary>
    ''' Parses "Area,TypeAddress[.n]". "DB5,X12.3" gives Area "DB", AreaNumber 5, Tag_Typ "Boolean",
    ''' Tag_Adress 12 and Tag_Bit 3. "M,WORD20" gives Area "M", Tag_Typ "Word" and address 20. For
    ''' other types the number after the dot goes to Tag_Loop. Any exception, such as a missing
    ''' comma or a non-numeric address, is caught and leaves the fields set so far.
    ''' </summary>
    Sub DeCrypt_Tag_Inat(ByVal strInat As String, ByRef MyTableInsert As TagStruct)

        Try
            Dim Splitter() As String
            Splitter = Split(strInat, ",")


            'Area bestimmt
            If Left(Splitter(0), 2) = "DB" Then
                MyTableInsert.Tag_Area = "DB"
                ' Only DB carries an area number. M, E and A get none, and any other letter leaves
                ' Tag_Area unset.
                MyTableInsert.Tag_AreaNumber = CInt(Right(Splitter(0), Splitter(0).Length - 2))
            ElseIf Left(Splitter(0), 1) = "M" Then
                MyTableInsert.Tag_Area = "M"
            ElseIf Left(Splitter(0), 1) = "E" Then
                MyTableInsert.Tag_Area = "E"
            ElseIf Left(Splitter(0), 1) = "A" Then
                MyTableInsert.Tag_Area = "A"
            End If

            'Datentyp Bestimmung mit allem ...
            If InStr(Splitter(1), "BYTE") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Byte
                MyTableInsert.Tag_Typ = "Byte"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "BYTE", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "BYTE", ""))
                End If
            ElseIf InStr(Splitter(1), "WORD") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Word
                MyTableInsert.Tag_Typ = "Word"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "WORD", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "WORD", ""))
                End If
            ElseIf InStr(Splitter(1), "DWORD") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Loop, 32Bit: DWORD (DT) 1 bis DT 1000 Values <-> Folge Table!
                MyTableInsert.Tag_Typ = "DWord"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")

                    ' DT is tested before T because "DT" also contains "T"; the search starts after "DWORD",
                    ' whose D would make "DWORDT" look like "DT". Removing only the T
                    ' would leave "D" in the address, and CInt would throw.
                    If InStr(6, Splitter(1), "DT") > 0 Then
                        MyTableInsert.Tag_Format = "Date&Time"
                        MyTableInsert.Tag_Adress = CInt(Replace(Replace(Tmp(0), "DWORD", ""), "DT", ""))
                        MyTableInsert.Tag_Loop = CInt(Tmp(1))
                    ElseIf InStr(Splitter(1), "T") > 0 Then
                        MyTableInsert.Tag_Format = "Time"
                        MyTableInsert.Tag_Adress = CInt(Replace(Replace(Tmp(0), "DWORD", ""), "T", ""))
                        MyTableInsert.Tag_Loop = CInt(Tmp(1))
                    Else
                        MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "DWORD", ""))
                        MyTableInsert.Tag_Loop = CInt(Tmp(1))
                    End If
                Else

                    If InStr(6, Splitter(1), "DT") > 0 Then
                        MyTableInsert.Tag_Format = "Date&Time"
                        MyTableInsert.Tag_Adress = CInt(Replace(Replace(Splitter(1), "DWORD", ""), "DT", ""))
                    ElseIf InStr(Splitter(1), "T") > 0 Then
                        MyTableInsert.Tag_Format = "Time"
                        MyTableInsert.Tag_Adress = CInt(Replace(Replace(Splitter(1), "DWORD", ""), "T", ""))
                    Else
                        MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "DWORD", ""))
                    End If


                End If
            ElseIf InStr(Splitter(1), "INT") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Loop 16Bit MIT Vorzeichen prüfen		'"INT"
                MyTableInsert.Tag_Typ = "Integer"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "INT", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "INT", ""))
                End If
            ElseIf InStr(Splitter(1), "DINT") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Loop 32Bit MIT			 Vorzeichen prüfen		"DINT"
                MyTableInsert.Tag_Typ = "DInteger"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "DINT", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "DINT", ""))
                End If
            ElseIf InStr(Splitter(1), "STRING") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'String	"STRING"

                MyTableInsert.Tag_Typ = "String"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "STRING", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "STRING", ""))
                End If
            ElseIf InStr(Splitter(1), "S") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'String	"S"

                MyTableInsert.Tag_Typ = "String"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "S", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "S", ""))
                End If
            ElseIf InStr(Splitter(1), "CHAR") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Loop Char 8BIT
                MyTableInsert.Tag_Typ = "Char"

                'gib es werte für Tag_Adress, Tag_Loop
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "CHAR", ""))
                    MyTableInsert.Tag_Loop = CInt(Tmp(1))
                Else
                    MyTableInsert.Tag_Adress = CInt(Replace(Splitter(1), "CHAR", ""))
                End If
            ElseIf InStr(Splitter(1), "X") = 1 Then
                '+-+-+-+-+-+-+-+--+-+-+-+--+-+--+-+-+-++-++-+-+-+-+-+-++-+-++-+-+-++-+-+-+-+-+-+-+-++-++-+-+-+-+-+-+-++-+-++-+-+-+-+-+-+-+-++-+-+-+-++-+-+-+-
                'Bit	"X"
                MyTableInsert.Tag_Typ = "Boolean"

                'gib es werte für Tag_Adress, Tag_Bit
                If InStr(Splitter(1), ".") > 0 Then
                    Dim Tmp() As String
                    Tmp = Split(Splitter(1), ".")
                    MyTableInsert.Tag_Adress = CInt(Replace(Tmp(0), "X", ""))
                    ' Tag_Bit is a Byte, so a bit number above 255 throws and is caught.
                    MyTableInsert.Tag_Bit = CInt(Tmp(1))
                End If

            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Flattens the child elements into XMLstrFileData as lines separated by "&lt;br&gt;". An
    ''' element with text becomes "Name|=|text". An element that only holds elements becomes a bare
    ''' "Name" line, written when the next element starts. The element passed in is never written
    ''' itself. Example: a root holding &lt;ColorSet&gt;&lt;Name&gt;A&lt;/Name&gt;&lt;/ColorSet&gt;
    ''' gives "ColorSet&lt;br&gt;Name|=|A&lt;br&gt;".
    ''' </summary>
    Sub XMLDurchlauf(ByVal xmlElement As XmlElement)
        Dim i As Integer
        Dim node As XmlNode

        For i = 0 To xmlElement.ChildNodes.Count - 1

            node = xmlElement.ChildNodes.Item(i)

            If node.NodeType = XmlNodeType.Element Then
                ' The pending name stays in the module-level verz until a text node or a following
                ' element consumes it, so it carries across recursion levels.
                If verz <> "" Then
                    XMLstrFileData = XMLstrFileData & verz & "<br>"
                End If
                verz = xmlElement.ChildNodes.Item(i).Name

                XMLDurchlauf(xmlElement.ChildNodes.Item(i))
            ElseIf node.NodeType = XmlNodeType.Text Then

                XMLstrFileData = XMLstrFileData & verz & "|=|" & node.Value & "<br>"
                ' Clearing verz marks the name as consumed, so the next element does not write it
                ' again as a bare line.
                verz = ""

            End If

            node = Nothing
        Next i
    End Sub

    ''' <summary>
    ''' Decodes an image from strfile. A bis of 0 means the end of the file. Returns Nothing for an
    ''' empty path and when reading or decoding fails. A missing file throws from the FileStream
    ''' constructor, which is outside the Try. Puffer is module-level and is replaced on each call.
    ''' </summary>
    Function bildanzeigen(ByVal strfile As String, ByVal von As Long, ByVal bis As Long) As System.Drawing.Image

        Dim IFileStream As FileStream
        Dim bildn As Bitmap

        'Prüfen auf Existenz, notwendig
        If strfile = "" Then Return Nothing

        IFileStream = New FileStream(strfile, FileMode.Open, FileAccess.Read)

        Try
            'damit die Funktion auch als Anzeige verwendet werden kann.
            If bis = 0 Then
                bis = IFileStream.Length
            End If

            ReDim Puffer(bis - von - 1)

            IFileStream.Read(Puffer, von, bis - von - 1)

            ' The MemoryStream stays open because a Bitmap created from a stream needs that stream
            ' for the Bitmap's lifetime.
            bildn = New Bitmap(New MemoryStream(Puffer))

            IFileStream.Close()

            Return bildn

        Catch ex As Exception
            IFileStream.Close()
        Finally
            IFileStream.Close()
        End Try

        bildn = Nothing
    End Function

    ''' <summary>
    ''' Clamps to [Min, Max]. Text that is not an Int32, such as empty text, letters, decimals or
    ''' values outside the Int32 range, gives Ersatz unclamped. With Min 0 and Max 100: "150" gives
    ''' 100, "-3" gives 0 and "x" gives Ersatz.
    ''' </summary>
    Function Txt_Check_Int(ByVal Text As String, ByVal Min As Integer, _
    ByVal Max As Integer, ByVal Ersatz As Integer) As Integer
        Try

            If Convert.ToInt32(Text) > Max Then
                Return Max
            ElseIf Convert.ToInt32(Text) < Min Then
                Return Min
            Else
                Return Convert.ToInt32(Text)
            End If

        Catch
            'Mit If OK abfangen sonst Programmabbruch
            Return Ersatz
        End Try

    End Function
    ''' <summary>
    ''' Returns text, not a number. Parsing and the returned text follow the current culture, e.g.
    ''' "007,50" comes back as "7,5" under a comma culture. Empty text makes Mid throw and gives
    ''' Ersatz.
    ''' </summary>
    Function Txt_Check_Dbl(ByVal Text As String, ByVal Min As Double, _
        ByVal Max As Double, ByVal Ersatz As Double) As String
        Try

            'Eingabe endet auf Komma: unverändert zurückgeben
            If Mid(Text, Text.Length, 1) = "," Then
                Return Text
            End If

            If Convert.ToDouble(Text) > Max Then
                Return CStr(Max)
            ElseIf Convert.ToDouble(Text) < Min Then
                Return CStr(Min)
            Else
                Return CStr(Convert.ToDouble(Text))
            End If

        Catch
            'Mit If OK abfangen sonst Programmabbruch
            Return CStr(Ersatz)
        End Try

    End Function

    ''' <summary>
    ''' Auswertung von KeyLock und WinBlock aus der Projektdatei
    ''' </summary>
    ''' <remarks></remarks>
    Sub GS_LoadRoutine()
        Dim makroArray() As String

        'String prozessieren!
        If ProjFileInfo.KeyLock <> "" Then
            makroArray = Split(ProjFileInfo.KeyLock, ";")
            If makroArray(0) = "1" Then KeyCheck.Alt_Tab = True Else KeyCheck.Alt_Tab = False
            If makroArray(1) = "1" Then KeyCheck.Alt_F4 = True Else KeyCheck.Alt_F4 = False
            If makroArray(2) = "1" Then KeyCheck.Alt_Esc = True Else KeyCheck.Alt_Esc = False
            If makroArray(3) = "1" Then KeyCheck.Str_Esc = True Else KeyCheck.Str_Esc = False
            If makroArray(4) = "1" Then KeyCheck.Str_Alt_Entf = True Else KeyCheck.Str_Alt_Entf = False
            If makroArray(5) = "1" Then KeyCheck.Win = True Else KeyCheck.Win = False
        End If


        '=================================
        'Windows Block
        If ProjFileInfo.WinBlock <> "" Then
            makroArray = Split(ProjFileInfo.WinBlock, ";")

            If makroArray(0) = "1" Then WinCheck.Taskbar = True Else WinCheck.Taskbar = False
            If makroArray(1) = "1" Then WinCheck.Taskman = True Else WinCheck.Taskman = False
        End If

    End Sub

    Public LND_Info As String
    Public LND_Level As String

    ''' <summary>
    ''' Art des Objekts einer gelesenen Variable (Tag_ReadWrite_Struct.Obj_Typ)
    ''' </summary>
    Enum ObjektTypIO As Byte
        Label
        Eingabe
        Button
    End Enum

    ''' <summary>
    ''' Eigenschaft des Objekts, die eine gelesene Variable steuert (Tag_ReadWrite_Struct.Obj_Pos)
    ''' </summary>
    Enum ObjectPosition As Byte
        Tag
        Beschreibung
        Visibility
        Backcolor
        Forecolor
        Wert
    End Enum

    ''' <summary>
    ''' Der erste freie Platz (gleich Nothing) von 0 bis 999, wie NextFreeIndex des Editors mit Type 0;
    ''' ein Fehler an einem Platz (hinter dem Ende des Arrays) wird übergangen, ohne freien Platz 0.
    ''' </summary>
    Public Function NextFreeIndex(ByVal Index As Array) As Integer
        For cnt As Integer = 0 To 999
            Try
                If Index(cnt) = Nothing Then Return cnt
            Catch
            End Try
        Next
    End Function

End Module
