''' <summary>
''' Edits the named colour sets of the current project, each holding a name, ten border text values
''' and nineteen colours kept in the shared ColorSets array. Showing the form reloads the array with
''' OpenCSF and lists every named, non-deleted set in the combo box. Picking a set copies its values
''' into the text boxes and colour labels, and the user edits the colours through the shared
''' ColorDialog. Add fills the next free slot, Save overwrites the slot whose name matches, and
''' Delete only flags the slot; each of them writes the whole array back with SaveCSF.
''' Button_New_Click resets the editor and disables Save and Delete until a set is picked from the
''' list.
''' </summary>
Public Class Form_ColorSet

    ''' <summary>
    ''' Only hides the form. The form object stays alive, and on the next show the VisibleChanged
    ''' handler reloads the list from the project.
    ''' </summary>
    Private Sub Button_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ok.Click
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Fires on both hide and show, but only the show branch does any work, so the list and editor
    ''' are rebuilt from the project every time the form appears.
    ''' </summary>
    Private Sub Form_ColorSet_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' An empty ProjectDirectory means the page belongs to no project, so there is nothing
            ' to load. The form then hides itself, which raises VisibleChanged again with Visible
            ' False and does nothing more.
            If ProjectDirectory <> "" Then
                ' Reloads ColorSets from the project before the list is built, so the combo box
                ' reflects what is stored rather than earlier in-memory changes.
                OpenCSF(ProjectDirectory)
                Dim index, keepindex As Integer
                ComboBox_Auswahl_CS.Items.Clear()
                ' The code treats the returned index as the end of the occupied slots: every loop
                ' here scans 0 to keepindex - 1, and Add writes into slot keepindex itself.
                keepindex = NextFreeIndex(ColorSets, 1)
                ' For 0 To -1 would not run anyway, so with no occupied slots this guard just
                ' leaves the list empty.
                If keepindex > 0 Then
                    For index = 0 To keepindex - 1
                        ' Unnamed and Deleted slots stay out of the list. For example, slots {A, B
                        ' flagged Deleted, C} give keepindex 3, and the combo box lists A and C.
                        If Not ColorSets(index).Name = "" And Not ColorSets(index).Deleted Then
                            ComboBox_Auswahl_CS.Items.Add(ColorSets(index).Name)
                        End If
                    Next index
                End If
                ' Called directly to start with a blank editor: no selection, zero borders, grey
                ' colours, and Add as the only enabled action.
                Button_New_Click(sso, sea)
            Else
                MsgBox("Dieser Seite gehört zu keinem Projekt. Kein ColorSet verfügbar.", MsgBoxStyle.Information, "Kein ColorSet verfügbar")
                Me.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gainsboro and "0" serve as the blank state. Clearing the combo text may raise
    ''' SelectedIndexChanged, and that handler ignores empty text, so the reset is not undone. Save
    ''' and Delete stay disabled until a set is loaded from the list.
    ''' </summary>
    Private Sub Button_New_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_New.Click
        ComboBox_Auswahl_CS.Text = ""
        TextBox_Name_CS.Text = ""
        TextBox_CS_01.Text = "0"
        TextBox_CS_02.Text = "0"
        TextBox_CS_03.Text = "0"
        TextBox_CS_04.Text = "0"
        TextBox_CS_05.Text = "0"
        TextBox_CS_06.Text = "0"
        TextBox_CS_07.Text = "0"
        TextBox_CS_08.Text = "0"
        TextBox_CS_09.Text = "0"
        TextBox_CS_10.Text = "0"
        Label_Color_01.BackColor = Drawing.Color.Gainsboro
        Label_Color_02.BackColor = Drawing.Color.Gainsboro
        Label_Color_03.BackColor = Drawing.Color.Gainsboro
        Label_Color_04.BackColor = Drawing.Color.Gainsboro
        Label_Color_05.BackColor = Drawing.Color.Gainsboro
        Label_Color_06.BackColor = Drawing.Color.Gainsboro
        Label_Color_07.BackColor = Drawing.Color.Gainsboro
        Label_Color_08.BackColor = Drawing.Color.Gainsboro
        Label_Color_09.BackColor = Drawing.Color.Gainsboro
        Label_Color_10.BackColor = Drawing.Color.Gainsboro
        Label_Color_11.BackColor = Drawing.Color.Gainsboro
        Label_Color_12.BackColor = Drawing.Color.Gainsboro
        Label_Color_13.BackColor = Drawing.Color.Gainsboro
        Label_Color_14.BackColor = Drawing.Color.Gainsboro
        Label_Color_15.BackColor = Drawing.Color.Gainsboro
        Label_Color_16.BackColor = Drawing.Color.Gainsboro
        Label_Color_17.BackColor = Drawing.Color.Gainsboro
        Label_Color_18.BackColor = Drawing.Color.Gainsboro
        Label_Color_19.BackColor = Drawing.Color.Gainsboro
        Button_Add.Enabled = True
        Button_Save.Enabled = False
        Button_Delete.Enabled = False
    End Sub
    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        ' A name is required because every later lookup (selection, Save, Delete) finds a slot by
        ' exact name match.
        If TextBox_Name_CS.Text = "" Then
            MsgBox("Es wurde kein Name für dieses ColorSet vergeben." + vbCrLf + _
                    "Ohne Namen kann das ColorSet nicht gespeichert werden." + vbCrLf + _
                    "Bitte vergeben sie einen Namen.", MsgBoxStyle.Information, "Keinen Namen angegeben")
            Exit Sub
        End If
        Dim keepindex, t As Integer
        ' Duplicate check over every occupied slot, including ones flagged Deleted. A deleted
        ' set's name therefore still blocks Add.
        keepindex = NextFreeIndex(ColorSets, 1)
        For t = 0 To keepindex - 1
            If TextBox_Name_CS.Text = ColorSets(t).Name Then
                MsgBox("Der Name " + TextBox_Name_CS.Text + " ist bereits vorhanden." + vbCrLf + _
                         "Um dieses ColorSet zu Ändern, bitte <Speichern> drücken.", MsgBoxStyle.Information, "Name bereits vorhanden")
                Exit Sub
            End If
        Next t
        ' The new set takes the free slot. With three occupied slots, keepindex is 3 and the set
        ' goes into ColorSets(3).
        ColorSets(keepindex).Name = TextBox_Name_CS.Text
        ' Border values are stored as the strings typed into the text boxes. The ten text boxes
        ' map one to one onto Border_01 to Border_10.
        ColorSets(keepindex).Border_01 = TextBox_CS_01.Text
        ColorSets(keepindex).Border_02 = TextBox_CS_02.Text
        ColorSets(keepindex).Border_03 = TextBox_CS_03.Text
        ColorSets(keepindex).Border_04 = TextBox_CS_04.Text
        ColorSets(keepindex).Border_05 = TextBox_CS_05.Text
        ColorSets(keepindex).Border_06 = TextBox_CS_06.Text
        ColorSets(keepindex).Border_07 = TextBox_CS_07.Text
        ColorSets(keepindex).Border_08 = TextBox_CS_08.Text
        ColorSets(keepindex).Border_09 = TextBox_CS_09.Text
        ColorSets(keepindex).Border_10 = TextBox_CS_10.Text
        ' The label BackColor is the only place an edited colour lives until Add or Save copies it
        ' into the array.
        ColorSets(keepindex).Color_01 = Label_Color_01.BackColor
        ColorSets(keepindex).Color_02 = Label_Color_02.BackColor
        ColorSets(keepindex).Color_03 = Label_Color_03.BackColor
        ColorSets(keepindex).Color_04 = Label_Color_04.BackColor
        ColorSets(keepindex).Color_05 = Label_Color_05.BackColor
        ColorSets(keepindex).Color_06 = Label_Color_06.BackColor
        ColorSets(keepindex).Color_07 = Label_Color_07.BackColor
        ColorSets(keepindex).Color_08 = Label_Color_08.BackColor
        ColorSets(keepindex).Color_09 = Label_Color_09.BackColor
        ColorSets(keepindex).Color_10 = Label_Color_10.BackColor
        ColorSets(keepindex).Color_11 = Label_Color_11.BackColor
        ColorSets(keepindex).Color_12 = Label_Color_12.BackColor
        ColorSets(keepindex).Color_13 = Label_Color_13.BackColor
        ColorSets(keepindex).Color_14 = Label_Color_14.BackColor
        ColorSets(keepindex).Color_15 = Label_Color_15.BackColor
        ColorSets(keepindex).Color_16 = Label_Color_16.BackColor
        ColorSets(keepindex).Color_17 = Label_Color_17.BackColor
        ColorSets(keepindex).Color_18 = Label_Color_18.BackColor
        ColorSets(keepindex).Color_19 = Label_Color_19.BackColor
        ColorSets(keepindex).Used = True
        ' Setting Text to the item just added selects it. That runs SelectedIndexChanged, which
        ' copies the same values back and enables Save and Delete.
        ComboBox_Auswahl_CS.Items.Add(TextBox_Name_CS.Text)
        ComboBox_Auswahl_CS.Text = TextBox_Name_CS.Text
        ' The whole collection is written to the project at once; closing the dialog does not
        ' write anything. Reading it back lists the new set in Form1's colour-set boxes too.
        SaveCSF(ProjectDirectory)
        OpenCSF(ProjectDirectory)
    End Sub
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' When the name field differs from the selected combo text, Save asks first and then
        ' stores under the typed name, so a set cannot be renamed through Save.
        If Not TextBox_Name_CS.Text = ComboBox_Auswahl_CS.Text Then
            If MsgBox("Das Ausgewähle ColorSet und der Angegebene Name sind unterschiedlich." + vbCrLf + _
                    "Soll trotzdem versucht werden auf den Angegebenen Namen zu speichern?", MsgBoxStyle.YesNo, "Namen sind Unterschiedlich") = MsgBoxResult.No Then _
            Exit Sub
        End If
        ' This check comes after the mismatch prompt. An empty name with a selected set therefore
        ' asks first and is rejected afterwards.
        If TextBox_Name_CS.Text = "" Then
            MsgBox("Es wurde kein Name für dieses ColorSet vergeben." + vbCrLf + _
                    "Ohne Namen kann das ColorSet nicht gespeichert werden." + vbCrLf + _
                    "Bitte vergeben sie einen Namen.", MsgBoxStyle.Information, "Keinen Namen angegeben")
            Exit Sub
        End If
        Dim keepindex, t As Integer
        ' Save never appends. It only overwrites the first slot whose name equals the typed name,
        ' and slots flagged Deleted can match too.
        keepindex = NextFreeIndex(ColorSets, 1)
        For t = 0 To keepindex - 1
            If TextBox_Name_CS.Text = ColorSets(t).Name Then
                ' keepindex is reused to hold the matching slot. The slot's Name is rewritten with
                ' the same value, so a set keeps its name.
                keepindex = t
                ColorSets(keepindex).Name = TextBox_Name_CS.Text
                ColorSets(keepindex).Border_01 = TextBox_CS_01.Text
                ColorSets(keepindex).Border_02 = TextBox_CS_02.Text
                ColorSets(keepindex).Border_03 = TextBox_CS_03.Text
                ColorSets(keepindex).Border_04 = TextBox_CS_04.Text
                ColorSets(keepindex).Border_05 = TextBox_CS_05.Text
                ColorSets(keepindex).Border_06 = TextBox_CS_06.Text
                ColorSets(keepindex).Border_07 = TextBox_CS_07.Text
                ColorSets(keepindex).Border_08 = TextBox_CS_08.Text
                ColorSets(keepindex).Border_09 = TextBox_CS_09.Text
                ColorSets(keepindex).Border_10 = TextBox_CS_10.Text
                ColorSets(keepindex).Color_01 = Label_Color_01.BackColor
                ColorSets(keepindex).Color_02 = Label_Color_02.BackColor
                ColorSets(keepindex).Color_03 = Label_Color_03.BackColor
                ColorSets(keepindex).Color_04 = Label_Color_04.BackColor
                ColorSets(keepindex).Color_05 = Label_Color_05.BackColor
                ColorSets(keepindex).Color_06 = Label_Color_06.BackColor
                ColorSets(keepindex).Color_07 = Label_Color_07.BackColor
                ColorSets(keepindex).Color_08 = Label_Color_08.BackColor
                ColorSets(keepindex).Color_09 = Label_Color_09.BackColor
                ColorSets(keepindex).Color_10 = Label_Color_10.BackColor
                ColorSets(keepindex).Color_11 = Label_Color_11.BackColor
                ColorSets(keepindex).Color_12 = Label_Color_12.BackColor
                ColorSets(keepindex).Color_13 = Label_Color_13.BackColor
                ColorSets(keepindex).Color_14 = Label_Color_14.BackColor
                ColorSets(keepindex).Color_15 = Label_Color_15.BackColor
                ColorSets(keepindex).Color_16 = Label_Color_16.BackColor
                ColorSets(keepindex).Color_17 = Label_Color_17.BackColor
                ColorSets(keepindex).Color_18 = Label_Color_18.BackColor
                ColorSets(keepindex).Color_19 = Label_Color_19.BackColor
                ' Reselects the saved name in the combo box. The item list needs no rebuild
                ' because no name changed.
                ComboBox_Auswahl_CS.Text = TextBox_Name_CS.Text
                ' Unlike Add and Delete, Save does not call OpenCSF afterwards, so ColorSets keeps
                ' the values just written.
                SaveCSF(ProjectDirectory)
                Exit Sub
            End If
        Next t
        ' Reached only when no occupied slot carries the typed name. New sets must go through Add.
        MsgBox("Der Name " + TextBox_Name_CS.Text + " ist nicht vorhanden." + vbCrLf + _
                "Um dieses ColorSet hinzu zu fügen, bitte <Hinzufügen> drücken.", MsgBoxStyle.Information, "Name nicht vorhanden")
    End Sub
    Private Sub Button_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Delete.Click
        ' Delete runs only when the typed name equals the selected combo text, so it removes
        ' exactly the set shown in the editor.
        If Not TextBox_Name_CS.Text = ComboBox_Auswahl_CS.Text Then
            MsgBox("Das Ausgewähle ColorSet und der Angegebene Name sind unterschiedlich." + vbCrLf + _
                    "Löschen des ColorSet nicht möglich.", MsgBoxStyle.YesNo, "Namen sind Unterschiedlich")
            Exit Sub
        End If
        Dim keepindex, t, keepindex2, t2 As Integer
        keepindex = NextFreeIndex(ColorSets, 1)
        ' The first slot with the name is flagged Deleted, not cleared. It stays below the free
        ' index with its data intact, and only the list filter hides it.
        For t = 0 To keepindex - 1
            If TextBox_Name_CS.Text = ColorSets(t).Name Then
                ColorSets(t).Deleted = True
                ComboBox_Auswahl_CS.Items.Remove(TextBox_Name_CS.Text)
                ' The flag is written and the array read back before the list is rebuilt. The
                ' rebuild uses the same filter as VisibleChanged, so deleted and unnamed slots
                ' drop out.
                SaveCSF(ProjectDirectory)
                OpenCSF(ProjectDirectory)
                ComboBox_Auswahl_CS.Items.Clear()
                keepindex2 = NextFreeIndex(ColorSets, 1)
                If keepindex2 > 0 Then
                    For t2 = 0 To keepindex2 - 1
                        If Not ColorSets(t2).Name = "" And Not ColorSets(t2).Deleted Then
                            ComboBox_Auswahl_CS.Items.Add(ColorSets(t2).Name)
                        End If
                    Next t2
                End If
                ' After a delete the editor returns to the blank New state, so the removed set's
                ' values do not stay on screen.
                Button_New_Click(sso, sea)
                Exit Sub
            End If
        Next t
    End Sub
    Private Sub ComboBox_Auswahl_CS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Auswahl_CS.SelectedIndexChanged
        ' Empty text comes from the New reset. Returning early stops the lookup from reporting a
        ' missing name.
        If Not ComboBox_Auswahl_CS.Text = "" Then
            Dim keepindex, t As Integer
            keepindex = NextFreeIndex(ColorSets, 1)
            For t = 0 To keepindex - 1
                ' The first slot with the selected name supplies the values. The loop assumes the
                ' list was built from the same ColorSets contents.
                If ComboBox_Auswahl_CS.Text = ColorSets(t).Name Then
                    TextBox_Name_CS.Text = ColorSets(t).Name
                    TextBox_CS_01.Text = ColorSets(t).Border_01
                    TextBox_CS_02.Text = ColorSets(t).Border_02
                    TextBox_CS_03.Text = ColorSets(t).Border_03
                    TextBox_CS_04.Text = ColorSets(t).Border_04
                    TextBox_CS_05.Text = ColorSets(t).Border_05
                    TextBox_CS_06.Text = ColorSets(t).Border_06
                    TextBox_CS_07.Text = ColorSets(t).Border_07
                    TextBox_CS_08.Text = ColorSets(t).Border_08
                    TextBox_CS_09.Text = ColorSets(t).Border_09
                    TextBox_CS_10.Text = ColorSets(t).Border_10
                    Label_Color_01.BackColor = ColorSets(t).Color_01
                    Label_Color_02.BackColor = ColorSets(t).Color_02
                    Label_Color_03.BackColor = ColorSets(t).Color_03
                    Label_Color_04.BackColor = ColorSets(t).Color_04
                    Label_Color_05.BackColor = ColorSets(t).Color_05
                    Label_Color_06.BackColor = ColorSets(t).Color_06
                    Label_Color_07.BackColor = ColorSets(t).Color_07
                    Label_Color_08.BackColor = ColorSets(t).Color_08
                    Label_Color_09.BackColor = ColorSets(t).Color_09
                    Label_Color_10.BackColor = ColorSets(t).Color_10
                    Label_Color_11.BackColor = ColorSets(t).Color_11
                    Label_Color_12.BackColor = ColorSets(t).Color_12
                    Label_Color_13.BackColor = ColorSets(t).Color_13
                    Label_Color_14.BackColor = ColorSets(t).Color_14
                    Label_Color_15.BackColor = ColorSets(t).Color_15
                    Label_Color_16.BackColor = ColorSets(t).Color_16
                    Label_Color_17.BackColor = ColorSets(t).Color_17
                    Label_Color_18.BackColor = ColorSets(t).Color_18
                    Label_Color_19.BackColor = ColorSets(t).Color_19
                    ' Save and Delete become available only once a stored set has been loaded into
                    ' the editor.
                    Button_Save.Enabled = True
                    Button_Delete.Enabled = True
                    Exit Sub
                End If
            Next t
            ' Reached when a listed name has no slot, meaning the list and ColorSets are out of
            ' step. The message asks the user to close and reopen the colour set manager, which
            ' rebuilds both on the next show.
            MsgBox("Der Name " + ComboBox_Auswahl_CS.Text + " ist nicht vorhanden." + vbCrLf + _
                    "Bitte Beenden und Starten sie die ColorSet Verwaltung bitte nocheinmal.", MsgBoxStyle.Information, "Name nicht vorhanden")
        End If
    End Sub
    ''' <summary>
    ''' Each colour label opens the shared dialog seeded with the label's current colour. Cancelling
    ''' leaves the label as it was, and only OK replaces it.
    ''' </summary>
    Private Sub Label_Color_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_01.Click
        ColorDialog1.Color = Label_Color_01.BackColor
        ' ShowDialog is modal. The label changes only after the dialog closes with OK.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_01.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_02.Click
        ColorDialog1.Color = Label_Color_02.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_02.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_03.Click
        ColorDialog1.Color = Label_Color_03.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_03.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_04.Click
        ColorDialog1.Color = Label_Color_04.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_04.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_05.Click
        ColorDialog1.Color = Label_Color_05.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_05.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_06.Click
        ColorDialog1.Color = Label_Color_06.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_06.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_07.Click
        ColorDialog1.Color = Label_Color_07.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_07.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_08_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_08.Click
        ColorDialog1.Color = Label_Color_08.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_08.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_09.Click
        ColorDialog1.Color = Label_Color_09.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_09.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Label 10 feeds Color_10 in Add, Save and selection. Labels and Color fields match by their
    ''' number.
    ''' </summary>
    Private Sub Label_Color_10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_10.Click
        ColorDialog1.Color = Label_Color_10.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_10.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_11.Click
        ColorDialog1.Color = Label_Color_11.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_11.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_12.Click
        ColorDialog1.Color = Label_Color_12.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_12.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_13.Click
        ColorDialog1.Color = Label_Color_13.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_13.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_14.Click
        ColorDialog1.Color = Label_Color_14.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_14.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_15.Click
        ColorDialog1.Color = Label_Color_15.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_15.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_16.Click
        ColorDialog1.Color = Label_Color_16.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_16.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_17.Click
        ColorDialog1.Color = Label_Color_17.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_17.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Label_Color_18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_18.Click
        ColorDialog1.Color = Label_Color_18.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_18.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' The last of the nineteen identical label handlers. Each label has its own handler and there
    ''' is no shared routine, so a change to the pattern has to be made in all nineteen.
    ''' </summary>
    Private Sub Label_Color_19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Color_19.Click
        ColorDialog1.Color = Label_Color_19.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Label_Color_19.BackColor = ColorDialog1.Color
        End If
    End Sub
End Class
