' Declares the form's controls as Friend WithEvents fields of the partial Form1, so other parts of
' the class can bind event handlers to them with Handles clauses, and other code in the same
' assembly can reach them. The declarations create no controls: each field stays Nothing until an
' instance is assigned to it. Because the fields are WithEvents, assigning a new control detaches
' the Handles-bound handlers from the old one and attaches them to the new one. The controls
' include button-and-picture-box pairs, panels, buttons, text boxes, labels, check boxes, a tree
' view, a combo box and one menu item.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Form Variables"

    ''' <summary>
    ''' The Reg fields are buttons and picture boxes that share a suffix, plus buttons and a label
    ''' without a partner. A Handles clause naming any of them fails to compile if the field is
    ''' renamed or removed.
    ''' </summary>
    Friend WithEvents Button_Reg_TVP As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVP As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Reg_TVL As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVL As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Reg_ALL As System.Windows.Forms.Button
    Friend WithEvents Button_Reg_Close As System.Windows.Forms.Button
    Friend WithEvents Label_Reg_Info As System.Windows.Forms.Label
    Friend WithEvents Button_Reg_Del As System.Windows.Forms.Button
    Friend WithEvents Button_Reg_TVPLC As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Reg_TVPLC As System.Windows.Forms.PictureBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents NavRightClick_Label5 As System.Windows.Forms.Label
    Friend WithEvents NavRightClick_Label4 As System.Windows.Forms.Label
    Friend WithEvents NavRightClick_Label3 As System.Windows.Forms.Label
    Friend WithEvents NavRightClick_Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Node events such as AfterSelect can be bound by Handles clauses because the field is
    ''' declared WithEvents.
    ''' </summary>
    Friend WithEvents TreeView_Steuerungen As System.Windows.Forms.TreeView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents ComboBox12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Declaration order has no effect on layout or tab order; those depend on properties and on
    ''' the order the controls are added to their containers.
    ''' </summary>
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the classic System.Windows.Forms.MenuItem type, which belongs in a MainMenu or
    ''' ContextMenu, not a MenuStrip.
    ''' </summary>
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem

#End Region

End Class
