' Declares the editor window's state fields and the Windows Forms controls it is built from, as a
' Partial class deriving from Form. None of the fields is given an initial value here, so each
' Boolean starts False, each Byte and Integer 0, each Point at (0,0), and each reference field,
' the Puffer array included, is Nothing until assigned. Every control is declared WithEvents, so
' handlers bound with Handles clauses follow whatever instance currently sits in the field, and
' storing a new instance moves those handlers to it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' One ToolTip instance can serve many controls, each with its own text set through SetToolTip.
	''' </summary>
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_Window As System.Windows.Forms.Panel

#End Region

#Region " Variablendeklaration "

    ''' <summary>
    ''' Class-level Dim fields are Private. With VB's default overflow checking, arithmetic that
    ''' takes a Byte below 0 or above 255 throws OverflowException instead of wrapping.
    ''' </summary>
    Dim pb_var As Byte
    Dim StartOver As Byte

    ''' <summary>
    ''' Point is a structure. Assigning one of these fields to another copies the coordinates, and
    ''' setting X or Y on a field changes it in place. Doing the same on a property that returns a
    ''' Point, such as Control.Location, edits only a temporary copy.
    ''' </summary>
    Dim mPos As Point
    Dim aPos As Point
    Dim rPos_v As Point
    Dim rPos_h As Point
    Dim mOldCursor As Cursor
    ''' <summary>
    ''' Stays Nothing until ReDim allocates it, so reading Length or indexing before then throws.
    ''' ReDim Preserve keeps existing bytes when resizing, and plain ReDim clears them.
    ''' </summary>
    Dim Puffer() As Byte
    Dim SaveOverWrite As Boolean
    Dim IsOpenOrNew As Boolean
    ''' <summary>
    ''' Holding a Control here does not keep it on the form. Removing the control from its parent's
    ''' Controls collection leaves this reference set until it is cleared explicitly.
    ''' </summary>
    Dim EmptyIndex As Control
    Dim GCIndex As Control
    Dim IsOpening As Byte
    Dim ResizeID As Byte
    Dim SR_Block As Boolean
    Dim MultiShape As Boolean
    Dim CurrentControl As Control
    ''' <summary>
    ''' Starts as Nothing. VB's string comparison with = and Len treat Nothing like an empty string,
    ''' but calling .Length on it throws NullReferenceException.
    ''' </summary>
    Dim ProjectSaveFile As String
    Dim ButtonTextTemp As String
    Dim ResizerActive As Boolean
    ''' <summary>
    ''' Integer fields hold values from -2147483648 to 2147483647 and start at 0 until assigned.
    ''' </summary>
    Dim Lefti As Integer
    Dim Topi As Integer
    Dim MaxX As Integer
    Dim MaxY As Integer
    ''' <summary>
    ''' Graphics wraps a native drawing surface and implements IDisposable. Anything drawn through a
    ''' Graphics obtained from CreateGraphics is not retained and disappears the next time the
    ''' control repaints.
    ''' </summary>
    Dim g As Graphics

#End Region

#Region " Windows"
    Friend WithEvents GroupBox_Einstellungen As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Allgemein1_NurText As System.Windows.Forms.TextBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
#End Region

#Region " Position Grösse"
    Friend WithEvents Label_Obj_Position As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a string, so position and size values must be parsed. TextChanged
    ''' fires for programmatic assignments as well as typing, so writing a value back can re-enter
    ''' its own handler.
    ''' </summary>
    Friend WithEvents TextBox_Obj_Left As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Obj_Top As System.Windows.Forms.TextBox
    Friend WithEvents Label_Obj_X1 As System.Windows.Forms.Label
    Friend WithEvents Label_Obj_X2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Obj_Width As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Obj_Height As System.Windows.Forms.TextBox
    Friend WithEvents Label_Obj_Grosse As System.Windows.Forms.Label
#End Region

#Region " Page und Objekte "
    ''' <summary>
    ''' Panel is a container, and child controls placed in it are positioned relative to its client
    ''' area rather than to the form.
    ''' </summary>
    Friend WithEvents P_Objekte As System.Windows.Forms.Panel
    Friend WithEvents P_Setup_Seite As System.Windows.Forms.Panel
    Friend WithEvents Label_Page_PickColor As System.Windows.Forms.Label
    Friend WithEvents Label_Page_Color As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents PictureBox_Up As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Down As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes. A MainMenu appears only once
    ''' it is assigned to the form's Menu property.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem_Datei As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Bearbeiten As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Extras As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Hilfe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_New As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Open As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Save As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_SaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Beenden As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Cut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Copy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Paste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Delete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Hilfskreuz As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Info As System.Windows.Forms.MenuItem
#End Region

#Region " Schrift und Farben "
    Friend WithEvents Button_SchriftColor_Schrift As System.Windows.Forms.Button
    Friend WithEvents Label_SchriftColor_Choose_BGC As System.Windows.Forms.Label
    Friend WithEvents Label_SchriftColor_BGfarbe As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein1_Text As System.Windows.Forms.TextBox
    Friend WithEvents Label_SchriftColor_Choose_TC As System.Windows.Forms.Label
    Friend WithEvents Label_SchriftColor_Textfarbe As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it, not only on a
    ''' user click.
    ''' </summary>
    Friend WithEvents CheckBox_SchriftColor_Flach As System.Windows.Forms.CheckBox
    Friend WithEvents Button_SchriftColor_Text_W As System.Windows.Forms.Button
    Friend WithEvents Button_SchriftColor_Text_C As System.Windows.Forms.Button
    Friend WithEvents Button_SchriftColor_Text_O As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Schalter As System.Windows.Forms.CheckBox
#End Region

