''' <summary>
''' Befehlseditor: baut einen Steuerbefehl "Auslöser | Befehl | Argument(e)", wie ihn die Runtime
''' ausführt ("Variable Steuern | Variable | Wert"), und hängt ihn an die ControlCommandos des gewählten
''' Elements und an ListBox_Steuern. Versteckt statt geschlossen, wie die anderen Auswahlfenster; die
''' Argumentfelder werden danach geleert, damit der nächste Befehl nur seine eigenen hat.
''' </summary>
Public Class Form_Steuern

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        Me.Visible = False
    End Sub

    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        If Gindex = -1 Or ComboBox_Ausloeser.Text = "" Or ComboBox_Befehl.Text = "" Then
            MsgBox("Bitte Auslöser und Befehl wählen.", MsgBoxStyle.Information, "Kein Befehl")
            Exit Sub
        End If
        If ComboBox_Befehl.Text = "Variable Steuern" And TextBox_Steuerwert.Text = "" Then
            MsgBox("Bitte den Wert angeben, den die Variable bekommt.", MsgBoxStyle.Information, "Kein Wert")
            Exit Sub
        End If
        Dim Befehl As String = ComboBox_Ausloeser.Text & " | " & ComboBox_Befehl.Text
        If ComboBox_Befehl.Text = "Seite laden" And ComboBox_Seiten.Text <> "" Then Befehl = Befehl & " | " & ComboBox_Seiten.Text
        If TextBox_Wert.Text <> "" Then Befehl = Befehl & " | " & TextBox_Wert.Text
        If TextBox_Steuerwert.Text <> "" Then Befehl = Befehl & " | " & TextBox_Steuerwert.Text
        If ComboBox_Gruppe.Text <> "" Then Befehl = Befehl & " | " & ComboBox_Gruppe.Text

        Select Case ConNow
            Case 1
                ExtLabel(Gindex).ControlCommandos.Add(Befehl)
            Case 2
                ExtTextEA(Gindex).ControlCommandos.Add(Befehl)
            Case 3
                ExtButton(Gindex).ControlCommandos.Add(Befehl)
            Case 4
                ExtPictureBox(Gindex).ControlCommandos.Add(Befehl)
            Case 5
                ExtComboBox(Gindex).ControlCommandos.Add(Befehl)
        End Select
        Form1.ListBox_Steuern.Items.Add(Befehl)
        ComboBox_Seiten.SelectedIndex = -1
        TextBox_Wert.Clear()
        TextBox_Steuerwert.Clear()
        ComboBox_Gruppe.SelectedIndex = -1
        Me.Visible = False
    End Sub

End Class
