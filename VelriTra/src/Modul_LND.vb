' Opens and closes libnodave links to PLCs, and reads and writes typed values in PLC memory, with
' each link kept in shared arrays indexed by a station number. startLND builds a link in stages:
' it opens a serial port or TCP socket, wraps it in a daveInterface, initialises the adapter, and
' then connects a daveConnection. Only when all of that succeeds does it set
' PLC(Station).Status.Connected. Every read and write function returns its type's default until
' that flag is set. Each one maps the area letters "DB", "M", "E" and "A" to a libnodave area,
' leaves the status code in res2(Station), and treats 0 as success. stopLND, stopLNDall and the
' timeout handling in SPS_Error_CC clear the flag and tear the link down again.
Imports libnodave

Module Modul_LND
    ''' <summary>
    ''' Guards startLND against running twice at once. startLND sets it, and it is cleared again
    ''' only by a successful connect or by stopLND and stopLNDall. Because it is one flag for the
    ''' whole module, a connect that is under way on any station blocks connecting every other
    ''' station.
    ''' </summary>
    Private Baricade As Boolean
    Public localMPI As Integer = 0


    ''' <summary>
    ''' Connects one station. The ping, the port opening, the adapter initialisation and the PLC
    ''' connect run in that order, and each step runs only if the one before it succeeded. Every
    ''' failure path calls stopLND, which frees Baricade again so that a later call can retry.
    ''' LND_Info records which stage failed.
    ''' </summary>
    Public Sub startLND(ByVal Station As Byte, ByVal ConnectType As Byte, ByVal Port As String, ByVal Baud As String, ByVal Parity As String, ByVal plcMPI As Integer, ByVal Peer As String, ByVal Rack As Short, ByVal Slot As Short)
        'Connecttype 1=MPI  (RS232)
        '            2=MPI2 (RS232)
        '            3=MPI3 (RS232)
        '            4=PPI  (RS232)
        '            5=MPI  (TCPip)
        '            6=MPI2 (TCPip)
        '            7=MPI  (TCPip IBH-Modul)
        '            8=PPI  (TCPip IBH-Modul)


        If Station < 0 Then Exit Sub
        ' A ConnectType of 0 stands for no configured link. The call returns before Baricade is
        ' touched, so it blocks nothing.
        If ConnectType = 0 Then Exit Sub
        ' A second call made while a connect is still running returns at once and does nothing.
        ' The flag is set before the Try, so any exception still reaches stopLND and the flag is
        ' cleared.
        If Baricade = True Then Exit Sub
        Baricade = True
        Try

            ' Types 5 to 8 are TCP links, so the peer must first answer a ping within 1000 ms. If
            ' the peer does not answer, stopLND resets the state and the call ends with no socket
            ' opened. If Ping throws instead, for example on a host name it cannot resolve, the
            ' Catch below handles it.
            If ConnectType >= 5 And ConnectType <= 8 Then
                If My.Computer.Network.Ping(Peer, 1000) = False Then
                    stopLND(Station)
                    Exit Sub
                End If
            End If

            ' LND_Level is a progress marker in the form stage.type.station, with a result value
            ' appended at some stages. For example, ConnectType 5 on station 2 gives "1.5.2" here.
            ' After an exception, the value shows how far the connect got.
            LND_Level = "1." & ConnectType & "." & Station
            If ConnectType = 1 Then
                ' Types 1 to 4 are serial links and share the same port setup. Only the character
                ' code of Parity's first character is passed on, so "E" and "Even" behave the
                ' same. An empty Parity makes Asc throw, and the Catch then cleans up and
                ' rethrows.
                fds(Station).rfd = setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 2 Then
                fds(Station).rfd = setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 3 Then
                fds(Station).rfd = setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 4 Then
                fds(Station).rfd = setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 5 Then
                ' Types 5 and 6 connect to TCP port 102, the ISO-on-TCP port. Types 7 and 8 use
                ' port 1099.
                fds(Station).rfd = openSocket(102, Peer)
            ElseIf ConnectType = 6 Then
                fds(Station).rfd = openSocket(102, Peer)
            ElseIf ConnectType = 7 Then
                fds(Station).rfd = openSocket(1099, Peer)
            ElseIf ConnectType = 8 Then
                fds(Station).rfd = openSocket(1099, Peer)
            End If
            LND_Level = "2." & ConnectType & "." & Station
            ' The same handle serves both reading and writing.
            fds(Station).wfd = fds(Station).rfd
            LND_Level = "3." & ConnectType & "." & Station & "." & fds(Station).rfd
            ' The code counts only a positive handle as an opened port or socket. Any other value
            ' skips the interface setup and ends with LND_Info "ConnectInfo_1: ".
            If fds(Station).rfd > 0 Then
                If ConnectType = 1 Then
                    ' Every type uses the interface name "IF1", local address 0 and daveSpeed187k;
                    ' only the protocol constant differs. Types 5 and 6 select the two ISO-TCP
                    ' variants, and types 7 and 8 select the MPI and PPI variants that go with
                    ' port 1099.
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoMPI, daveSpeed187k)
                ElseIf ConnectType = 2 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoMPI2, daveSpeed187k)
                ElseIf ConnectType = 3 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoMPI3, daveSpeed187k)
                ElseIf ConnectType = 4 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoPPI, daveSpeed187k)
                ElseIf ConnectType = 5 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoISOTCP, daveSpeed187k)
                ElseIf ConnectType = 6 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoISOTCP243, daveSpeed187k)
                ElseIf ConnectType = 7 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoMPI_IBH, daveSpeed187k)
                ElseIf ConnectType = 8 Then
                    di(Station) = New daveInterface(fds(Station), "IF1", 0, daveProtoPPI_IBH, daveSpeed187k)
                End If
                LND_Level = "4." & ConnectType & "." & Station
                ' The timeout is set before initAdapter, so the adapter initialisation already
                ' uses it.
                di(Station).setTimeout(1000)
                LND_Level = "5." & ConnectType & "." & Station
                ' initAdapter returns 0 on success. Any other code is turned into text by
                ' daveStrerror in the Else branch, which ends with "ConnectInfo_2: ".
                res(Station) = di(Station).initAdapter
                LND_Level = "6." & ConnectType & "." & Station & "." & res(Station)
                If res(Station) = 0 Then
                    ' plcMPI, Rack and Slot name the target PLC on the opened adapter. The
                    ' connection object is created only after the adapter initialised without
                    ' error.
                    dc(Station) = New daveConnection(di(Station), plcMPI, Rack, Slot)
                    LND_Level = "7." & ConnectType & "." & Station
                    res(Station) = dc(Station).connectPLC()
                    LND_Level = "8." & ConnectType & "." & Station & "." & res(Station)
                    If res(Station) = 0 Then
                        ' This is the only place that marks the station as connected, and every
                        ' read and write function checks this flag first. Baricade is cleared here
                        ' because the success path leaves before reaching stopLND.
                        PLC(Station).Status.Connected = True
                        Baricade = False
                        LND_Info = "ConnectInfo_OK: "
                        Exit Sub
                    Else
                        ' During connecting, Connected is still False, so SPS_Error_CC acts only
                        ' on a connected station and does nothing here. The cleanup is done by the
                        ' stopLND call that follows.
                        SPS_Error_CC(Station, daveStrerror(res(Station)), "Connecting-1")
                        stopLND(Station)
                        LND_Info = "ConnectInfo_3: "
                    End If
                Else
                    SPS_Error_CC(Station, daveStrerror(res(Station)), "Connecting-2")
                    stopLND(Station)
                    LND_Info = "ConnectInfo_2: "
                End If
            Else
                stopLND(Station)
                LND_Info = "ConnectInfo_1: "
            End If
        Catch
            ' Whatever threw, the station is torn down and Baricade freed before the exception is
            ' passed on to the caller.
            stopLND(Station)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Tears down one station in the reverse order of startLND: PLC connection, then adapter, then
    ''' port. The flags are cleared before the Try, so they end up reset even if a disconnect
    ''' throws. Any exception from the teardown is swallowed.
    ''' </summary>
    Public Sub stopLND(ByVal Station As Byte)

        PLC(Station).Status.Connected = False
        Baricade = False
        Try
            ' These checks let stopLND run safely after a connect that failed before the
            ' connection or interface object was created.
            If dc(Station) IsNot Nothing Then dc(Station).disconnectPLC()
            If di(Station) IsNot Nothing Then di(Station).disconnectAdapter()
            closePort(fds(Station).rfd)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Tears down every station whose Connected flag is set and skips all others. Each station has
    ''' its own Try, so a failing disconnect does not stop the loop from reaching the remaining
    ''' stations.
    ''' </summary>
    Public Sub stopLNDall()
        Dim i As Integer

        For i = 0 To PLC.Length - 1
            If PLC(i).Status.Connected Then
                PLC(i).Status.Connected = False
                Baricade = False
                Try
                    dc(i).disconnectPLC()
                    di(i).disconnectAdapter()
                    closePort(fds(i).rfd)
                Catch
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads one bit at the bit offset Adress * 8 + BitNr. For example, Adress 10 and BitNr 3 give
    ''' offset 83. The function returns 0 when the station is not connected, when Area is empty or
    ''' when the read fails, which looks the same as a cleared bit. Only res2(Station) tells these
    ''' cases apart.
    ''' </summary>
    Public Function readBitLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal BitNr As Byte) As Byte
        Dim Wert(0) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBits(daveDB, AreaNr, (Adress * 8 + BitNr), 1, Wert)
        If Area = "M" Then res2(Station) = dc(Station).readBits(daveFlags, 0, (Adress * 8 + BitNr), 1, Wert)
        If Area = "E" Then res2(Station) = dc(Station).readBits(daveInputs, 0, (Adress * 8 + BitNr), 1, Wert)
        If Area = "A" Then res2(Station) = dc(Station).readBits(daveOutputs, 0, (Adress * 8 + BitNr), 1, Wert)
        ' An Area other than DB, M, E or A starts no read, so this check sees whatever
        ' res2(Station) held from the previous call on that station.
        If res2(Station) <> 0 Then
            Exit Function
        Else
            Return Wert(0)
        End If
    End Function

    ''' <summary>
    ''' Reads one byte and returns it as an Integer from 0 to 255. The result is 0 when the station
    ''' is not connected or the read fails.
    ''' </summary>
    Public Function readByteLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim val As Integer
        Dim val2 As Integer
        Dim val3(0) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 1, val3)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 1, val3)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 1, val3)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 1, val3)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            val = val3(0)
            If val < 0 Then
                val2 = val + 256
            Else
                val2 = val
            End If
            Return val2
        End If
    End Function

    ''' <summary>
    ''' Reads number bytes in a single call into an array sized to number. The function returns
    ''' Nothing when the station is not connected, when Area is empty or when the read fails, so
    ''' callers must check for Nothing before indexing.
    ''' </summary>
    Public Function readBytesLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal number As Byte) As System.Array
        Dim val As Integer
        Dim val2 As Integer
        Dim Daten(number - 1) As Byte
        Dim i As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, number, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, number, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, number, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, number, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            For i = 0 To number - 1
                val = Daten(i)
                If val < 0 Then
                    Daten(i) = val + 256
                End If
            Next
            Return Daten
        End If
    End Function

    ''' <summary>
    ''' Reads number bytes and turns each one into a character with Chr, without stopping at any
    ''' terminator. A number of 0 is treated as 1. Like the other reads, it returns Nothing when the
    ''' station is not connected or the read fails.
    ''' </summary>
    Public Function readCharLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, Optional ByVal number As Byte = 1) As String
        If PLC(Station).Status.Connected = False Then Exit Function
        If number = 0 Then number = 1
        Dim Daten(number - 1) As Byte
        Dim i As Byte
        Dim DatenString As String = ""
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, number, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, number, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, number, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, number, Daten)

        If res2(Station) <> 0 Then
            Exit Function
        Else
            For i = 0 To number - 1
                DatenString = DatenString & Chr(Daten(i))
            Next
            Return DatenString
        End If
    End Function

    ''' <summary>
    ''' Reads 8 bytes but uses only the first six. Each of them passes through Hex2Dez, and 2000 is
    ''' added to the first, which gives text in the form year.b1.b2 b3:b4:b5. The last two bytes
    ''' read are ignored.
    ''' </summary>
    Public Function readDTLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As String
        If PLC(Station).Status.Connected = False Then Exit Function
        Dim Daten(7) As Byte
        Dim DatenString As String = ""
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 8, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 8, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 8, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 8, Daten)

        If res2(Station) <> 0 Then
            Exit Function
        Else
            DatenString = (2000 + Hex2Dez(Daten(0))) & "." & _
                        Hex2Dez(Daten(1)) & "." & _
                        Hex2Dez(Daten(2)) & " " & _
                        Hex2Dez(Daten(3)) & ":" & _
                        Hex2Dez(Daten(4)) & ":" & _
                        Hex2Dez(Daten(5))
            Return DatenString
        End If
    End Function

    ''' <summary>
    ''' Reads 4 bytes and returns them in reverse order. For example, bytes 01 02 03 04 read from
    ''' the PLC come back as 04 03 02 01. The function returns Nothing when the station is not
    ''' connected or the read fails.
    ''' </summary>
    Public Function readByteFLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As System.Array
        Dim val As Integer
        Dim Daten(3) As Byte
        Dim TauschDaten(3) As Byte
        Dim i As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 4, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 4, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 4, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 4, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            For i = 0 To 3
                val = Daten(i)
                If val < 0 Then
                    Daten(i) = val + 256
                End If
            Next

            TauschDaten(0) = Daten(3)
            TauschDaten(1) = Daten(2)
            TauschDaten(2) = Daten(1)
            TauschDaten(3) = Daten(0)

            Return TauschDaten
        End If
    End Function

    ''' <summary>
    ''' Reads 2 bytes, but the value returned comes from getS16 on the connection after the read,
    ''' not from the local Daten array. getS16 gives a signed 16-bit result, so it ranges from
    ''' -32768 to 32767.
    ''' </summary>
    Public Function readIntLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Daten(1) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 2, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 2, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 2, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 2, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            readIntLND = dc(Station).getS16()
        End If
    End Function

    ''' <summary>
    ''' Like readIntLND, this takes its value from the connection after the read, here through
    ''' getS32 as a signed 32-bit number. A failed read returns 0.
    ''' </summary>
    Public Function readDintLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Daten(3) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 4, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 4, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 4, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 4, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            Return dc(Station).getS32()
        End If
    End Function

    ''' <summary>
    ''' This is the unsigned version of readIntLND. getU16 gives a value from 0 to 65535 for the
    ''' same 2 bytes.
    ''' </summary>
    Public Function readWordLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Daten(1) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 2, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 2, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 2, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 2, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            Return dc(Station).getU16()
        End If
    End Function

    ''' <summary>
    ''' Reads 4 bytes and returns getU32 in a Long, masked to the low 32 bits. For example, if the
    ''' value arrives as the negative 32-bit number -1, the mask gives 4294967295. The Long return
    ''' type leaves room for that range.
    ''' </summary>
    Public Function readDWordLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Long
        Dim Daten(3) As Byte
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 4, Daten)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 4, Daten)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 4, Daten)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 4, Daten)
        If res2(Station) <> 0 Then
            Exit Function
        Else
            ' Ein DWord ist vorzeichenlos: die 32 Bit ohne Vorzeichen
            Return dc(Station).getU32() And &HFFFFFFFFL
        End If
    End Function

    ''' <summary>
    ''' Reads a string stored as a 2-byte header followed by its characters. Header byte 1 holds the
    ''' current length, and exactly that many bytes are then read from Adress + 2. For example, with
    ''' header bytes 20 and 5, five bytes are read starting at Adress + 2. Header byte 0 is not
    ''' used.
    ''' </summary>
    Public Function readStringLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As String
        Dim i As Byte
        Dim StringLaenge(1) As Byte
        Dim Text As String = ""
        Dim DatenW() As Byte

        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress, 2, StringLaenge)
        If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress, 2, StringLaenge)
        If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress, 2, StringLaenge)
        If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress, 2, StringLaenge)
        If res2(Station) = 0 Then
            ' ReDim with the length as the upper bound gives one element more than is read. The
            ' loop below uses only the first StringLaenge(1) elements.
            ReDim DatenW(StringLaenge(1))

            If Area = "DB" Then res2(Station) = dc(Station).readBytes(daveDB, AreaNr, Adress + 2, StringLaenge(1), DatenW)
            If Area = "M" Then res2(Station) = dc(Station).readBytes(daveFlags, 0, Adress + 2, StringLaenge(1), DatenW)
            If Area = "E" Then res2(Station) = dc(Station).readBytes(daveInputs, 0, Adress + 2, StringLaenge(1), DatenW)
            If Area = "A" Then res2(Station) = dc(Station).readBytes(daveOutputs, 0, Adress + 2, StringLaenge(1), DatenW)
        End If

        If res2(Station) <> 0 Then
            ' A failure in either read is reported here with an address text such as "DB5/10"
            ' built from Area, AreaNr and Adress, and Nothing is returned. This is the only read
            ' function that reports its error itself.
            SPS_Error_CC(Station, daveStrerror(res2(Station)), Area & AreaNr & "/" & Adress)
            readStringLND = Nothing
            Exit Function
        Else
            For i = 1 To StringLaenge(1)
                Text = Text & Chr(DatenW(i - 1))
            Next
            Return Text
        End If
    End Function

    ''' <summary>
    ''' Writes the bit at offset Adress * 8 + BitNr, the same offset readBitLND uses, with Value as
    ''' its content. It returns True only when the station is connected, Area is not empty and the
    ''' write returned status 0.
    ''' </summary>
    Public Function writeBitLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal BitNr As Byte, ByVal Value As Byte) As Boolean
        Dim Daten(0) As Byte
        Daten(0) = Value
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBits(daveDB, AreaNr, (Adress * 8 + BitNr), 1, Daten)
        If Area = "M" Then res2(Station) = dc(Station).writeBits(daveFlags, 0, (Adress * 8 + BitNr), 1, Daten)
        If Area = "E" Then res2(Station) = dc(Station).writeBits(daveInputs, 0, (Adress * 8 + BitNr), 1, Daten)
        If Area = "A" Then res2(Station) = dc(Station).writeBits(daveOutputs, 0, (Adress * 8 + BitNr), 1, Daten)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' conv_in2by splits Value into two bytes. Only the second goes into the one byte that is
    ''' written; the first lands in Byte_Z and is dropped.
    ''' </summary>
    Public Function writeByteLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Integer) As Boolean
        Dim Daten(0) As Byte
        Dim Byte_Z As Byte
        Dim Carry As Byte
        conv_in2by(Value, Byte_Z, Daten(0))
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, 1, Daten)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, 1, Daten)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, 1, Daten)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, 1, Daten)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Passes Value straight to writeBytes with Number as the count. The caller must make sure the
    ''' array holds at least Number bytes.
    ''' </summary>
    Public Function writeBytesLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As System.Array, ByVal Number As Byte) As Boolean

        If PLC(Station).Status.Connected = False Then Exit Function

        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, Number, Value)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, Number, Value)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, Number, Value)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, Number, Value)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes the two bytes conv_in2by produces, in the order it returns them, as one 2-byte value
    ''' at Adress.
    ''' </summary>
    Public Function writeIntLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Integer) As Boolean
        Dim String1(1) As Byte
        conv_in2by(Value, String1(0), String1(1))
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, 2, String1)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, 2, String1)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, 2, String1)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, 2, String1)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Value arrives as a Double and is split by conv_di2by into 4 bytes that are written in one
    ''' call. The result is True only when res2(Station) ends up 0.
    ''' </summary>
    Public Function writeDintLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Double) As Boolean
        Dim String1(3) As Byte
        conv_di2by(Value, String1(0), String1(1), String1(2), String1(3))
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, 4, String1)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, 4, String1)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, 4, String1)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, 4, String1)
        Return res2(Station) = 0
    End Function


    ''' <summary>
    ''' Writes a fixed-length character field of exactly Value bytes. Longer text is cut to Value
    ''' characters, and shorter text is followed by zero bytes. For example, Value 8 and text "ABC"
    ''' write three character codes followed by five zeros. The field is built before the connection
    ''' check, so the text is converted even when nothing is written.
    ''' </summary>
    Public Function writeCharLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Byte, ByVal Text As String) As Boolean
        Dim StringD(Value - 1) As Byte
        Dim laenge As Byte
        Dim i As Byte
        laenge = Len(Text)
        If laenge > Value Then laenge = Value
        For i = 1 To laenge
            StringD(i - 1) = Microsoft.VisualBasic.Asc(Mid(Text, i, 1))
        Next
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, Value, StringD)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, Value, StringD)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, Value, StringD)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, Value, StringD)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Writes a string in the same 2-byte-header layout that readStringLND reads: the maximum
    ''' length Value, the actual length, and then the characters. Value + 2 bytes are always
    ''' written, with unused positions left at zero. For example, Value 10 and "Hello" give 10, 5,
    ''' five character codes and five zeros, which is 12 bytes.
    ''' </summary>
    Public Function writeStringLND(ByVal Station As Byte, ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Byte, ByVal Text As String) As Boolean
        Dim StringD(Value + 1) As Byte
        Dim laenge As Byte
        Dim i As Byte
        laenge = Len(Text)
        If laenge > Value Then laenge = Value
        StringD(0) = Value
        StringD(1) = laenge
        For i = 1 To laenge
            StringD(i + 1) = Microsoft.VisualBasic.Asc(Mid(Text, i, 1))
        Next
        If PLC(Station).Status.Connected = False Then Exit Function
        If Area = "" Then Exit Function
        If Area = "DB" Then res2(Station) = dc(Station).writeBytes(daveDB, AreaNr, Adress, Value + 2, StringD)
        If Area = "M" Then res2(Station) = dc(Station).writeBytes(daveFlags, 0, Adress, Value + 2, StringD)
        If Area = "E" Then res2(Station) = dc(Station).writeBytes(daveInputs, 0, Adress, Value + 2, StringD)
        If Area = "A" Then res2(Station) = dc(Station).writeBytes(daveOutputs, 0, Adress, Value + 2, StringD)
        If res2(Station) <> 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Acts only when the station is marked connected and Fehler exactly matches the libnodave
    ''' timeout message text. It then clears the flag, tears the link down with stopLND and calls
    ''' RecallSPS. Each of those two calls has its own Try, so a failure in stopLND still lets
    ''' RecallSPS run. Any other error text leaves the station untouched.
    ''' </summary>
    Public Sub SPS_Error_CC(ByVal Station As Byte, ByVal Fehler As String, ByRef Adresse As String)

        If PLC(Station).Status.Connected = True Then

            If Fehler = "Timeout when waiting for PLC response" Then
                PLC(Station).Status.Connected = False
                Try
                    stopLND(Station)
                Catch
                End Try
                Try
                    RecallSPS(Station)
                Catch
                End Try
            End If
        Else
            If PLC(Station).Status.Connected = False And Fehler = "Timeout when waiting for PLC response" Then
            End If
        End If
    End Sub

    Public Sub RecallSPS(ByVal Station As Byte)

    End Sub

End Module
