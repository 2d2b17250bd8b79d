Imports System.IO
Imports VelriTra
Imports Xunit

''' <summary>Störmeldungen mit Form_Meldungen und die Rezeptverwaltung.</summary>
Public Class AlarmRezeptTests

    <Fact>
    Public Sub Stoermeldung_erscheint_mit_Text_und_geht()
        Dim Tvl = Anlegen("start.tvp", Seite("255|1|2|3"))
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(Tvl), "Tags/PLC1/Alarmtable.tvat"),
            "<BriroLix_Error_Table><Config><ErrorDB>20</ErrorDB><MaxError>64</MaxError></Config>" &
            "<Error><Address>10.0</Address><Text>Motor heiss</Text><Typ>Fehler</Typ><Acknowledgment>Keine</Acknowledgment></Error>" &
            "<Error><Address>17.2</Address><Text>Tuer offen</Text><Typ>Meldung</Typ><Acknowledgment>Keine</Acknowledgment></Error></BriroLix_Error_Table>")
        ' Gruppenbits in den Bytes 6 bis 9 (Gruppe 0 = Byte 9 Bit 0), Gruppe j in den Bytes 10+4j bis 13+4j
        Sps().writeBytes(libnodave.daveDB, 20, 6, 12, {0, 0, 0, 3, 0, 0, 0, 0, 0, 0, 0, 4})
        ' Byte 9 was set to 3, which sets groups 0 and 1, and byte 17 to 4, which is bit 2. Group
        ' 1 spans bytes 14 to 17, so 17.2 "Tuer offen" is active from the start, while 10.0 in
        ' group 0 is still clear.
        Dim f = Starten(Tvl)
        Try
            Dim Liste = Form_Meldungen.DefInstance.ListMeldungen
            ' Warten pumps messages until the alarm form is visible with one entry or 5 seconds
            ' have passed.
            Assert.True(Warten(Function() Form_Meldungen.DefInstance.Visible AndAlso Liste.Items.Count = 1, 5000))
            ' Each entry is the address, two spaces, then the text from Alarmtable.tvat.
            Assert.Equal("17.2  Tuer offen", Liste.Items(0))
            ' Group 0's bit is already set, so writing 1 to byte 10 only raises bit 0, and 10.0
            ' "Motor heiss" joins the list after 17.2.
            Sps().writeBytes(libnodave.daveDB, 20, 10, 1, {1})
            Assert.True(Warten(Function() Liste.Items.Count = 2, 3000))
            Assert.Equal("10.0  Motor heiss", Liste.Items(1))
            ' Zeroing all twelve bytes clears every group and message bit, so the list empties.
            Sps().writeBytes(libnodave.daveDB, 20, 6, 12, New Byte(11) {})
            Assert.True(Warten(Function() Liste.Items.Count = 0, 3000))
        Finally
            ' Form_Meldungen is a shared default instance. Hiding it, and closing the runtime even
            ' after a failed assertion, keeps it out of the next test.
            Form_Meldungen.DefInstance.Hide()
            Schliessen(f)
        End Try
    End Sub

    Private Shared Function Feld(ByVal f As Form1, ByVal Name As String) As Object
        ' Reads a private field of Form1. An array field comes back as the same array object, so
        ' writing an element through the result changes the form's data.
        Return GetType(Form1).GetField(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
    End Function

    ''' <summary>Satz r (ab 1) des Rezept-Index, Satzlänge 41.</summary>
    Private Shared Function Satz(ByVal Index As Byte(), ByVal r As Integer) As Byte()
        ' Record r starts at byte (r - 1) * 41; record 8, for example, starts at byte 287. Past
        ' the end of the data, Skip and Take return fewer bytes or none.
        Return Index.Skip((r - 1) * 41).Take(41).ToArray()
    End Function

    <Fact>
    Public Sub Rezept_neu_speichern_oeffnen_loeschen()
        Dim Tvl = Anlegen("start.tvp", Seite("255|1|2|3"))
        Dim Index = Path.Combine(Path.GetDirectoryName(Tvl), "Recipes/RezDB_VA01.irdbx")
        ' Without the index that Anlegen wrote, the runtime creates a new one at start and shows a
        ' message, which the queued OK answers.
        File.Delete(Index)
        Antworten("OK")
        Dim f = Starten(Tvl)
        Try
            Assert.True(f.Panel1.Visible)
            Assert.True(File.Exists(Index))
            Maus(f.Rez_Neu, "OnClick")
            f.RezCombo.Text = "Rezept A"
            ' Element (2,3) of Rezeptur gets 5.5, so a later load can be told apart from the
            ' cleared value 0.
            Feld(f, "Rezeptur")(2, 3) = 5.5F
            Antworten("OK")
            Maus(f.Rez_Save, "OnClick")
            Assert.Equal("Rezept erfolgreich gespeichert.", f.RezStatus.Text)
            Assert.Equal({"Rezept A"}, f.RezCombo.Items.Cast(Of String).ToArray())
            Dim Daten = File.ReadAllBytes(Index)
            ' After saving, record 8, the count, is 1. Record 10 holds the name "Rezept A" as 8
            ' characters starting at byte 2, and record 12 starts with 1.
            Assert.Equal(1, Satz(Daten, 8)(0))
            Assert.Equal("Rezept A", Text.Encoding.ASCII.GetString(Satz(Daten, 10), 2, 8))
            Assert.Equal(1, Satz(Daten, 12)(0))
            Maus(f.Rez_Neu, "OnClick")
            Assert.Equal(0.0F, Feld(f, "Rezeptur")(2, 3))
            f.RezCombo.Text = "Rezept A"
            Maus(f.Rez_Open, "OnClick")
            Assert.Equal("Rezept erfolgreich geladen.", f.RezStatus.Text)
            Assert.Equal(5.5F, Feld(f, "Rezeptur")(2, 3))
            Antworten("Yes")
            Maus(f.Rez_Del, "OnClick")
            Assert.Equal("Rezept erfolgreich gelöscht.", f.RezStatus.Text)
            Assert.Empty(f.RezCombo.Items)
            ' Deleting sets the first byte of record 12 back to 0.
            Assert.Equal(0, Satz(File.ReadAllBytes(Index), 12)(0))
            ' unter dem gelöschten Namen wieder speichern: wiederherstellen (Ja), dann speichern
            f.RezCombo.Text = "Rezept A"
            ' Saving under a deleted recipe's name first asks whether to restore it ("Yes"), then
            ' confirms the save ("OK"). The count afterwards is 1, not 2.
            Antworten("Yes", "OK")
            Maus(f.Rez_Save, "OnClick")
            Assert.Equal("Rezept erfolgreich gespeichert.", f.RezStatus.Text)
            Assert.Equal({"Rezept A"}, f.RezCombo.Items.Cast(Of String).ToArray())
            Assert.Equal(1, Satz(File.ReadAllBytes(Index), 8)(0))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Rezeptliste_markiert_sperrt_und_zweites_Oeffnen()
        Dim Tvl = Anlegen("start.tvp", Seite("255|1|2|3"))
        Dim Index = Path.Combine(Path.GetDirectoryName(Tvl), "Recipes/RezDB_VA01.irdbx")
        ' drei Rezepte: A gespeichert (1), B übernommen (2), C gesperrt (3)
        Dim Daten(18 * 41 - 1) As Byte
        ' The buffer of 18 records (18 * 41 bytes) begins with the header records of the empty
        ' index; every byte beyond them stays zero.
        File.ReadAllBytes(Index).CopyTo(Daten, 0)
        Daten(7 * 41) = 3
        For n = 1 To 3
            ' Recipe n uses records 7 + 3n to 9 + 3n: records 10 to 12 for n = 1, up to records 16
            ' to 18 for n = 3. The first record holds name length 1 in byte 0 and the byte 64 + n
            ' at byte 2, giving the names A, B and C. The other two records start with n, the
            ' state listed in the comment above.
            Daten((6 + 3 * n) * 41) = 1 : Daten((6 + 3 * n) * 41 + 2) = CByte(64 + n)
            Daten((7 + 3 * n) * 41) = CByte(n)
            Daten((8 + 3 * n) * 41) = CByte(n)
        Next
        File.WriteAllBytes(Index, Daten)
        Dim f = Starten(Tvl)
        Try
            ' The list leaves out the locked C and marks the taken-over B with " *".
            Assert.Equal({"A", "B *"}, f.RezCombo.Items.Cast(Of String).ToArray())
            f.RezCombo.Text = "C"
            Dim Rest = Antworten("OK")
            Maus(f.Rez_Save, "OnClick")
            ' Antworten hands back its queue, so an empty queue shows that a message appeared and
            ' was answered. Saving the locked C only shows that message, and the count stays at 3.
            Assert.Empty(Rest)
            Assert.Equal(3, Satz(File.ReadAllBytes(Index), 8)(0))
            f.RezCombo.Text = "B *"
            Rest = Antworten("OK")
            ' Opening "B *" also shows a message, and the marked name becomes the open recipe.
            Maus(f.Rez_Open, "OnClick")
            Assert.Empty(Rest)
            Assert.Equal("B *", f.RezIsOpen.Text)
        Finally
            Schliessen(f)
        End Try
        ' das zweite Öffnen findet die Datenbank vor und legt keine neue an
        Dim Nochmal = Antworten("OK")
        f = Starten(Tvl)
        Try
            Assert.Equal({"A", "B *"}, f.RezCombo.Items.Cast(Of String).ToArray())
            ' The OK queued before the second start is still unused, so no message appeared at
            ' startup. Schliessen disposes its timer.
            Assert.Single(Nochmal)
            ' das übernommene Rezept aus der Liste speichern: kein zweiter Eintrag
            f.RezCombo.Text = "B *"
            Antworten("OK")
            Maus(f.Rez_Save, "OnClick")
            Assert.Equal("Rezept erfolgreich gespeichert.", f.RezStatus.Text)
            ' Saving the listed B leaves the count at 3.
            Assert.Equal(3, Satz(File.ReadAllBytes(Index), 8)(0))
        Finally
            Schliessen(f)
        End Try
    End Sub

    <Fact>
    Public Sub Rezept_zur_SPS_nur_in_Betriebsart_Einrichten()
        Dim f = Starten(Anlegen("start.tvp", Seite("255|1|2|3")))
        Try
            ' The transfer needs the PLC connection, so the test waits up to 5 seconds for PLC(0)
            ' to report connected.
            Assert.True(Warten(Function() PLC(0).Status.Connected, 5000))
            f.RezCombo.Text = "A"
            f.RezIsOpen.Text = "A"
            ' In Betriebsart 0 the button only shows a message and leaves the status empty. With 2
            ' the recipe goes to the PLC and the status reports success.
            Betriebsart = 0
            Dim Rest = Antworten("OK")
            Maus(f.Rez_SPS, "OnClick")
            Assert.Empty(Rest)
            Assert.Equal("", f.RezStatus.Text)
            Betriebsart = 2
            Maus(f.Rez_SPS, "OnClick")
            Assert.Equal("Übertragung erfolgreich beendet", f.RezStatus.Text)
        Finally
            ' Betriebsart is shared state, so it is reset before the next test.
            Betriebsart = 0
            Schliessen(f)
        End Try
    End Sub

End Class
