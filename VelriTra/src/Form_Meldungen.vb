''' <summary>
''' Meldefenster: listet die anstehenden Störmeldungen in der Reihenfolge ihres Auftretens (ErrorArray
''' aus Notruf_Tick) mit ihren Texten aus der Fehlertabelle (ErrTabelle: Adresse Byte.Bit im
''' Fehler-DB, Text). Gruppe j (Zeile j+1) liegt in den Bytes 10+4j bis 13+4j, Spalte 1 bis 8 ist das
''' letzte Byte davon, Spalte 25 bis 32 das erste.
''' </summary>
Public Class Form_Meldungen
    Inherits System.Windows.Forms.Form

    Private Shared m_DefInstance As Form_Meldungen
    Friend WithEvents ListMeldungen As System.Windows.Forms.ListBox
    Friend WithEvents Aktualisieren As System.Windows.Forms.Timer

    Public Shared Property DefInstance() As Form_Meldungen
        Get
            If m_DefInstance Is Nothing OrElse m_DefInstance.IsDisposed Then m_DefInstance = New Form_Meldungen
            DefInstance = m_DefInstance
        End Get
        Set(ByVal Value As Form_Meldungen)
            m_DefInstance = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.ListMeldungen = New System.Windows.Forms.ListBox
        Me.ListMeldungen.Dock = DockStyle.Fill
        Me.Controls.Add(Me.ListMeldungen)
        Me.Aktualisieren = New System.Windows.Forms.Timer
        Me.Aktualisieren.Interval = 500
        Me.Aktualisieren.Enabled = True
        Me.Text = "Meldungen"
        Me.Size = New System.Drawing.Size(400, 200)
        Me.TopMost = True
    End Sub

    Private Sub Aktualisieren_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Aktualisieren.Tick
        If Not Me.Visible Then Exit Sub
        Dim Meldungen As New ArrayList
        Dim Nr As Integer, Zeile As Integer, Spalte As Integer
        For Nr = 1 To AllFehler
            For Zeile = 1 To 32
                For Spalte = 1 To 32
                    If ErrorArray(Zeile, Spalte) = Nr Then Meldungen.Add(Meldetext((10 + 4 * (Zeile - 1) + 3 - (Spalte - 1) \ 8) & "." & ((Spalte - 1) Mod 8)))
                Next
            Next
        Next
        If String.Join(vbLf, Meldungen.ToArray()) <> String.Join(vbLf, ListMeldungen.Items.Cast(Of Object).ToArray()) Then
            ListMeldungen.Items.Clear()
            ListMeldungen.Items.AddRange(Meldungen.ToArray())
        End If
    End Sub

    ''' <summary>Text der Fehlertabelle zur Adresse, sonst die Adresse selbst.</summary>
    Private Function Meldetext(ByVal Adresse As String) As String
        For n As Integer = 0 To ErrTabelle.GetUpperBound(0)
            If ErrTabelle(n, 0) = Adresse Then Return Adresse & "  " & ErrTabelle(n, 1)
        Next
        Return Adresse
    End Function

End Class
