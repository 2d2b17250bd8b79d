<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ColorSet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Color_10 = New System.Windows.Forms.Label
        Me.Label_Color_09 = New System.Windows.Forms.Label
        Me.Label_Color_08 = New System.Windows.Forms.Label
        Me.Label_Color_07 = New System.Windows.Forms.Label
        Me.Label_Color_06 = New System.Windows.Forms.Label
        Me.Label_Color_05 = New System.Windows.Forms.Label
        Me.Label_Color_04 = New System.Windows.Forms.Label
        Me.Label_Color_03 = New System.Windows.Forms.Label
        Me.Label_Color_02 = New System.Windows.Forms.Label
        Me.Label_Color_01 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox_CS_05 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox_CS_04 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox_CS_03 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_CS_02 = New System.Windows.Forms.TextBox
        Me.TextBox_CS_01 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label_Color_18 = New System.Windows.Forms.Label
        Me.Label_Color_17 = New System.Windows.Forms.Label
        Me.Label_Color_16 = New System.Windows.Forms.Label
        Me.Label_Color_15 = New System.Windows.Forms.Label
        Me.Label_Color_14 = New System.Windows.Forms.Label
        Me.Label_Color_13 = New System.Windows.Forms.Label
        Me.Label_Color_12 = New System.Windows.Forms.Label
        Me.Label_Color_11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox_CS_09 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox_CS_08 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextBox_CS_07 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBox_CS_06 = New System.Windows.Forms.TextBox
        Me.Label_Color_19 = New System.Windows.Forms.Label
        Me.TextBox_CS_10 = New System.Windows.Forms.TextBox
        Me.TextBox_Name_CS = New System.Windows.Forms.TextBox
        Me.ComboBox_Auswahl_CS = New System.Windows.Forms.ComboBox
        Me.Label_Warning = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_Ok = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_New = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'Label_Color_10
        '
        Me.Label_Color_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_10.Location = New System.Drawing.Point(295, 80)
        Me.Label_Color_10.Name = "Label_Color_10"
        Me.Label_Color_10.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_10.TabIndex = 229
        '
        'Label_Color_09
        '
        Me.Label_Color_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_09.Location = New System.Drawing.Point(264, 80)
        Me.Label_Color_09.Name = "Label_Color_09"
        Me.Label_Color_09.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_09.TabIndex = 228
        '
        'Label_Color_08
        '
        Me.Label_Color_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_08.Location = New System.Drawing.Point(233, 80)
        Me.Label_Color_08.Name = "Label_Color_08"
        Me.Label_Color_08.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_08.TabIndex = 227
        '
        'Label_Color_07
        '
        Me.Label_Color_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_07.Location = New System.Drawing.Point(202, 80)
        Me.Label_Color_07.Name = "Label_Color_07"
        Me.Label_Color_07.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_07.TabIndex = 226
        '
        'Label_Color_06
        '
        Me.Label_Color_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_06.Location = New System.Drawing.Point(171, 80)
        Me.Label_Color_06.Name = "Label_Color_06"
        Me.Label_Color_06.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_06.TabIndex = 225
        '
        'Label_Color_05
        '
        Me.Label_Color_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_05.Location = New System.Drawing.Point(140, 80)
        Me.Label_Color_05.Name = "Label_Color_05"
        Me.Label_Color_05.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_05.TabIndex = 224
        '
        'Label_Color_04
        '
        Me.Label_Color_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_04.Location = New System.Drawing.Point(109, 80)
        Me.Label_Color_04.Name = "Label_Color_04"
        Me.Label_Color_04.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_04.TabIndex = 223
        '
        'Label_Color_03
        '
        Me.Label_Color_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_03.Location = New System.Drawing.Point(78, 80)
        Me.Label_Color_03.Name = "Label_Color_03"
        Me.Label_Color_03.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_03.TabIndex = 222
        '
        'Label_Color_02
        '
        Me.Label_Color_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_02.Location = New System.Drawing.Point(47, 80)
        Me.Label_Color_02.Name = "Label_Color_02"
        Me.Label_Color_02.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_02.TabIndex = 221
        '
        'Label_Color_01
        '
        Me.Label_Color_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_01.Location = New System.Drawing.Point(12, 80)
        Me.Label_Color_01.Name = "Label_Color_01"
        Me.Label_Color_01.Size = New System.Drawing.Size(36, 20)
        Me.Label_Color_01.TabIndex = 220
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(300, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 20)
        Me.Label6.TabIndex = 218
        Me.Label6.Text = "->"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_05
        '
        Me.TextBox_CS_05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_05.Location = New System.Drawing.Point(259, 99)
        Me.TextBox_CS_05.Name = "TextBox_CS_05"
        Me.TextBox_CS_05.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_05.TabIndex = 6
        Me.TextBox_CS_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(238, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 20)
        Me.Label5.TabIndex = 216
        Me.Label5.Text = "->"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_04
        '
        Me.TextBox_CS_04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_04.Location = New System.Drawing.Point(197, 99)
        Me.TextBox_CS_04.Name = "TextBox_CS_04"
        Me.TextBox_CS_04.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_04.TabIndex = 5
        Me.TextBox_CS_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(176, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 20)
        Me.Label4.TabIndex = 214
        Me.Label4.Text = "->"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_03
        '
        Me.TextBox_CS_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_03.Location = New System.Drawing.Point(135, 99)
        Me.TextBox_CS_03.Name = "TextBox_CS_03"
        Me.TextBox_CS_03.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_03.TabIndex = 4
        Me.TextBox_CS_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(114, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 20)
        Me.Label3.TabIndex = 212
        Me.Label3.Text = "->"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_02
        '
        Me.TextBox_CS_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_02.Location = New System.Drawing.Point(73, 99)
        Me.TextBox_CS_02.Name = "TextBox_CS_02"
        Me.TextBox_CS_02.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_02.TabIndex = 3
        Me.TextBox_CS_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_CS_01
        '
        Me.TextBox_CS_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_01.Location = New System.Drawing.Point(12, 99)
        Me.TextBox_CS_01.Name = "TextBox_CS_01"
        Me.TextBox_CS_01.Size = New System.Drawing.Size(41, 20)
        Me.TextBox_CS_01.TabIndex = 2
        Me.TextBox_CS_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(52, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 20)
        Me.Label2.TabIndex = 209
        Me.Label2.Text = "->"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_Color_18
        '
        Me.Label_Color_18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_18.Location = New System.Drawing.Point(543, 80)
        Me.Label_Color_18.Name = "Label_Color_18"
        Me.Label_Color_18.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_18.TabIndex = 245
        '
        'Label_Color_17
        '
        Me.Label_Color_17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_17.Location = New System.Drawing.Point(512, 80)
        Me.Label_Color_17.Name = "Label_Color_17"
        Me.Label_Color_17.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_17.TabIndex = 244
        '
        'Label_Color_16
        '
        Me.Label_Color_16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_16.Location = New System.Drawing.Point(481, 80)
        Me.Label_Color_16.Name = "Label_Color_16"
        Me.Label_Color_16.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_16.TabIndex = 243
        '
        'Label_Color_15
        '
        Me.Label_Color_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_15.Location = New System.Drawing.Point(450, 80)
        Me.Label_Color_15.Name = "Label_Color_15"
        Me.Label_Color_15.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_15.TabIndex = 242
        '
        'Label_Color_14
        '
        Me.Label_Color_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_14.Location = New System.Drawing.Point(419, 80)
        Me.Label_Color_14.Name = "Label_Color_14"
        Me.Label_Color_14.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_14.TabIndex = 241
        '
        'Label_Color_13
        '
        Me.Label_Color_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_13.Location = New System.Drawing.Point(388, 80)
        Me.Label_Color_13.Name = "Label_Color_13"
        Me.Label_Color_13.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_13.TabIndex = 240
        '
        'Label_Color_12
        '
        Me.Label_Color_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_12.Location = New System.Drawing.Point(357, 80)
        Me.Label_Color_12.Name = "Label_Color_12"
        Me.Label_Color_12.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_12.TabIndex = 239
        '
        'Label_Color_11
        '
        Me.Label_Color_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_11.Location = New System.Drawing.Point(326, 80)
        Me.Label_Color_11.Name = "Label_Color_11"
        Me.Label_Color_11.Size = New System.Drawing.Size(32, 20)
        Me.Label_Color_11.TabIndex = 238
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(548, 99)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 20)
        Me.Label10.TabIndex = 237
        Me.Label10.Text = "->"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_09
        '
        Me.TextBox_CS_09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_09.Location = New System.Drawing.Point(507, 99)
        Me.TextBox_CS_09.Name = "TextBox_CS_09"
        Me.TextBox_CS_09.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_09.TabIndex = 10
        Me.TextBox_CS_09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(486, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 20)
        Me.Label9.TabIndex = 235
        Me.Label9.Text = "->"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_08
        '
        Me.TextBox_CS_08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_08.Location = New System.Drawing.Point(445, 99)
        Me.TextBox_CS_08.Name = "TextBox_CS_08"
        Me.TextBox_CS_08.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_08.TabIndex = 9
        Me.TextBox_CS_08.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(424, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 20)
        Me.Label8.TabIndex = 233
        Me.Label8.Text = "->"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_07
        '
        Me.TextBox_CS_07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_07.Location = New System.Drawing.Point(383, 99)
        Me.TextBox_CS_07.Name = "TextBox_CS_07"
        Me.TextBox_CS_07.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_07.TabIndex = 8
        Me.TextBox_CS_07.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(362, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 20)
        Me.Label7.TabIndex = 231
        Me.Label7.Text = "->"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox_CS_06
        '
        Me.TextBox_CS_06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_06.Location = New System.Drawing.Point(321, 99)
        Me.TextBox_CS_06.Name = "TextBox_CS_06"
        Me.TextBox_CS_06.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_06.TabIndex = 7
        Me.TextBox_CS_06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Color_19
        '
        Me.Label_Color_19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Color_19.Location = New System.Drawing.Point(574, 80)
        Me.Label_Color_19.Name = "Label_Color_19"
        Me.Label_Color_19.Size = New System.Drawing.Size(37, 20)
        Me.Label_Color_19.TabIndex = 247
        '
        'TextBox_CS_10
        '
        Me.TextBox_CS_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_CS_10.Location = New System.Drawing.Point(569, 99)
        Me.TextBox_CS_10.Name = "TextBox_CS_10"
        Me.TextBox_CS_10.Size = New System.Drawing.Size(42, 20)
        Me.TextBox_CS_10.TabIndex = 11
        Me.TextBox_CS_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Name_CS
        '
        Me.TextBox_Name_CS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Name_CS.Location = New System.Drawing.Point(52, 39)
        Me.TextBox_Name_CS.Name = "TextBox_Name_CS"
        Me.TextBox_Name_CS.Size = New System.Drawing.Size(206, 20)
        Me.TextBox_Name_CS.TabIndex = 1
        '
        'ComboBox_Auswahl_CS
        '
        Me.ComboBox_Auswahl_CS.FormattingEnabled = True
        Me.ComboBox_Auswahl_CS.Location = New System.Drawing.Point(12, 12)
        Me.ComboBox_Auswahl_CS.Name = "ComboBox_Auswahl_CS"
        Me.ComboBox_Auswahl_CS.Size = New System.Drawing.Size(246, 21)
        Me.ComboBox_Auswahl_CS.TabIndex = 17
        '
        'Label_Warning
        '
        Me.Label_Warning.BackColor = System.Drawing.Color.Ivory
        Me.Label_Warning.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Warning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Warning.Location = New System.Drawing.Point(264, 13)
        Me.Label_Warning.Name = "Label_Warning"
        Me.Label_Warning.Size = New System.Drawing.Size(347, 46)
        Me.Label_Warning.TabIndex = 250
        Me.Label_Warning.Text = "Color-Sets werden Projektweit verwendet!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Änderungen wirken sich somit auch auf " & _
            "andere Objekte" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mit dem gleichen Color-Set aus."
        Me.Label_Warning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 20)
        Me.Label1.TabIndex = 251
        Me.Label1.Text = "Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Ok.Location = New System.Drawing.Point(12, 141)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(80, 25)
        Me.Button_Ok.TabIndex = 12
        Me.Button_Ok.Text = "Ok"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Add
        '
        Me.Button_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Add.Enabled = False
        Me.Button_Add.Location = New System.Drawing.Point(341, 141)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(80, 25)
        Me.Button_Add.TabIndex = 14
        Me.Button_Add.Text = "Hinzufügen"
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Button_New
        '
        Me.Button_New.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_New.Location = New System.Drawing.Point(245, 141)
        Me.Button_New.Name = "Button_New"
        Me.Button_New.Size = New System.Drawing.Size(80, 25)
        Me.Button_New.TabIndex = 13
        Me.Button_New.Text = "Neu"
        Me.Button_New.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Save.Enabled = False
        Me.Button_Save.Location = New System.Drawing.Point(436, 141)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(80, 25)
        Me.Button_Save.TabIndex = 15
        Me.Button_Save.Text = "Speichern"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Delete
        '
        Me.Button_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Delete.Enabled = False
        Me.Button_Delete.Location = New System.Drawing.Point(531, 141)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(80, 25)
        Me.Button_Delete.TabIndex = 16
        Me.Button_Delete.Text = "Löschen"
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Form_ColorSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(624, 178)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Save)
        Me.Controls.Add(Me.Button_New)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_Warning)
        Me.Controls.Add(Me.ComboBox_Auswahl_CS)
        Me.Controls.Add(Me.TextBox_Name_CS)
        Me.Controls.Add(Me.Label_Color_19)
        Me.Controls.Add(Me.TextBox_CS_10)
        Me.Controls.Add(Me.Label_Color_18)
        Me.Controls.Add(Me.Label_Color_17)
        Me.Controls.Add(Me.Label_Color_16)
        Me.Controls.Add(Me.Label_Color_15)
        Me.Controls.Add(Me.Label_Color_14)
        Me.Controls.Add(Me.Label_Color_13)
        Me.Controls.Add(Me.Label_Color_12)
        Me.Controls.Add(Me.Label_Color_11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox_CS_09)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox_CS_08)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox_CS_07)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox_CS_06)
        Me.Controls.Add(Me.Label_Color_10)
        Me.Controls.Add(Me.Label_Color_09)
        Me.Controls.Add(Me.Label_Color_08)
        Me.Controls.Add(Me.Label_Color_07)
        Me.Controls.Add(Me.Label_Color_06)
        Me.Controls.Add(Me.Label_Color_05)
        Me.Controls.Add(Me.Label_Color_04)
        Me.Controls.Add(Me.Label_Color_03)
        Me.Controls.Add(Me.Label_Color_02)
        Me.Controls.Add(Me.Label_Color_01)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_CS_05)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_CS_04)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_CS_03)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_CS_02)
        Me.Controls.Add(Me.TextBox_CS_01)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ColorSet"
        Me.Text = "Color-Sets Verwaltung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Color_10 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_09 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_08 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_07 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_06 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_05 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_04 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_03 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_02 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_01 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_05 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_04 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_03 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_02 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CS_01 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_18 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_17 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_16 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_15 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_14 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_13 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_12 As System.Windows.Forms.Label
    Friend WithEvents Label_Color_11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_09 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_08 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_07 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_06 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Color_19 As System.Windows.Forms.Label
    Friend WithEvents TextBox_CS_10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Name_CS As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Auswahl_CS As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Warning As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_New As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
