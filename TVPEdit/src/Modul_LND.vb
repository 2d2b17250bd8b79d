''' <summary>
''' Opens, uses and closes one libnodave link to a PLC, and offers typed reads and writes of its
''' data areas. startLND must run first. It opens a serial port or TCP socket, wraps it in an
''' interface for the chosen protocol, initialises the adapter and connects, keeping the handles in
''' the module fields fds, di and dc that every other routine uses. The read and write routines do
''' nothing while connected is False, map the area code "DB", "M", "E" or "A" to a libnodave area,
''' and report failures only by putting libnodave's error text into mb_result. stopLND takes the
''' link down in reverse order and clears the start guard.
''' </summary>
Module Modul_LND
    ''' <summary>
    ''' Last error text from libnodave. startLND sets it to "" after a successful connect, and the
    ''' data routines write it only on failure, so an old message stays until it is overwritten.
    ''' </summary>
    Public mb_result As String
    ''' <summary>
    ''' res holds startLND's adapter and connect results; res2 holds the result of the latest data
    ''' read or write. Zero means success in both.
    ''' </summary>
    Public res, res2 As Integer
    ''' <summary>
    ''' Port handle pair. rfd and wfd get the same handle, because one socket or serial port serves
    ''' both directions.
    ''' </summary>
    Public fds As libnodave.daveOSserialType
    Public di As libnodave.daveInterface
    Public dc As libnodave.daveConnection
    ''' <summary>
    ''' Set when startLND begins, so a second call returns at once. Only stopLND and the exception
    ''' path of startLND clear it.
    ''' </summary>
    Private Baricade As Boolean

    Public localMPI As Integer = 0

    ''' <summary>
    ''' Connection types 1 to 4 use the serial port with Port, Baud and Parity. Types 5 to 8 open a
    ''' socket to Peer. plcMPI, Rack and Slot address the PLC for the final connect.
    ''' </summary>
    Public Sub startLND(ByVal ConnectType As Byte, ByVal Port As String, ByVal Baud As String, ByVal Parity As String, ByVal plcMPI As Integer, ByVal Peer As String, ByVal Rack As Int16, ByVal Slot As Int16)
        Try
            If Baricade Then Exit Sub
            Baricade = True

            ' Type 0 means no link. The guard is already set at this point, so a following start
            ' needs stopLND first.
            If ConnectType = 0 Then Exit Sub

            ' libnodave öffnen
            If ConnectType = 1 Then
                ' setPort receives the parity as the character code of the first letter of Parity.
                fds.rfd = libnodave.setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 2 Then
                fds.rfd = libnodave.setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 3 Then
                fds.rfd = libnodave.setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 4 Then
                fds.rfd = libnodave.setPort(Port, Baud, Asc(Left(Parity, 1)))
            ElseIf ConnectType = 5 Then
                ' Types 5 and 6 connect to TCP port 102, and types 7 and 8 to port 1099. The
                ' protocol chosen below also differs per type.
                fds.rfd = libnodave.openSocket(102, Peer)
            ElseIf ConnectType = 6 Then
                fds.rfd = libnodave.openSocket(102, Peer)
            ElseIf ConnectType = 7 Then
                fds.rfd = libnodave.openSocket(1099, Peer)
            ElseIf ConnectType = 8 Then
                fds.rfd = libnodave.openSocket(1099, Peer)
            End If

            fds.wfd = fds.rfd
            ' An interface is built only for a positive handle.
            If fds.rfd > 0 Then
                ' Each connection type selects its own libnodave protocol constant. The name and
                ' speed arguments are the same for every type.
                If ConnectType = 1 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoMPI, libnodave.daveSpeed187k)
                ElseIf ConnectType = 2 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoMPI2, libnodave.daveSpeed187k)
                ElseIf ConnectType = 3 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoMPI3, libnodave.daveSpeed187k)
                ElseIf ConnectType = 4 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoPPI, libnodave.daveSpeed187k)
                ElseIf ConnectType = 5 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoISOTCP, libnodave.daveSpeed187k)
                ElseIf ConnectType = 6 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoISOTCP243, libnodave.daveSpeed187k)
                ElseIf ConnectType = 7 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoMPI_IBH, libnodave.daveSpeed187k)
                ElseIf ConnectType = 8 Then
                    di = New libnodave.daveInterface(fds, "IF1", 0, libnodave.daveProtoPPI_IBH, libnodave.daveSpeed187k)
                End If
            End If

            di.setTimeout(100000)

            ' The adapter must initialise before a connection object is made. A non-zero result
            ' skips the connect and stores the error text.
            res = di.initAdapter()
            If res = 0 Then
                dc = New libnodave.daveConnection(di, plcMPI, Rack, Slot)

                ' connected is set only here, and every read and write checks it.
                res = dc.connectPLC()
                If res = 0 Then
                    connected = True
                ElseIf res <> 0 Then
                    ' On failure the link is closed and the error text stored. Exit Sub then skips
                    ' the line below, which would blank mb_result.
                    stopLND()
                    mb_result = libnodave.daveStrerror(res)
                    Exit Sub
                End If
                ' Clears any earlier message once the connect succeeds.
                mb_result = ""

            ElseIf res <> 0 Then
                mb_result = libnodave.daveStrerror(res)
            End If


        Catch
            ' Any exception above lands here. The flags are reset so startLND can be called again.
            ' stopLND has its own Try because dc or di may not exist yet.
            connected = False
            Baricade = False
            Betriebsart = 0
            Try
                stopLND()
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Can be called whether or not a link exists. It clears connected and the start guard first,
    ''' and its Try swallows errors from handles that were never created.
    ''' </summary>
    Public Sub stopLND()
        connected = False
        Baricade = False

        Try
            ' Teardown order is connection, then adapter, then port. An exception skips the
            ' remaining steps.
            dc.disconnectPLC()
            di.disconnectAdapter()
            libnodave.closePort(fds.rfd)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Returns the bit read from the connection's reply. A missing link, an empty area or a failed
    ''' read also returns 0, so a 0 alone does not tell a cleared bit from an error.
    ''' </summary>
    Public Function readBitLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal BitNr As Byte) As Byte
        Dim Buffer(1) As Byte

        If connected = False Then Return 0
        If Area = "" Then Return 0

        If Area = "DB" Then
            ' libnodave addresses bits linearly, so byte 3, bit 5 becomes 3*8+5 = 29. DB reads
            ' pass AreaNr as the block number, while M, E and A pass 0.
            res2 = dc.readBits(libnodave.daveDB, AreaNr, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.readBits(libnodave.daveFlags, 0, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.readBits(libnodave.daveInputs, 0, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.readBits(libnodave.daveOutputs, 0, Adress * 8 + BitNr, 1, Buffer)
        End If

        If res2 = 0 Then
            ' The value comes from the connection's last reply through getU8, not from Buffer.
            Return dc.getU8
        ElseIf res2 <> 0 Then
            mb_result = libnodave.daveStrerror(res2)
        End If

        Return 0

    End Function

    Public Function readByteLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Buffer(1) As Byte

        If connected = False Then Return 0
        If Area = "" Then Return 0

        If Area = "DB" Then
            res2 = dc.readBytes(libnodave.daveDB, AreaNr, Adress, 1, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.readBytes(libnodave.daveFlags, 0, Adress, 1, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.readBytes(libnodave.daveInputs, 0, Adress, 1, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.readBytes(libnodave.daveOutputs, 0, Adress, 1, Buffer)
        End If

        If res2 = 0 Then
            ' getS8 treats the byte as signed, so a stored 200 comes back as -56.
            Return dc.getS8
        ElseIf res2 <> 0 Then
            mb_result = libnodave.daveStrerror(res2)
        End If

        Return 0

    End Function

    Public Function readIntLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Buffer(2) As Byte

        If connected = False Then Return 0
        If Area = "" Then Return 0

        If Area = "DB" Then
            res2 = dc.readBytes(libnodave.daveDB, AreaNr, Adress, 2, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.readBytes(libnodave.daveFlags, 0, Adress, 2, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.readBytes(libnodave.daveInputs, 0, Adress, 2, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.readBytes(libnodave.daveOutputs, 0, Adress, 2, Buffer)
        End If

        If res2 = 0 Then
            ' getS16 decodes the bytes at Adress and Adress+1 as a signed 16-bit value, in the
            ' range -32768 to 32767.
            Return dc.getS16
        ElseIf res2 <> 0 Then
            mb_result = libnodave.daveStrerror(res2)
        End If

        Return 0

    End Function

    Public Function readDintLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As Integer
        Dim Buffer(4) As Byte

        If connected = False Then Return 0
        If Area = "" Then Return 0

        If Area = "DB" Then
            res2 = dc.readBytes(libnodave.daveDB, AreaNr, Adress, 4, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.readBytes(libnodave.daveFlags, 0, Adress, 4, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.readBytes(libnodave.daveInputs, 0, Adress, 4, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.readBytes(libnodave.daveOutputs, 0, Adress, 4, Buffer)
        End If

        If res2 = 0 Then
            ' getS32 decodes four bytes from Adress as a signed 32-bit value. As in the other
            ' readers, an error also yields 0.
            Return dc.getS32
        ElseIf res2 <> 0 Then
            mb_result = libnodave.daveStrerror(res2)
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Reads a string stored as a two-byte header (maximum length, then current length) followed by
    ''' the characters. This is the layout writeStringLND produces.
    ''' </summary>
    Public Function readStringLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer) As String
        Dim Buffer(), Buffer2(2) As Byte
        Dim sDaten As String = ""

        If connected = False Then Return ""
        If Area = "" Then Return ""

        If Area = "DB" Then
            ' This first request fetches only the header. Buffer2(1) holds the current length.
            res2 = dc.readBytes(libnodave.daveDB, AreaNr, Adress, 2, Buffer2)

        ElseIf Area = "M" Then
            res2 = dc.readBytes(libnodave.daveFlags, 0, Adress, 2, Buffer2)

        ElseIf Area = "E" Then
            res2 = dc.readBytes(libnodave.daveInputs, 0, Adress, 2, Buffer2)

        ElseIf Area = "A" Then
            res2 = dc.readBytes(libnodave.daveOutputs, 0, Adress, 2, Buffer2)
        End If

        ' Buffer is sized from the current length so the second read covers only the used
        ' characters. For example, a header of 20, 5 reads 5 bytes from Adress+2 and leaves the 15
        ' unused ones.
        ReDim Buffer(Buffer2(1))

        If Area = "DB" Then
            res2 = dc.readBytes(libnodave.daveDB, AreaNr, Adress + 2, Buffer2(1), Buffer)

        ElseIf Area = "M" Then
            res2 = dc.readBytes(libnodave.daveFlags, 0, Adress + 2, Buffer2(1), Buffer)

        ElseIf Area = "E" Then
            res2 = dc.readBytes(libnodave.daveInputs, 0, Adress + 2, Buffer2(1), Buffer)

        ElseIf Area = "A" Then
            res2 = dc.readBytes(libnodave.daveOutputs, 0, Adress + 2, Buffer2(1), Buffer)
        End If

        ' Only the second read's result is checked here.
        If res2 <> 0 Then
            If res2 = 0 Then
            ElseIf res2 <> 0 Then
                mb_result = libnodave.daveStrerror(res2)
                Return ""
            End If
        End If

        Dim Nr As Byte
        For Nr = 0 To Buffer2(1)
            ' Each byte becomes one character through Chr.
            sDaten &= Chr(Buffer(Nr))
        Next

        Return sDaten

    End Function

    ''' <summary>
    ''' Writes one bit at the linear address Adress*8+BitNr. Value is passed as the single buffer
    ''' byte.
    ''' </summary>
    Public Sub writeBitLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal BitNr As Byte, ByVal Value As Byte)
        Dim Buffer(0) As Byte

        If connected = False Then Exit Sub
        If Area = "" Then Exit Sub

        Buffer(0) = Value

        If Area = "DB" Then
            res2 = dc.writeBits(libnodave.daveDB, AreaNr, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.writeBits(libnodave.daveFlags, 0, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.writeBits(libnodave.daveInputs, 0, Adress * 8 + BitNr, 1, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.writeBits(libnodave.daveOutputs, 0, Adress * 8 + BitNr, 1, Buffer)
        End If

        If res2 <> 0 Then
            If res2 = 0 Then
            ElseIf res2 <> 0 Then
                mb_result = libnodave.daveStrerror(res2)
            End If
        End If
    End Sub

    Public Sub writeByteLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Integer)
        Dim Buffer(1) As Byte
        Dim Nr As Byte

        If connected = False Then Exit Sub
        If Area = "" Then Exit Sub

        Nr = 0
        ' The conversion yields two bytes. The first goes into the local Nr and is dropped; only
        ' the second reaches Buffer(0) and is written.
        conv_in2by(Value, Nr, Buffer(0))

        If Area = "DB" Then
            res2 = dc.writeBytes(libnodave.daveDB, AreaNr, Adress, 1, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.writeBytes(libnodave.daveFlags, 0, Adress, 1, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.writeBytes(libnodave.daveInputs, 0, Adress, 1, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.writeBytes(libnodave.daveOutputs, 0, Adress, 1, Buffer)
        End If

        If res2 <> 0 Then
            If res2 = 0 Then
            ElseIf res2 <> 0 Then
                mb_result = libnodave.daveStrerror(res2)
            End If
        End If
    End Sub

    Public Sub writeIntLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Integer)
        Dim Buffer(1) As Byte

        If connected = False Then Exit Sub
        If Area = "" Then Exit Sub

        ' conv_in2by fills the bytes in write order: Buffer(0) goes to Adress and Buffer(1) to
        ' Adress+1.
        conv_in2by(Value, Buffer(0), Buffer(1))

        If Area = "DB" Then
            res2 = dc.writeBytes(libnodave.daveDB, AreaNr, Adress, 2, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.writeBytes(libnodave.daveFlags, 0, Adress, 2, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.writeBytes(libnodave.daveInputs, 0, Adress, 2, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.writeBytes(libnodave.daveOutputs, 0, Adress, 2, Buffer)
        End If

        If res2 <> 0 Then
            If res2 = 0 Then
            ElseIf res2 <> 0 Then
                mb_result = libnodave.daveStrerror(res2)
            End If
        End If
    End Sub

    Public Sub writeDintLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Integer)
        Dim Buffer(3) As Byte

        If connected = False Then Exit Sub
        If Area = "" Then Exit Sub

        ' The four converted bytes go to Adress through Adress+3, in buffer order.
        conv_di2by(Value, Buffer(0), Buffer(1), Buffer(2), Buffer(3))

        If Area = "DB" Then
            res2 = dc.writeBytes(libnodave.daveDB, AreaNr, Adress, 4, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.writeBytes(libnodave.daveFlags, 0, Adress, 4, Buffer)

        ElseIf Area = "E" Then
            res2 = dc.writeBytes(libnodave.daveInputs, 0, Adress, 4, Buffer)

        ElseIf Area = "A" Then
            res2 = dc.writeBytes(libnodave.daveOutputs, 0, Adress, 4, Buffer)
        End If

        If res2 <> 0 Then
            If res2 = 0 Then
            ElseIf res2 <> 0 Then
                mb_result = libnodave.daveStrerror(res2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Value is the reserved maximum length. The header plus Value character bytes are written, so
    ''' the whole reserved area is overwritten and bytes past the text are zero. Only the DB and M
    ''' codes lead to a write.
    ''' </summary>
    Public Sub writeStringLND(ByVal Area As String, ByVal AreaNr As Integer, ByVal Adress As Integer, ByVal Value As Byte, ByVal Text As String)
        Dim Buffer(Value + 1) As Byte
        Dim Nr, Nr2 As Byte

        If connected = False Then Exit Sub
        If Area = "" Then Exit Sub

        Nr = Len(Text)

        ' Example: Value 10 and Text "ABC" give 10, 3, the three character codes and seven zeros,
        ' twelve bytes in all.
        Buffer(0) = Value
        Buffer(1) = Nr
        For Nr2 = 1 To Nr
            Buffer(Nr2 + 1) = Asc(Mid(Text, Nr2, 1))
        Next Nr2

        If Area = "DB" Then
            ' Value + 2 covers the two header bytes plus every reserved character byte.
            res2 = dc.writeBytes(libnodave.daveDB, AreaNr, Adress, Value + 2, Buffer)

        ElseIf Area = "M" Then
            res2 = dc.writeBytes(libnodave.daveFlags, 0, Adress, Value + 2, Buffer)
        End If

    End Sub
End Module
