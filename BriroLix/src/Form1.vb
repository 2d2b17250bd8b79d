' Declares, for one part of the partial window class Form1, the controls it holds as fields.
' Because each field is declared WithEvents, any Form1 method can attach to that control's events
' with a Handles clause. Assigning a different object to such a field moves those handlers to the
' new object.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Eigenerstellte VAriablen"
    ''' <summary>
    ''' Friend makes these fields reachable from any code in the same assembly, not only from Form1.
    ''' Each field holds Nothing until a control is assigned, so reading its members earlier throws
    ''' a NullReferenceException.
    ''' </summary>
    Friend WithEvents NavGear As System.Windows.Forms.ListView
    Friend WithEvents Shape01 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Shape02 As System.Windows.Forms.Label
    Friend WithEvents Shape03 As System.Windows.Forms.Label
    Friend WithEvents Panel_Steuerungen As System.Windows.Forms.Panel
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other fields, Line5 is Public, so code outside the assembly that holds a Form1
    ''' instance can also read or replace it. Replacing it also moves any Handles-bound handlers to
    ''' the new label.
    ''' </summary>
    Public WithEvents Line5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' WinForms groups radio buttons by parent container. Checking one of RadioButton1 to
    ''' RadioButton8 clears only the others that share its direct parent, not those placed on a
    ''' different panel.
    ''' </summary>
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    ''' <summary>
    ''' An ImageList is a component, not a visible control. It only stores images that other
    ''' controls can refer to by index or key.
    ''' </summary>
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ListView_General As System.Windows.Forms.ListView
    Friend WithEvents GraphicsPreview As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' MenuItem belongs to the older MainMenu and ContextMenu model rather than to ToolStrip. Its
    ''' events, such as Click, bind through WithEvents just like those of the controls.
    ''' </summary>
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents NavRightClick_Panel As System.Windows.Forms.Panel
    Friend WithEvents NavRightClick_Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView_General As System.Windows.Forms.DataGridView
    Friend WithEvents Label_DataGridView As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents RegistryPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each Button_Reg_ field is declared next to a PictureBox_Reg_ field with the same suffix. A
    ''' maintainer renaming one of them should keep the suffixes matched.
    ''' </summary>
    Friend WithEvents Button_Reg_TVREZ As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVREZ As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Reg_TVARC As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVARC As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Reg_TVAT As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVAT As System.Windows.Forms.PictureBox
#End Region
End Class
