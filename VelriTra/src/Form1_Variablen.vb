Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Tastensperre"

    ''' <summary>
    ''' Tastensperre nach KeyLock der Projektdatei (KeyCheck, gesetzt von GS_LoadRoutine): das Fenster
    ''' sieht jede Taste vor seinen Controls und verwirft die gesperrten Kombinationen. Taskleiste und
    ''' Taskmanager (WinCheck) gehören zum Desktop und sind von hier aus nicht zu sperren.
    ''' </summary>
    Private Sub HookKeyboard()
        Me.KeyPreview = True
        AddHandler Me.KeyDown, AddressOf KeyHook
    End Sub

    Private Sub KeyHook(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If (KeyCheck.Alt_Tab And e.Alt And e.KeyCode = Keys.Tab) Or _
           (KeyCheck.Alt_F4 And e.Alt And e.KeyCode = Keys.F4) Or _
           (KeyCheck.Alt_Esc And e.Alt And e.KeyCode = Keys.Escape) Or _
           (KeyCheck.Str_Esc And e.Control And e.KeyCode = Keys.Escape) Or _
           (KeyCheck.Str_Alt_Entf And e.Control And e.Alt And e.KeyCode = Keys.Delete) Or _
           (KeyCheck.Win And (e.KeyCode = Keys.LWin Or e.KeyCode = Keys.RWin)) Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

#Region "Variablen der Seite"

    ''' <summary>
    ''' Sammelt die Variablen, die der SiteTimer liest: je Objekt der Seite und je *_Var-Name ein
    ''' Eintrag aus der TagTable, mit Objektart, Index (Tag) und gesteuerter Eigenschaft.
    ''' </summary>
    Private Sub GetReadingVars()
        Dim i As Integer
        ReadingVar.Clear()
        For i = 0 To TopLabel.Length - 1
            If Not TopLabel(i) Is Nothing Then
                AddReadingVar(ExtLabel(i).Visible_Var, ObjektTypIO.Label, i, ObjectPosition.Visibility)
                AddReadingVar(ExtLabel(i).Backcolor_Var, ObjektTypIO.Label, i, ObjectPosition.Backcolor)
                AddReadingVar(ExtLabel(i).Forecolor_Var, ObjektTypIO.Label, i, ObjectPosition.Forecolor)
            End If
        Next
        For i = 0 To TopTextEA.Length - 1
            If Not TopTextEA(i) Is Nothing Then
                AddReadingVar(ExtTextEA(i).Visible_Var, ObjektTypIO.Eingabe, i, ObjectPosition.Visibility)
                AddReadingVar(ExtTextEA(i).Backcolor_Var, ObjektTypIO.Eingabe, i, ObjectPosition.Backcolor)
                AddReadingVar(ExtTextEA(i).Forecolor_Var, ObjektTypIO.Eingabe, i, ObjectPosition.Forecolor)
                AddReadingVar(ExtTextEA(i).Output_Var, ObjektTypIO.Eingabe, i, ObjectPosition.Wert)
            End If
        Next
        For i = 0 To TopButton.Length - 1
            If Not TopButton(i) Is Nothing Then
                AddReadingVar(ExtButton(i).Visible_Var, ObjektTypIO.Button, i, ObjectPosition.Visibility)
                AddReadingVar(ExtButton(i).Backcolor_Var, ObjektTypIO.Button, i, ObjectPosition.Backcolor)
                AddReadingVar(ExtButton(i).Forecolor_Var, ObjektTypIO.Button, i, ObjectPosition.Forecolor)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sammelt die Variablen, die geschrieben werden, unter ihrem Namen: Input_Var der EA-Felder und
    ''' die Variable jedes Befehls "Variable Steuern | Variable | Wert" mit dem Wert in Tag_Value und
    ''' die jedes "Boolsche Variable toggeln | Variable".
    ''' </summary>
    Private Sub GetSendingVars()
        Dim i As Integer
        Dim Kommandos As New ArrayList
        SendingVar.Clear()
        For i = 0 To TopTextEA.Length - 1
            If Not TopTextEA(i) Is Nothing Then
                AddSendingVar(ExtTextEA(i).Input_Var, "")
                Kommandos.AddRange(ExtTextEA(i).ControlCommandos)
            End If
        Next
        For i = 0 To TopLabel.Length - 1
            If Not TopLabel(i) Is Nothing Then Kommandos.AddRange(ExtLabel(i).ControlCommandos)
        Next
        For i = 0 To TopButton.Length - 1
            If Not TopButton(i) Is Nothing Then Kommandos.AddRange(ExtButton(i).ControlCommandos)
        Next
        For Each Kommando As String In Kommandos
            Dim Befehl() As String = Split(Kommando, " | ")
            If Befehl.Length > 3 AndAlso Befehl(1) = "Variable Steuern" Then AddSendingVar(Befehl(2), Befehl(3))
            If Befehl.Length > 2 AndAlso Befehl(1) = "Boolsche Variable toggeln" Then AddSendingVar(Befehl(2), "")
        Next
    End Sub

    Private Sub AddReadingVar(ByVal TagName As String, ByVal Typ As ObjektTypIO, ByVal ID As Integer, ByVal Pos As ObjectPosition)
        If FindTag(TagName, ReadContainer) Then
            ReadContainer.Obj_Typ = Typ
            ReadContainer.Obj_ID = ID
            ReadContainer.Obj_Pos = Pos
            ReadingVar.Add(ReadContainer)
        End If
    End Sub

    Private Sub AddSendingVar(ByVal TagName As String, ByVal Wert As String)
        If FindTag(TagName, WriteContainer) Then
            WriteContainer.Tag_Value = Wert
            SendingVar(TagName) = WriteContainer
        End If
    End Sub

    ''' <summary>
    ''' Sucht "PLC-Ordner\Datei|Variable" in der TagTable und übernimmt PLC und Adresse.
    ''' </summary>
    Private Function FindTag(ByVal TagName As String, ByRef Container As Tag_ReadWrite_Struct) As Boolean
        If TagName = "" Then Return False
        For Each Tag As TagStruct In TagTable
            If Tag.TagName = TagName Then
                Container = New Tag_ReadWrite_Struct
                Container.PLC_ID = Tag.PLC_ID
                Container.Tag_Typ = Tag.Tag_Typ
                Container.Tag_Area = Tag.Tag_Area
                Container.Tag_AreaNumber = Tag.Tag_AreaNumber
                Container.Tag_Adress = Tag.Tag_Adress
                Container.Tag_Bit = Tag.Tag_Bit
                Container.Tag_Loop = Tag.Tag_Loop
                Container.Tag_Format = Tag.Tag_Format
                Return True
            End If
        Next
        Return False
    End Function

#End Region

End Class