#Region " Load und Save "
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file, and FileName is
    ''' meaningful only in that case.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
#End Region

#Region " Fonsterbesetzung "
    Friend WithEvents MenuItem_Fenster As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Homepage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Vordergrund As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Hintergrund As System.Windows.Forms.MenuItem
#End Region

#Region " Labels als Buttons "
    Friend WithEvents Label_Allgemein As System.Windows.Forms.Label
    Friend WithEvents Label_SchriftColor As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern As System.Windows.Forms.Label
    Friend WithEvents Label_Sonstiges As System.Windows.Forms.Label
#End Region

#Region " Panels für Anzeige von Objekteigenschaften "
    Friend WithEvents P_Obj_Allgemein1 As System.Windows.Forms.Panel
    Friend WithEvents P_Obj_Fonts As System.Windows.Forms.Panel
    Friend WithEvents P_Obj_Sonstiges As System.Windows.Forms.Panel
#End Region

#Region " Objekteinstellungen "
    Friend WithEvents Label_Allgemein1_Text As System.Windows.Forms.Label
    Friend WithEvents Label_Allgemein1_Gedruckt As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein1_Gedruckt As System.Windows.Forms.TextBox

    Friend WithEvents Label_Steuern_Steuern As System.Windows.Forms.Label

    Friend WithEvents P_Obj_Position As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Sonstiges_Hilfetext As System.Windows.Forms.TextBox
    Friend WithEvents Label_Sonstiges_Hilfetext As System.Windows.Forms.Label
    Friend WithEvents P_Obj_Steuern As System.Windows.Forms.Panel

    Friend WithEvents P_Obj_Allgemein2 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem_Hilfe_Hilfe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents Label_Steuern_AVar As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern_Offset_X As System.Windows.Forms.Label
    Friend WithEvents TextBox_Steuern_Offset_X As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Steuern_Offset_Y As System.Windows.Forms.TextBox
    Friend WithEvents Label_Steuern_Offset_Y As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern_Anzeigen As System.Windows.Forms.Label
    Friend WithEvents TextBox_Steuern_WertBis As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Steuern_WertVon As System.Windows.Forms.TextBox
    Friend WithEvents Label_Steuern_WertBis As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern_WertVon As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern_Variable As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing whenever no entry is selected.
    ''' </summary>
    Friend WithEvents ComboBox_Steuern_Objekt As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Steuern_Objekt As System.Windows.Forms.Label
    Friend WithEvents Label_Steuern_EVar As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein2_Untergrenze As System.Windows.Forms.TextBox
    Friend WithEvents Label_Allgemein2_Obergrenze As System.Windows.Forms.Label
    Friend WithEvents Label_Allgemein2_Untergrenze As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein2_Obergrenze As System.Windows.Forms.TextBox

#End Region

    Friend WithEvents Label_BG_Picture As System.Windows.Forms.Label
    Friend WithEvents Label_Page_Sound As System.Windows.Forms.Label
    Friend WithEvents CheckBox_BG_Stretch As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Page_SoundLoop As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop. It fires only
    ''' while Enabled is True, at roughly Interval milliseconds, and never while the UI thread is
    ''' blocked.
    ''' </summary>
    Friend WithEvents SndTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' AxMediaPlayer is an ActiveX interop wrapper, so it works only where the underlying COM
    ''' control is registered on the machine.
    ''' </summary>
    Friend WithEvents AxMediaPlayer2 As AxMediaPlayer.AxMediaPlayer
    Friend WithEvents Label_Page_Name As System.Windows.Forms.Label
    Friend WithEvents TextBox_Page_Name As System.Windows.Forms.TextBox
    Friend WithEvents Auswahl As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein2_Komma1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Allgemein2_Komma2 As System.Windows.Forms.Label
    Friend WithEvents Label_Allgemein2_Komma1 As System.Windows.Forms.Label
    Friend WithEvents Label_Allgemein2_Feldtyp As System.Windows.Forms.Label
    Friend WithEvents TextBox_Allgemein2_Komma2 As System.Windows.Forms.TextBox
    Friend WithEvents Rezeptblock As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox_Page_SoundGroup As System.Windows.Forms.TextBox
    Friend WithEvents AxMediaPlayer1 As AxMediaPlayer.AxMediaPlayer
    ''' <summary>
    ''' ToolStripContainer provides four edge panels for docking tool strips around a central
    ''' content panel.
    ''' </summary>
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip_System As System.Windows.Forms.ToolStrip
    Friend WithEvents TextBox_Steuern_EVar As System.Windows.Forms.TextBox
    Friend WithEvents Button_Call_Variablen_09 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Steuern_Visible_Var As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Allgemein2_Datentyp As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Allgemein2_Feldtyp As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SplitContainer splits its area into Panel1 and Panel2, divided at SplitterDistance pixels.
    ''' </summary>
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents ComboBox_CS_Textfarbe As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_CS_Hintergrundfarbe As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem_ColorSet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Settings As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like SndTimer, this timer ticks on the UI thread, so its Tick handler can touch controls
    ''' directly but delays the interface if it runs long.
    ''' </summary>
    Friend WithEvents Timer_GlobalKey As System.Windows.Forms.Timer
    Friend WithEvents P_Obj_Allgemein3 As System.Windows.Forms.Panel
    Friend WithEvents Button_Call_Graphics_02 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Object_Picture As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Object_Stretch As System.Windows.Forms.CheckBox
    Friend WithEvents Label_Object_Picture As System.Windows.Forms.Label
    Friend WithEvents Label_Object_PickColor As System.Windows.Forms.Label
    Friend WithEvents Label_Object_Color As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton_AddComboBox As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label_Seiten_Grosse As System.Windows.Forms.Label
End Class
