#Region "Modul-Beschreibung..."

'#######################################################################################
'#                                                                          -Modul-Name:
'#                                                                        Groundmodule.vb
'#                                                                          -Beschreibung:
'#             Dieses Modul (Groundmodule.vb) Enthält die Kerndeklarationen
'#             und Listen der Benötigten Globalen Varibalen und Objekte mit ergänzenden
'#             Strukturdeklarationen.
'#######################################################################################

#End Region

Module GroundModul

    '-Array für ShockwaveImage & Visuelement-LoadTask
    Structure TVL_ProjectFile
        Dim VisuName$
        Dim Creator$
        Dim Resolution$
        Dim Fullscreen$
        Dim StartPage$
        Dim SoftKey$
    End Structure

    '-Arrays für ShockwaveImage & Visuelement-LoadTask
    Structure Page_Settings
        Dim PageName$
        Dim PageColor As System.Drawing.Color
        Dim PageWidth&
        Dim PageHeight&
        Dim BackgroundImage$
        Dim BackgroundImageLayout As Byte
        Dim BackgroundSound$
        Dim BackgroundSoundAttrib As Byte
    End Structure

    '-Arrays für ShockwaveImage & Visuelement-LoadTask
    Structure MainDirs
        Dim Archives$  'Projekt-Dateien
        Dim Graphics$  'Grafik-Dateien
        Dim Pages$     'Pages (Seiten)
        Dim Recipes$   'Rezept-Dateien
        Dim Sounds$    'Sound-Dateien
        Dim Tags$      'Tag-Tabellen
    End Structure

    '-Arrays für Element-LoadTask
    Structure PosHeight
        Dim Top%
        Dim Left%
        Dim Height%
        Dim Width%
    End Structure

    Structure ColorSetFile
        'Steuerdaten...
        Dim Name$
        Dim Used As Boolean
        Dim Deleted As Boolean

        'Grenzwerte...
        Dim Border_01#
        Dim Border_02#
        Dim Border_03#
        Dim Border_04#
        Dim Border_05#
        Dim Border_06#
        Dim Border_07#
        Dim Border_08#
        Dim Border_09#
        Dim Border_10#

        'Farben...
        Dim Color_01 As System.Drawing.Color 'Hintergrund
        Dim Color_02 As System.Drawing.Color 'Standard
        Dim Color_03 As System.Drawing.Color 'Bargraph
        Dim Color_04 As System.Drawing.Color 'Text
        Dim Color_05 As System.Drawing.Color 'Kreisdiagramm
        Dim Color_06 As System.Drawing.Color 'Rahmen
        Dim Color_07 As System.Drawing.Color 'Optional
        Dim Color_08 As System.Drawing.Color 'Optional
        Dim Color_09 As System.Drawing.Color 'Optional
        Dim Color_10 As System.Drawing.Color 'Optional
        Dim Color_11 As System.Drawing.Color 'Optional
        Dim Color_12 As System.Drawing.Color 'Optional
        Dim Color_13 As System.Drawing.Color 'Optional
        Dim Color_14 As System.Drawing.Color 'Optional
        Dim Color_15 As System.Drawing.Color 'Optional
        Dim Color_16 As System.Drawing.Color 'Optional
        Dim Color_17 As System.Drawing.Color 'Optional
        Dim Color_18 As System.Drawing.Color 'Optional
        Dim Color_19 As System.Drawing.Color 'Optional
    End Structure

    'Konstanten
    Public Const DUMMY = "DUMMY"

    'TnTron
    Public TnTron As String = Command() '-> Auf-API Parameter aus Libary

    'Globale Variabeln & Objekte
    Public SubDirectory As MainDirs
    Public connected As Boolean
    Public shoutout, sso As Object
    Public sea As System.EventArgs
    Public BCV_Ergebniss As String
    Public fcp_ausgabe As Single
    Public TBBB_Ausgang, TBBC_Ausgang, TBBD_Ausgang, TBBE_Ausgang As Single
    Public TBBA_Ausgang As Integer
    Public NumTCheck As Integer '-Zähler für Time Bull's Eye im NumerikElement

    '-Gemeinsame Variabeln weiterer Elemente
    Public Betriebsart As Integer                       '-[Schalter,Taster,Melder]
    Public SndStatus As Byte                            '-Sound: [Off=0,Loop=1,On=2]
    ''' <summary>
    ''' Filled by bildanzeigen; its size and content change with every image loaded.
    ''' </summary>
    Public Puffer() As Byte                             '-Puffer Variable (Elementübergreifend)
    Public ReadCancel As Boolean                        '-Lesevorgang abbrechen
    Public KeyLock As String                            '-Tasten- und Schalterverriegelung
    Public WinBlock As String                           '-Systemeinschränkungen


    '-Simulirtes Erzwingen eines Bezugfensters, was dann eingebettet werden kann...
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer

    'Funktion zum Anzeigen von Bilddatei.(JPG,GIF,BMP) ab und bis
    Public Function bildanzeigen(ByVal strfile As String, ByVal von As Long, ByVal bis As Long) As System.Drawing.Image

        ' Returns the image held in bytes von..bis of strfile, or Nothing for an empty name or any
        ' failure. The bytes pass through the shared Puffer, so every call replaces what the last
        ' one left there.
        Dim filein As System.IO.FileStream = Nothing

        'Prüfen ob Parameter in Ordnung sind.
        If strfile = "" Then Return Nothing

        'Bildeinlesen und ausgabe
        Try
            filein = New System.IO.FileStream(strfile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' bis = 0 stands for the end of the file. For example, a 1000-byte file with von = 0
            ' gives a 1000-byte buffer and a read count of 1000.
            If bis = 0 Then bis = filein.Length
            ReDim Puffer(CInt(bis - von - 1))
            filein.Read(Puffer, CInt(von), CInt(bis - von))
            ' The MemoryStream stays open, because a Bitmap built from a stream needs that stream
            ' for as long as the image lives.
            Dim tmp As New System.Drawing.Bitmap(New System.IO.MemoryStream(Puffer))
            filein.Close()
            Return tmp
        Catch ex As Exception
            ' filein is still Nothing when the open itself failed, so Close gets its own Try.
            Try
                filein.Close()
            Catch
            End Try
        End Try

        'Abbruchfall
        Return Nothing

    End Function

    'Sub-Routine für Tasten- und Schalterverriegelung (saben)
    Public Sub GS_SaveRoutine()

        '-KeyLock-String muss komplett neu geladen werden, da Positionsabhängigkeit...
        'Wurde alles so eingelesen ist die Methode 3mal so schnell, wie die Optimierungsmuster...!
        If Form1.CheckBox1.Checked Then KeyLock = "1" Else KeyLock = "0"
        ' KeyLock is positional: field n belongs to CheckBox n, six fields joined by ";". For
        ' example, boxes 1 and 4 checked give "1;0;0;1;0;0". GS_LoadRoutine reads the fields back
        ' by index, so order and count must match on both sides.
        If Form1.CheckBox2.Checked Then KeyLock += ";1" Else KeyLock += ";0"
        If Form1.CheckBox3.Checked Then KeyLock += ";1" Else KeyLock += ";0"
        If Form1.CheckBox4.Checked Then KeyLock += ";1" Else KeyLock += ";0"
        If Form1.CheckBox5.Checked Then KeyLock += ";1" Else KeyLock += ";0"
        If Form1.CheckBox6.Checked Then KeyLock += ";1" Else KeyLock += ";0"

        'Winclock-String
        If Form1.CheckBox10.Checked Then WinBlock = "1" Else WinBlock = "0"
        ' WinBlock follows the same rule with two fields: CheckBox10, then CheckBox11.
        If Form1.CheckBox11.Checked Then WinBlock += ";1" Else WinBlock += ";0"

    End Sub

    'Sub-Routine für Tasten- und Schalterverriegelung (laden)
    Public Sub GS_LoadRoutine()

        'Teiler...
        Dim Value() As String

        '-KeyLock-String 
        '-> 1;0;0;1;0;1 (  F2  ->  F1  )
        If KeyLock <> "" Then
            ' An empty KeyLock leaves the boxes as they are. A non-empty one needs at least six
            ' fields, or Value(5) throws. Any field other than "1" unchecks its box.
            Value = Split(KeyLock, ";")
            If Value(0) = "1" Then Form1.CheckBox1.Checked = True Else Form1.CheckBox1.Checked = False
            If Value(1) = "1" Then Form1.CheckBox2.Checked = True Else Form1.CheckBox2.Checked = False
            If Value(2) = "1" Then Form1.CheckBox3.Checked = True Else Form1.CheckBox3.Checked = False
            If Value(3) = "1" Then Form1.CheckBox4.Checked = True Else Form1.CheckBox4.Checked = False
            If Value(4) = "1" Then Form1.CheckBox5.Checked = True Else Form1.CheckBox5.Checked = False
            If Value(5) = "1" Then Form1.CheckBox6.Checked = True Else Form1.CheckBox6.Checked = False
        End If

        'Winclock-String
        '-> 1;0;0;1;0;1 (  F2  ->  F1  )
        If WinBlock <> "" Then
            ' Needs at least two fields. An empty WinBlock leaves both boxes untouched.
            Value = Split(WinBlock, ";")
            If Value(0) = "1" Then Form1.CheckBox10.Checked = True Else Form1.CheckBox10.Checked = False
            If Value(1) = "1" Then Form1.CheckBox11.Checked = True Else Form1.CheckBox11.Checked = False
        End If

    End Sub

#Region "Sub-Routines für TextBox-Konverter"

    'Sub TextBoxConverter für A
    Public Sub TB_Block_A(ByVal Eingang As String)

        ' Comparing the string with 100 converts it to a number at run time. Text that is no
        ' number throws and leaves -1. Convert.ToInt32 of a string takes only whole-number text,
        ' so fractional input also ends at -1.
        Try
            'Schale unterteilung bis +100
            If Eingang > 100 Then TBBA_Ausgang = 100 : Exit Sub
            If Eingang < 0 Then TBBA_Ausgang = 0 : Exit Sub
            TBBA_Ausgang = Convert.ToInt32(Eingang)

        Catch
            'Eingabefehler
            TBBA_Ausgang = -1
        End Try

    End Sub

    'Sub TextBoxConverter für B
    Public Sub TB_Block_B(ByVal Eingang As String)

        ' ConstFlag = 1 marks input that ends in ",". The comma is cut off before the number is
        ' read.
        Dim ConstFlag As Integer

        ' Empty input makes Mid throw, since its start becomes 0. Like any unreadable text, it
        ' ends in the catch with -1.
        Try

            'ConstFlag Prüfung
            If Mid(Eingang, Len(Eingang), 1) = "," Then

                'Zusatzübergabe für Konstantenfestlegung
                TBBB_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                ' Bounds are checked on the tenfold value, so 6000 stands for 600.0. In the
                ' one-line Ifs below, every statement after Then runs only when the condition
                ' holds, Exit Sub included. So the upper clamp returns 600 and the lower one 0.
                TBBB_Ausgang = TBBB_Ausgang * 10
                ConstFlag = 1

            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                'keine Zusatzübergabe grundzustand...
                TBBB_Ausgang = Convert.ToInt32(Eingang * 10)

            End If

            'oberer Schranken check
            If TBBB_Ausgang > 6000 Then TBBB_Ausgang = 6000 : TBBB_Ausgang /= 10 : Exit Sub

            'untere Schranken check
            If TBBB_Ausgang < 0 Then TBBB_Ausgang = 0 : Exit Sub

            'ConstFlag Auswertung
            If ConstFlag = 1 Then TBBB_Ausgang = CSng(Eingang) : Exit Sub 'auf Grundform und weiter
            ' Without the flag the value is rounded to one decimal by Convert.ToInt32, which
            ' rounds halves to even. For example "12.34" gives 123.4, then 123, then 12.3, while
            ' "12.25" gives 122.5, then 122, then 12.2.
            If ConstFlag = 0 Then TBBB_Ausgang /= 10 : Exit Sub

        Catch
            'Eingabefehler
            TBBB_Ausgang = -1
        End Try

    End Sub

    'Sub TextBoxConverter für C
    Public Sub TB_Block_C(ByVal Eingang As String)

        ' Same rules as TB_Block_B with an upper bound of 9999, which stands for 999.9. Errors
        ' give -1.
        Dim ConstFlag As Integer

        Try

            'ConstFlag Prüfung
            If Mid(Eingang, Len(Eingang), 1) = "," Then

                'Zusatzübergabe für Konstantenfestlegung
                TBBC_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBC_Ausgang = TBBC_Ausgang * 10
                ConstFlag = 1

            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                'keine Zusatzübergabe grundzustand...
                TBBC_Ausgang = Convert.ToInt32(Eingang * 10)

            End If

            'oberer Schranken check
            If TBBC_Ausgang > 9999 Then TBBC_Ausgang = 9999 : TBBC_Ausgang /= 10 : Exit Sub

            'untere Schranken check
            If TBBC_Ausgang < 0 Then TBBC_Ausgang = 0 : Exit Sub

            'ConstFlag Auswertung
            If ConstFlag = 1 Then TBBC_Ausgang = CSng(Eingang) : Exit Sub 'auf Grundform und weiter
            If ConstFlag = 0 Then TBBC_Ausgang /= 10 : Exit Sub

        Catch
            'Eingabefehler
            TBBC_Ausgang = -1
        End Try

    End Sub

    'Sub TextBoxConverter für D
    Public Sub TB_Block_D(ByVal Eingang As String)

        ' Same rules as TB_Block_B with bounds 100 and -100 on the tenfold value. The clamps
        ' return 10.0 and -10.0. Errors give -99, because -1 lies inside this block's range.
        Dim ConstFlag As Integer

        Try

            'ConstFlag Prüfung
            If Mid(Eingang, Len(Eingang), 1) = "," Then

                'Zusatzübergabe für Konstantenfestlegung
                TBBD_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBD_Ausgang = TBBD_Ausgang * 10
                ConstFlag = 1

            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                'keine Zusatzübergabe grundzustand...
                TBBD_Ausgang = Convert.ToInt32(Eingang * 10)

            End If

            'oberer Schranken check
            If TBBD_Ausgang > 100 Then TBBD_Ausgang = 100 : TBBD_Ausgang /= 10 : Exit Sub

            'untere Schranken check
            If TBBD_Ausgang < -100 Then TBBD_Ausgang = -100 : TBBD_Ausgang /= 10 : Exit Sub

            'ConstFlag Auswertung
            If ConstFlag = 1 Then TBBD_Ausgang = CSng(Eingang) : Exit Sub 'auf Grundform und weiter
            If ConstFlag = 0 Then TBBD_Ausgang /= 10 : Exit Sub

        Catch
            'Eingabefehler
            TBBD_Ausgang = -99
        End Try

    End Sub

    'Sub TextBoxConverter für E
    Public Sub TB_Block_E(ByVal Eingang As String)

        ' Same rules as TB_Block_B with an upper bound of 200, which stands for 20.0. Errors give
        ' -99.
        Dim ConstFlag As Integer

        Try

            'ConstFlag Prüfung
            If Mid(Eingang, Len(Eingang), 1) = "," Then

                'Zusatzübergabe für Konstantenfestlegung
                TBBE_Ausgang = CSng(Mid(Eingang, 1, Len(Eingang) - 1))
                TBBE_Ausgang = TBBE_Ausgang * 10
                ConstFlag = 1

            ElseIf Mid(Eingang, Len(Eingang), 1) <> "," Then
                'keine Zusatzübergabe grundzustand...
                TBBE_Ausgang = Convert.ToInt32(Eingang * 10)

            End If

            'oberer Schranken check
            If TBBE_Ausgang > 200 Then TBBE_Ausgang = 200 : TBBE_Ausgang /= 10 : Exit Sub

            'untere Schranken check
            If TBBE_Ausgang < 0 Then TBBE_Ausgang = 0 : Exit Sub

            'ConstFlag Auswertung
            If ConstFlag = 1 Then TBBE_Ausgang = CSng(Eingang) : Exit Sub 'auf Grundform und weiter
            If ConstFlag = 0 Then TBBE_Ausgang /= 10 : Exit Sub

        Catch
            'Eingabefehler
            TBBE_Ausgang = -99
        End Try

    End Sub

#End Region

    '-BinaryConverter gibt einen Single-Wert als Reellen Wert aus einer Binärsequenz zurück
    Public Sub BinaryConverter(ByVal SingleToBinary As Single)

        'RealResult
        Dim RealResult#

        'Variable Bytes....
        Dim BCV_Single_Divisor As Single
        ' Reads the Single as a 32-bit IEEE single bit pattern and writes the decoded value, with
        ' one decimal place, to BCV_Ergebniss. For example 1086324736 has biased exponent 129 and
        ' fraction 0.5, so (1 + 0.5) * 2^2 gives "6.0".
        Dim BCV_SingleToBinary As Single
        Dim BCV_Sign As Boolean        '-Bitwert
        Dim BCV_Exponent As Single     '-Exponent E und Mantille
        Dim BCV_Mantisse As Single
        Dim BCV_OneBeforeComma As Boolean  'Vor dem Komma „1“ ausgeben...

        'Zählvariabel....
        Dim BCV_Divisor As Single

        'Abbruchbedingung
        If SingleToBinary = 0 Then BCV_Ergebniss = Format$(0, "0.0") : Exit Sub
        'Format ( 1.bit = Sign, 2.bit-9.bit = Exponent, 10.bit-31.bit = Mant

        'Umrechnung von * Einsenordnung
        BCV_SingleToBinary = SingleToBinary
        ' A negative input is a pattern with the sign bit set, read as a signed 32-bit number.
        ' Adding 2^32 gives its unsigned value, so -1 becomes 4294967295.
        If BCV_SingleToBinary < 0 Then BCV_SingleToBinary += 2 ^ 32

        'Sign (Vorzeichen)
        For BCV_Divisor = 31 To 0 Step -1

            'Sign kann nicht berechnet werden, alle bits Prüfen!
            BCV_Single_Divisor = BCV_SingleToBinary - 2 ^ BCV_Divisor
            ' Inside this loop BCV_Sign only tells whether the current bit is set.
            If BCV_Single_Divisor < 0 Then BCV_Sign = False
            If BCV_Single_Divisor >= 0 Then BCV_SingleToBinary -= 2 ^ BCV_Divisor : BCV_Sign = True

            'Summen-Bildung...
            If BCV_Divisor = 31 Then
                ' Bit 31 is the sign, and bits 30..23 give the biased exponent 0..255.
                If BCV_Sign Then BCV_OneBeforeComma = True
            ElseIf BCV_Divisor > 22 Then
                If BCV_Sign Then BCV_Exponent += 2 ^ (BCV_Divisor - 23)
            Else
                ' The power works out to Divisor - 23, so bit 22 adds 2^-1 and bit 0 adds 2^-23 to
                ' the fraction.
                If BCV_Sign Then BCV_Mantisse += 2 ^ (23 - BCV_Divisor - (2 * (23 - BCV_Divisor)))
            End If

        Next BCV_Divisor

        'RealResult Bildungsabfangung....
        If BCV_Mantisse = 0 Then
            ' A zero fraction with exponent 0 means zero, and with exponent 255 infinity.
            ' "Unendlich" carries no sign.
            If BCV_Exponent = 0 Then BCV_Ergebniss = Format$(0, "0.0") : Exit Sub
            If BCV_Exponent = 255 Then BCV_Ergebniss = "Unendlich" : Exit Sub
        End If

        'RealResult
        RealResult = (1 + BCV_Mantisse) * (2 ^ (BCV_Exponent - 127))

        'Vorzeichen setzen bei (-)
        If BCV_OneBeforeComma = True Then RealResult = RealResult - (2 * RealResult)

        'Ergebnissausgabe
        BCV_Ergebniss = Format$(RealResult, "0.0")

    End Sub

    '-FloatKonverter konvertiert einen Single-Wert in eine Binärsequenz
    Public Sub FloatKonverter(ByVal fcp_toconv As String)

        ' Counterpart of BinaryConverter: turns number text into its IEEE single bit pattern,
        ' stored in fcp_ausgabe. For example "6" gives 1086324736.
        Dim fcp_zahler#, fcp_basis#, fcp_mantisse#, fcp_iterator#, fcp_exponent#, fcp_divident#, fcp_dividentm#, fcp_bitblock23#, fcp_bitblockm23#
        Dim fcp_overflow As Boolean
        Dim fcp_ergebnis#

        Try

            'Früher Abbruch des Usersubs....
            fcp_ausgabe = 0
            ' fcp_ausgabe is reset first, so each early exit below leaves 0.
            fcp_ergebnis = 0
            If fcp_toconv = "" Then Exit Sub
            If fcp_toconv = "-" Then Exit Sub
            If fcp_toconv = "+" Then Exit Sub
            ' Comparing the text with 0 converts it. Text that is no number throws, shows the
            ' message in the catch and leaves 0.
            If fcp_toconv = 0 Then fcp_ausgabe = 0 : Exit Sub

            '-positve Zahl umwandeln (Exakt wie ich das Handschriftlich machen würde)
            If fcp_toconv < 0 Then
                ' The sign bit is set here and the value is made positive. At the end 2^32 is
                ' taken off again, so the result is the signed 32-bit reading of the pattern, the
                ' form BinaryConverter expects.
                fcp_overflow = True
                fcp_ergebnis += 2 ^ 31
                fcp_toconv -= fcp_toconv * 2
            End If

            'Ich prüfe jeden Exponent ob die selbe Zahl raus kommt und Broche dort ab...
            '-> evtl. 2.im Format, aber nicht vorhanden...
            '-> Evtl. Stellenverschiebung der Zahl? (2er aufzählung)
            For fcp_iterator = 1 To 254
                ' Searches the biased exponent 1..254 for which the value divided by 2^(exponent -
                ' 127) lies in [1, 2). For 6 that is 129, with mantissa 1.5.
                fcp_exponent = fcp_iterator - 127
                fcp_divident = 2 ^ fcp_exponent
                fcp_mantisse = fcp_toconv / fcp_divident
                If 1 <= fcp_mantisse AndAlso fcp_mantisse < 2 Then Exit For
            Next


            If fcp_mantisse < 1 AndAlso fcp_mantisse >= 2 Then
                'Die Zahl ist (falls obere schleife kein Ergebniss liefert) wahrscheinlich "0"
                fcp_ergebnis = 0
                Exit Sub
            End If

            '### Exponent (Binärbit ausgabe) ###
            fcp_basis = fcp_mantisse - 1
            ' Writes the biased exponent into bits 30..23 by halving 256 each step. fcp_iterator
            ' is used up as the remainder, so it no longer holds the exponent after this loop.
            fcp_dividentm = 256
            For fcp_zahler = 30 To 23 Step -1
                fcp_dividentm = fcp_dividentm / 2
                If fcp_iterator / fcp_dividentm >= 1 Then
                    fcp_iterator = fcp_iterator - fcp_dividentm
                    fcp_ergebnis += 2 ^ fcp_zahler
                End If
            Next

            '### Mantisse (Binärbit ausgabe) ###
            For fcp_bitblockm23 = -1 To -23 Step -1
                ' The fraction 2^-1 goes to bit 22 and 2^-23 to bit 0. For 6 the 0.5 sets bit 22,
                ' giving 2^30 + 2^23 + 2^22.
                fcp_bitblock23 = 23 + fcp_bitblockm23
                If fcp_basis / (2 ^ fcp_bitblockm23) >= 1 Then
                    fcp_basis = fcp_basis - 2 ^ fcp_bitblockm23
                    fcp_ergebnis += 2 ^ fcp_bitblock23
                End If
            Next

            '### Sign (Binärbit ausgabe) ###
            If fcp_overflow = True Then fcp_ergebnis -= 2 ^ 32

            'Ausgabe
            fcp_ausgabe = CSng(fcp_ergebnis)

        Catch
            shoutout = MsgBox("Wert für VariablenTyp zu groß oder zu klein!", MsgBoxStyle.Information, Nothing)
        End Try

    End Sub

    '---------- Analog & Digital Class's (Binary Converter Only Area)---------

    ' '### Bit2Byte ###
    ' '-> Kann auch Ganze Bits ohne Übergabe einfach nachrechnen...

    'Übergibt Byte-Code und Formatiert das Ergebniss als Binärcode
    Public Sub conv_by2bi(ByVal ByteCode As Single, Optional ByRef Result0 As Byte = False, Optional ByRef Result1 As Byte = False, Optional ByRef Result2 As Byte = False, Optional ByRef Result3 As Byte = False, Optional ByRef Result4 As Byte = False, Optional ByRef Result5 As Byte = False, Optional ByRef Result6 As Byte = False, Optional ByRef Result7 As Byte = False)

        'dim....
        Dim b2b_iterator As Single
        ' Splits a value 0..255 into bits, with Result7 the highest. Every ResultN is set on each
        ' call. For example 5 sets Result0 and Result2 to 1.
        Dim b2b_zwispei As Single
        Dim b2b_revieter As Integer

        'Bit2Byte Bildung.....
        b2b_zwispei = ByteCode
        For b2b_revieter = 7 To 0 Step -1
            b2b_iterator = b2b_zwispei / (2 ^ b2b_revieter)
            If b2b_iterator >= 1 Then
                b2b_zwispei = b2b_zwispei - (2 ^ b2b_revieter)
                If b2b_revieter = 7 Then Result7 = 1
                If b2b_revieter = 6 Then Result6 = 1
                If b2b_revieter = 5 Then Result5 = 1
                If b2b_revieter = 4 Then Result4 = 1
                If b2b_revieter = 3 Then Result3 = 1
                If b2b_revieter = 2 Then Result2 = 1
                If b2b_revieter = 1 Then Result1 = 1
                If b2b_revieter = 0 Then Result0 = 1
            ElseIf b2b_iterator < 1 Then
                b2b_iterator = b2b_zwispei
                If b2b_revieter = 7 Then Result7 = 0
                If b2b_revieter = 6 Then Result6 = 0
                If b2b_revieter = 5 Then Result5 = 0
                If b2b_revieter = 4 Then Result4 = 0
                If b2b_revieter = 3 Then Result3 = 0
                If b2b_revieter = 2 Then Result2 = 0
                If b2b_revieter = 1 Then Result1 = 0
                If b2b_revieter = 0 Then Result0 = 0
            End If
        Next b2b_revieter

    End Sub

    '-INT Integer (16Bit)
    ' '-> Kann auch Ganze Bits ohne Übergabe einfach nachrechnen...

    'Übergibt Int-Code und Formatiert das Ergebniss als Binärcode
    Public Sub conv_in2by(ByVal IntCode As Single, Optional ByRef Result0 As Byte = False, Optional ByRef Result1 As Byte = False)

        'dim....
        Dim b2b_iterator As Single
        ' Splits a value 0..65535 into two bytes, with Result0 the high byte. For example 258
        ' gives Result0 = 1 and Result1 = 2. Both are zeroed first because bits are added up, and
        ' zero or negative input leaves both at 0.
        Dim b2b_zwispei As Single
        Dim b2b_revieter As Integer
        Result0 = 0
        Result1 = 0

        'Bit2Byte Bildung.....
        b2b_zwispei = IntCode
        For b2b_revieter = 15 To 0 Step -1
            b2b_iterator = b2b_zwispei / (2 ^ b2b_revieter)
            If b2b_iterator >= 1 Then
                b2b_zwispei = b2b_zwispei - (2 ^ b2b_revieter)
                If b2b_revieter = 15 Then Result0 += 128
                If b2b_revieter = 14 Then Result0 += 64
                If b2b_revieter = 13 Then Result0 += 32
                If b2b_revieter = 12 Then Result0 += 16
                If b2b_revieter = 11 Then Result0 += 8
                If b2b_revieter = 10 Then Result0 += 4
                If b2b_revieter = 9 Then Result0 += 2
                If b2b_revieter = 8 Then Result0 += 1
                If b2b_revieter = 7 Then Result1 += 128
                If b2b_revieter = 6 Then Result1 += 64
                If b2b_revieter = 5 Then Result1 += 32
                If b2b_revieter = 4 Then Result1 += 16
                If b2b_revieter = 3 Then Result1 += 8
                If b2b_revieter = 2 Then Result1 += 4
                If b2b_revieter = 1 Then Result1 += 2
                If b2b_revieter = 0 Then Result1 += 1
            ElseIf b2b_iterator < 1 Then
                b2b_iterator = b2b_zwispei
            End If
        Next b2b_revieter

    End Sub

    '-DINT Double Integer (32Bit)
    ' '-> Kann auch Ganze Bits ohne Übergabe einfach nachrechnen...

    'Übergibt DInt-Code und Formatiert das Ergebniss als Binärcode
    Public Sub conv_di2by(ByVal IntCode As Single, Optional ByRef Result0 As Byte = False, Optional ByRef Result1 As Byte = False, Optional ByRef Result2 As Byte = False, Optional ByRef Result3 As Byte = False)

        'dim....
        Dim b2b_iterator As Single
        ' Same for 32 bits, with Result0 the highest byte. For example 1086324736 gives 64, 192,
        ' 0, 0.
        Dim b2b_zwispei As Single
        Dim b2b_revieter As Integer
        Result0 = 0
        Result1 = 0
        Result2 = 0
        Result3 = 0

        'Bit2Byte Bildung....
        b2b_zwispei = IntCode
        For b2b_revieter = 31 To 0 Step -1
            b2b_iterator = b2b_zwispei / (2 ^ b2b_revieter)
            If b2b_iterator >= 1 Then
                b2b_zwispei = b2b_zwispei - (2 ^ b2b_revieter)
                If b2b_revieter = 31 Then Result0 += 128
                If b2b_revieter = 30 Then Result0 += 64
                If b2b_revieter = 29 Then Result0 += 32
                If b2b_revieter = 28 Then Result0 += 16
                If b2b_revieter = 27 Then Result0 += 8
                If b2b_revieter = 26 Then Result0 += 4
                If b2b_revieter = 25 Then Result0 += 2
                If b2b_revieter = 24 Then Result0 += 1
                If b2b_revieter = 23 Then Result1 += 128
                If b2b_revieter = 22 Then Result1 += 64
                If b2b_revieter = 21 Then Result1 += 32
                If b2b_revieter = 20 Then Result1 += 16
                If b2b_revieter = 19 Then Result1 += 8
                If b2b_revieter = 18 Then Result1 += 4
                If b2b_revieter = 17 Then Result1 += 2
                If b2b_revieter = 16 Then Result1 += 1
                If b2b_revieter = 15 Then Result2 += 128
                If b2b_revieter = 14 Then Result2 += 64
                If b2b_revieter = 13 Then Result2 += 32
                If b2b_revieter = 12 Then Result2 += 16
                If b2b_revieter = 11 Then Result2 += 8
                If b2b_revieter = 10 Then Result2 += 4
                If b2b_revieter = 9 Then Result2 += 2
                If b2b_revieter = 8 Then Result2 += 1
                If b2b_revieter = 7 Then Result3 += 128
                If b2b_revieter = 6 Then Result3 += 64
                If b2b_revieter = 5 Then Result3 += 32
                If b2b_revieter = 4 Then Result3 += 16
                If b2b_revieter = 3 Then Result3 += 8
                If b2b_revieter = 2 Then Result3 += 4
                If b2b_revieter = 1 Then Result3 += 2
                If b2b_revieter = 0 Then Result3 += 1
            ElseIf b2b_iterator < 1 Then
                b2b_iterator = b2b_zwispei
            End If
        Next b2b_revieter

    End Sub

End Module
