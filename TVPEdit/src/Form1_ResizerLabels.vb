' Declares sixteen public Label fields on the form, eight named Line_ and eight named Shape_;
' these declarations neither create nor place them, so each stays Nothing until assigned.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Form Designer"

    ''' <summary>
    ''' WithEvents lets methods bind to these labels' events through Handles clauses, and assigning
    ''' a new Label to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents Line_Cross_O As System.Windows.Forms.Label
    Public WithEvents Line_Cross_S As System.Windows.Forms.Label
    Public WithEvents Line_Cross_W As System.Windows.Forms.Label
    Public WithEvents Line_Cross_N As System.Windows.Forms.Label
    Public WithEvents Line_Bottom As System.Windows.Forms.Label
    Public WithEvents Line_Top As System.Windows.Forms.Label
    Public WithEvents Line_Right As System.Windows.Forms.Label
    Public WithEvents Line_Left As System.Windows.Forms.Label
    ''' <summary>
    ''' Being Public, these Shape_ fields, like the Line_ ones, can be read or replaced from outside
    ''' the form.
    ''' </summary>
    Public WithEvents Shape_NW As System.Windows.Forms.Label
    Public WithEvents Shape_NO As System.Windows.Forms.Label
    Public WithEvents Shape_SO As System.Windows.Forms.Label
    Public WithEvents Shape_SW As System.Windows.Forms.Label
    Public WithEvents Shape_N As System.Windows.Forms.Label
    Public WithEvents Shape_W As System.Windows.Forms.Label
    Public WithEvents Shape_O As System.Windows.Forms.Label
    Public WithEvents Shape_S As System.Windows.Forms.Label

#End Region
End Class
