' Loads an XML error table for messages sent from the PLC to the HMI, then enables the Notruf
' timer. XMLDurchlauf walks the document, and the code then reads XMLstrFileData as records
' separated by "<br>", each holding a key and a value separated by "|=|". A first pass counts the
' "Error" records to size ErrTabelle. A second pass stores the setup values in FSetupArray and the
' error fields in ErrTabelle.
Imports libnodave
Imports System.Xml
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows-Formular-Designer generierter Code "


#End Region

#Region "Error PLC -> HMI"

    Private Sub OpenErrTable(ByVal ErrTableFile As String)
        'Error Tabelle mit Meldungs Text laden
        Dim i As Integer, ErrCount As Integer
        Dim TmpArray() As String, TmpArrayDetail() As String
        Dim XMLdoc As New XmlDocument

        XMLstrFileData = "" 'alte Daten löschen
        XMLdoc.Load(ErrTableFile)
        'Alle XML Tags durchgehen
        XMLDurchlauf(XMLdoc.DocumentElement)

        'alte Daten löschen
        ErrCount = -1

        'Array durchgehen
        TmpArray = Split(XMLstrFileData, "<br>")
        ' ErrCount starts at -1, so three Error records leave it at 2, which is the upper bound of
        ' the rows.
        For i = 0 To TmpArray.Length - 1
            TmpArrayDetail = Split(TmpArray(i), "|=|")
            If TmpArrayDetail(0) = "Error" Then ErrCount = ErrCount + 1
        Next i
        Erase ErrTabelle
        ' Columns hold address, text, type and acknowledgment in that order; with no Error records
        ' the first dimension is empty.
        ReDim ErrTabelle(ErrCount, 3)

        'alte Daten löschen
        ErrCount = -1

        'Array durchgehen
        For i = 0 To TmpArray.Length - 1
            TmpArrayDetail = Split(TmpArray(i), "|=|")
            If TmpArrayDetail(0) = "PLC" Then
                ' Values are kept only when the record splits into exactly a key and a value.
                If TmpArrayDetail.Length = 2 Then FSetupArray(0) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "ErrorDB" Then
                If TmpArrayDetail.Length = 2 Then FSetupArray(1) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "MaxError" Then
                If TmpArrayDetail.Length = 2 Then FSetupArray(2) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "Cycle" Then
                If TmpArrayDetail.Length = 2 Then FSetupArray(3) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "Error" Then
                ErrCount = ErrCount + 1
            ElseIf TmpArrayDetail(0) = "Address" Then
                ' Fields fill the row of the most recent Error record, so each one must follow its
                ' Error tag.
                If TmpArrayDetail.Length = 2 Then ErrTabelle(ErrCount, 0) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "Text" Then
                If TmpArrayDetail.Length = 2 Then ErrTabelle(ErrCount, 1) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "Typ" Then
                If TmpArrayDetail.Length = 2 Then ErrTabelle(ErrCount, 2) = TmpArrayDetail(1)
            ElseIf TmpArrayDetail(0) = "Acknowledgment" Then
                If TmpArrayDetail.Length = 2 Then ErrTabelle(ErrCount, 3) = TmpArrayDetail(1)
            End If
        Next i
        ' Mit MaxError > 0 wertet Notruf laufend aus (BigF), sonst nur die ersten Durchläufe
        BigF = Val(FSetupArray(2))
        ' The timer is enabled only after the table and setup values are filled.
        Notruf.Enabled = True
    End Sub

#End Region

End Class
