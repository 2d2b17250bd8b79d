''' <summary>
''' Der schwarze Hintergrund hinter der Runtime. OpenTVL setzt Titel ("TVRT - Visuname") und Größe:
''' im Vollbild randlos und maximiert, sonst Auflösung plus Rahmen; Form1 gehört ihm und liegt davor.
''' </summary>
Public Class Blackground
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        Me.BackColor = System.Drawing.Color.Black
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New System.Drawing.Point(0, 0)
    End Sub

    ' Ohne Fenstermanager liegt das zuletzt erzeugte Fenster oben: die Runtime nach ihrem Erscheinen nach vorn holen
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        For Each Fenster As Form In Me.OwnedForms
            AddHandler Fenster.Shown, AddressOf Fenster_Shown
        Next
    End Sub

    Private Sub Fenster_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Form).BringToFront()
    End Sub

End Class
