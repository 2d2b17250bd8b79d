Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these arrays is declared with upper bound 0, so it holds one element, index 0, and
    ''' that element is Nothing until assigned.
    ''' </summary>
    Dim TopLabel(0) As System.Windows.Forms.Label
    Dim TopTextEA(0) As System.Windows.Forms.TextBox
    Dim TopButton(0) As System.Windows.Forms.Button
    Dim TopComboBox(0) As System.Windows.Forms.ComboBox
    Dim TopPictureBox(0) As System.Windows.Forms.PictureBox
    Dim CrossCursor As Boolean = False
    ''' <summary>
    ''' Upper bound 1 gives two Integer slots, indices 0 and 1, both starting at 0.
    ''' </summary>
    Dim ObjectCopy(1) As Integer

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Arrow keys count as input keys so they reach the form's key events instead of moving focus
    ''' between controls. keyData includes modifier bits, so Shift+Left or Ctrl+Up do not match
    ''' here. Every other key falls off the end and returns False without asking the base class.
    ''' </summary>
    Protected Overloads Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                Return True
        End Select
    End Function

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component list is disposed only on an explicit Dispose, because during finalization
        ' the managed objects it holds may already have been collected.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths so the form's own window handle is always released.
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
