' Declares the controls, timers, background workers and working state of the main Windows form.
' The constructor first records a shared default instance and then builds the controls through
' InitializeComponent. Dispose releases the component container before the base form cleans itself
' up.
Imports GroundModul

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that need disposal along with the form; Dispose checks it for Nothing
    ''' before calling it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let event handlers attach through Handles clauses, and assigning a new
    ''' control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel_Window As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AxMediaPlayer1 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents SndTimer As System.Windows.Forms.Timer
    Friend WithEvents AxMediaPlayer2 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents Notruf As System.Windows.Forms.Timer
    Friend WithEvents AxMediaPlayer3 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents AxMediaPlayer4 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents AxMediaPlayer5 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents AxMediaPlayer6 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents AxMediaPlayer7 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents AxMediaPlayer8 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents Rez_Open As System.Windows.Forms.PictureBox
    Friend WithEvents Rez_SPS As System.Windows.Forms.PictureBox
    Friend WithEvents Rez_Del As System.Windows.Forms.PictureBox
    Friend WithEvents Rez_Save As System.Windows.Forms.PictureBox
    Friend WithEvents Rez_Neu As System.Windows.Forms.PictureBox
    Friend WithEvents RezLabel3 As System.Windows.Forms.Label
    Friend WithEvents RezIsOpen As System.Windows.Forms.Label
    Friend WithEvents RezLabel2 As System.Windows.Forms.Label
    Friend WithEvents RezStatus As System.Windows.Forms.TextBox
    Friend WithEvents RezLabel1 As System.Windows.Forms.Label
    Friend WithEvents RezCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SiteTimer As System.Windows.Forms.Timer
    Friend WithEvents BGWorker_ReadVars As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGWorker_SendVars As System.ComponentModel.BackgroundWorker
    Friend WithEvents BGWorker_ConnectPLC As System.ComponentModel.BackgroundWorker
    Friend WithEvents ConnectionTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Shared across every Form1 instance; New replaces it only when it is Nothing or already
    ''' disposed, so the first live form keeps it until that form is disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1, m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Each of these arrays is declared with upper bound 0, so it starts with one element that
    ''' holds Nothing.
    ''' </summary>
    Private TopLabel(0) As System.Windows.Forms.Label
    Private TopTextEA(0) As System.Windows.Forms.TextBox
    Private TopButton(0) As System.Windows.Forms.Button
    Private ExtLabel(0) As Extended_Label
    Private ExtTextEA(0) As Extended_EAFeld
    Private ExtButton(0) As Extended_Button
    Private RezPower, RezBrain, RezCancel, ToSPSProof As Boolean
    Private Rezeptur(,) As Single
    Private C_Rezeptur(,) As Single
    Private RezPath As String
    Private F_Buttler As Byte
    Private ErrCancel As Boolean
    Private BigF As Integer
    ''' <summary>
    ''' Bounds of 32 give 33 by 33 elements, indexed 0 to 32 in both dimensions.
    ''' </summary>
    Private OldErrArray(32, 32) As Integer
    Private Info(5) As String
    Private Gindex As Integer = -1
    Private ConNow As Byte = 0
    Private BalRes As System.Drawing.Size
    Private pb_var As Byte
    Private CrossCursor As Boolean = False
    Private mPos, aPos, sPos, ßPos As System.Drawing.Point
    Private mOldCursor As System.Windows.Forms.Cursor
    Private Puffer() As Byte
    Private EmptyIndex, GCIndex As System.Windows.Forms.Control
    Private ErrSettings(3) As String
    Private verz As String = ""
    Private ProjectDirectory As String
    Private ButtonPressText As String
    ''' <summary>
    ''' Dim at class level makes these fields Private; the ArrayList and Hashtable are created anew
    ''' for each form instance.
    ''' </summary>
    Dim ReadContainer As Tag_ReadWrite_Struct
    Dim WriteContainer As Tag_ReadWrite_Struct
    Dim ReadingVar As New System.Collections.ArrayList
    Dim SendingVar As New System.Collections.Hashtable
    Private LastPageLoad As String
    Private LastVisuEnd, SiteTimerBreak As Boolean

    Public Sub New()
        ' The base Form constructor must run before InitializeComponent builds and adds the
        ' controls.
        MyBase.New()
        ' The first Form1 (the one the start shows) is the default instance the sound module uses.
        If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then m_vb6FormDefInstance = Me

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from the finalizer, and then managed components must not
        ' be touched; the base Dispose runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
