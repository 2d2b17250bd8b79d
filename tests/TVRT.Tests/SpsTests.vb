Imports VelriTra
Imports Xunit

''' <summary>Verbindung, Live-Werte, Eingabe und "Variable Steuern" gegen die SPS auf 127.0.0.1.</summary>
Public Class SpsTests

    ''' <summary>
    ''' Writes to data block number 10, starting at byte Adresse. For the flags area the block
    ''' number is not used.
    ''' </summary>
    Private Shared Sub Schreiben(ByVal Bereich As Integer, ByVal Adresse As Integer, ByVal ParamArray Bytes() As Byte)
        Sps().writeBytes(Bereich, 10, Adresse, Bytes.Length, Bytes)
    End Sub

    Private Shared Function Lesen(ByVal Adresse As Integer, ByVal Anzahl As Integer) As Byte()
        Dim b(Anzahl - 1) As Byte
        ' Reads Anzahl bytes from data block 10, starting at Adresse.
        Sps().readBytes(libnodave.daveDB, 10, Adresse, Anzahl, b)
        Return b
    End Function

    ''' <summary>Tippt in ein EA-Feld: jede Taste geht durch KeyPress; was der Filter durchlässt, kommt ins Feld.</summary>
    Private Shared Sub Tippen(ByVal t As TextBox, ByVal Tasten As String)
        ' OnKeyPress is protected and is called by reflection, so the field's own filter runs.
        Dim Taste = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        For Each c As Char In Tasten
            Dim e As New KeyPressEventArgs(c)
            Taste.Invoke(t, {e})
            ' The filter rejects a key by setting KeyChar to zero. Enter is passed to the field
            ' but never appended; per the test name, it triggers the write.
            If e.KeyChar <> ChrW(0) And c <> vbCr Then t.Text &= e.KeyChar
        Next
    End Sub

    Private Shared Function Verbunden(ByVal f As Form1) As Boolean
        ' Polls the first PLC's connection state for up to 5 s.
        Return Warten(Function() PLC(0).Status.Connected, 5000)
    End Function

    <Fact>
    Public Sub Verbindung_fehlende_SPS_gemeldet_und_erneut_versucht()
        Dim Tvl = Anlegen("start.tvp", Seite("255|1|2|3"))
        Dim Config = IO.Path.Combine(IO.Path.GetDirectoryName(Tvl), "Tags/PLC1/config.tvplc")
        ' Changes the connection type and removes the "COM1" text, so the first attempt reports
        ' the PLC as not found.
        IO.File.WriteAllText(Config, IO.File.ReadAllText(Config).Replace("<ConnectionTyp>5", "<ConnectionTyp>1").Replace("COM1", ""))
        Dim f = Starten(Tvl)
        Try
            Assert.True(Warten(Function() LabelInfo.Contains("nicht gefunden"), 5000))
            Assert.False(PLC(0).Status.Connected)
            ' Setting ComPort while running lets a later attempt connect, which shows the runtime
            ' retries.
            PLC(0).ComPort = "COM1"
            Assert.True(Verbunden(f))
            Assert.StartsWith("PLC PLC1(127.0.0.1) verbunden.", LabelInfo)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Live_Werte_Sichtbarkeit_und_Farben()
        Dim Felder = {"Bit", "Wert", "Zahl", "Gross", "Wort", "DWort", "Zeit", "Zeichen", "Text"}
        Dim Elemente As New List(Of String)
        For i = 0 To Felder.Length - 1
            ' Each field shows the tag of the same name, and the fields are stacked 30 px apart
            ' from y = 10.
            Elemente.Add(Element("IOField", 10, 10 + 30 * i, Felder(i), "Output_Var", Tags & Felder(i)))
        Next
        ' Aus and Ein differ only in Visible, "2" versus "1". With Wert at 200, inside 100..255,
        ' Aus is hidden and Ein shown.
        Elemente.Add(Element("IOField", 200, 10, "Aus", "Visible_Var", Tags & "Wert", "Visible", "2", "Visible_From", "100", "Visible_To", "255"))
        Elemente.Add(Element("Button", 200, 50, "Ein", "Visible_Var", Tags & "Wert", "Visible", "1", "Visible_From", "100", "Visible_To", "255"))
        Elemente.Add(Element("TextField", 200, 90, "Farbe", "Backcolor_Var", Tags & "Merker", "Backcolor_CS", "CS1"))
        Elemente.Add(Element("Button", 200, 130, "Minus", "Backcolor_Var", Tags & "Zahl", "Backcolor_CS", "CS1"))
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3", Elemente.ToArray())))
        Try
            ' Obj holds the nine fields at indices 0..8, then Aus, Ein, Farbe and Minus at 9..12.
            Dim Obj = (From t In Felder.Concat({"Aus", "Ein", "Farbe", "Minus"}) Select Objekt(f, t)).ToArray()
            ' Ein starts hidden, so its visibility at the end must come from the live value.
            Obj(10).Visible = False
            ' Fills data block 10 from byte 0. The offsets match the reads in the other tests: Bit
            ' is mask 2 in byte 0, Wert is at 1, Zahl at 2, Gross at 4, Wort at 8, DWort at 10 and
            ' Text at 26.
            Schreiben(libnodave.daveDB, 0, &H2, 200, &HFB, &H2E, &HFF, &HFE, &HEE, &H90, &HFD, &HE8, &HEE, &H6B, &H28, 0,
                      &H24, &H12, &H31, &H23, &H59, &H58, 0, 0, 65, 66, 67, 0, 8, 3, 120, 121, 122)
            ' Flag byte 5 is set to 10 for the Merker tag that colours Farbe.
            Sps().writeBytes(libnodave.daveFlags, 0, 5, 1, {10})
            Assert.True(Verbunden(f))
            Dim Erwartet = {"1", "200", "-1234", "-70000", "65000", "4000000000", "2024.12.31 23:59:58", "ABC", "xyz"}
            ' Waits until the last field has its value before comparing all nine.
            Assert.True(Warten(Function() Obj(8).Text = "xyz", 3000))
            Assert.Equal(Erwartet, (From o In Obj.Take(9) Select o.Text).ToArray())
            Assert.False(Obj(9).Visible)
            Assert.True(Obj(10).Visible)
            ' Both background colours come from colour set CS1: 10 in the flags gives (30,0,0),
            ' and Zahl gives (20,0,0).
            Assert.Equal(Color.FromArgb(255, 30, 0, 0), Obj(11).BackColor)
            ' -1234 lies below 0..255 and still finds its colour.
            Assert.Equal(Color.FromArgb(255, 20, 0, 0), Obj(12).BackColor)
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Eingabe_gefiltert_und_mit_Enter_geschrieben()
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3",
            Element("IOField", 10, 10, "", "Input_Var", Tags & "Zahl"), Element("IOField", 10, 50, "", "Input_Var", Tags & "Wert"),
            Element("IOField", 10, 90, "", "Input_Var", Tags & "Gross"), Element("IOField", 10, 130, "", "Input_Var", Tags & "Text"),
            Element("IOField", 10, 170, "", "Input_Var", Tags & "DWort"))))
        Try
            ' Ordered by Top, the fields are Zahl, Wert, Gross, Text and DWort.
            Dim Feld = (From c In f.Panel_Window.Controls.OfType(Of TextBox)() Order By c.Top).ToArray()
            Assert.True(Verbunden(f))
            ' "x" and the second "-" are filtered out. Enter writes -12, which arrives as FF F4.
            Tippen(Feld(0), "-1x2-" & vbCr)
            ' The third digit is rejected, since 256 does not fit the byte tag. Only 25 is
            ' written.
            Tippen(Feld(1), "256" & vbCr)
            ' The final 9 would overflow, so -2147483648 is written as 80 00 00 00. Similarly,
            ' 4294967295 arrives as FF FF FF FF.
            Tippen(Feld(2), "-21474836489" & vbCr)
            Tippen(Feld(3), "abc" & vbCr)
            Tippen(Feld(4), "42949672951" & vbCr)
            Assert.Equal({"-12", "25", "-2147483648", "abc", "4294967295"}, (From t In Feld Select t.Text).ToArray())
            Assert.Equal({&HFF, &HF4}, Lesen(2, 2))
            Assert.Equal(25, Lesen(1, 1)(0))
            Assert.Equal({&H80, 0, 0, 0}, Lesen(4, 4))
            ' The text arrives with its two header bytes, 8 and 3, before the characters.
            Assert.Equal({8, 3, 97, 98, 99}, Lesen(26, 5))
            Assert.Equal({&HFF, &HFF, &HFF, &HFF}, Lesen(10, 4))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Variable_Steuern_schreibt_festen_Wert_toggeln_kehrt_Bit_um()
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3",
            Element("Button", 10, 10, "Los", "CtrlCmd", "Drücken | Variable Steuern | " & Tags & "Wort | 4711", "CtrlCmd", "Loslassen | Variable Steuern | " & Tags & "Wort | 0"),
            Element("TextField", 10, 50, "Minus", "CtrlCmd", "Klicken | Variable Steuern | " & Tags & "Gross | -5"),
            Element("Button", 10, 90, "Um", "CtrlCmd", "Klicken | Boolsche Variable toggeln | " & Tags & "Bit"))))
        Try
            Assert.True(Verbunden(f))
            ' Waits until the background sender is idle, so its writes cannot overlap the button
            ' commands.
            Assert.True(Warten(Function() Not f.BGWorker_SendVars.IsBusy, 2000))
            Maus(Objekt(f, "Los"), "OnMouseDown")
            Maus(Objekt(f, "Minus"), "OnMouseClick")
            ' Pressing writes 4711, which is 0x1267, to Wort. Releasing then writes 0.
            Assert.Equal({&H12, &H67}, Lesen(8, 2))
            Maus(Objekt(f, "Los"), "OnMouseUp")
            Assert.Equal({0, 0}, Lesen(8, 2))
            ' The -5 from Minus arrives as FF FF FF FB in Gross.
            Assert.Equal({&HFF, &HFF, &HFF, &HFB}, Lesen(4, 4))
            ' Clears byte 0 so the first toggle starts from a known zero bit.
            Schreiben(libnodave.daveDB, 0, 0)
            Maus(Objekt(f, "Um"), "OnMouseClick")
            Assert.Equal(2, Lesen(0, 1)(0) And 2)
            Maus(Objekt(f, "Um"), "OnMouseClick")
            Assert.Equal(0, Lesen(0, 1)(0) And 2)
        Finally
            Schliessen(f)
        End Try
    End Sub

End Class
