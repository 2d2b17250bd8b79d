<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Steuern
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Ausloeser = New System.Windows.Forms.Label
        Me.ComboBox_Ausloeser = New System.Windows.Forms.ComboBox
        Me.Label_Befehl = New System.Windows.Forms.Label
        Me.ComboBox_Befehl = New System.Windows.Forms.ComboBox
        Me.Label_Seiten = New System.Windows.Forms.Label
        Me.ComboBox_Seiten = New System.Windows.Forms.ComboBox
        Me.Label_Wert = New System.Windows.Forms.Label
        Me.TextBox_Wert = New System.Windows.Forms.TextBox
        Me.Label_Steuerwert = New System.Windows.Forms.Label
        Me.TextBox_Steuerwert = New System.Windows.Forms.TextBox
        Me.Label_Gruppe = New System.Windows.Forms.Label
        Me.ComboBox_Gruppe = New System.Windows.Forms.ComboBox
        Me.Button_Ok = New System.Windows.Forms.Button
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Ausloeser
        '
        Me.Label_Ausloeser.Location = New System.Drawing.Point(8, 11)
        Me.Label_Ausloeser.Name = "Label_Ausloeser"
        Me.Label_Ausloeser.Size = New System.Drawing.Size(80, 16)
        Me.Label_Ausloeser.Text = "Auslöser:"
        '
        'ComboBox_Ausloeser
        '
        Me.ComboBox_Ausloeser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Ausloeser.Items.AddRange(New Object() {"Drücken", "Loslassen", "Klicken", "Doppelklick", "Überfliegen"})
        Me.ComboBox_Ausloeser.Location = New System.Drawing.Point(96, 8)
        Me.ComboBox_Ausloeser.Name = "ComboBox_Ausloeser"
        Me.ComboBox_Ausloeser.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Ausloeser.TabIndex = 0
        '
        'Label_Befehl
        '
        Me.Label_Befehl.Location = New System.Drawing.Point(8, 38)
        Me.Label_Befehl.Name = "Label_Befehl"
        Me.Label_Befehl.Size = New System.Drawing.Size(80, 16)
        Me.Label_Befehl.Text = "Befehl:"
        '
        'ComboBox_Befehl
        '
        Me.ComboBox_Befehl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Befehl.Items.AddRange(New Object() {"Runtime Beenden", "Programm Starten", "Sound Abspielen", "Sound Pause", "Sound Stopp", "Variable Steuern", "Boolsche Variable toggeln", "Seite laden"})
        Me.ComboBox_Befehl.Location = New System.Drawing.Point(96, 35)
        Me.ComboBox_Befehl.Name = "ComboBox_Befehl"
        Me.ComboBox_Befehl.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Befehl.TabIndex = 1
        '
        'Label_Seiten
        '
        Me.Label_Seiten.Location = New System.Drawing.Point(8, 65)
        Me.Label_Seiten.Name = "Label_Seiten"
        Me.Label_Seiten.Size = New System.Drawing.Size(80, 16)
        Me.Label_Seiten.Text = "Seite:"
        '
        'ComboBox_Seiten
        '
        Me.ComboBox_Seiten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Seiten.Location = New System.Drawing.Point(96, 62)
        Me.ComboBox_Seiten.Name = "ComboBox_Seiten"
        Me.ComboBox_Seiten.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Seiten.TabIndex = 2
        '
        'Label_Wert
        '
        Me.Label_Wert.Location = New System.Drawing.Point(8, 92)
        Me.Label_Wert.Name = "Label_Wert"
        Me.Label_Wert.Size = New System.Drawing.Size(80, 16)
        Me.Label_Wert.Text = "Datei/Variable:"
        '
        'TextBox_Wert
        '
        Me.TextBox_Wert.Location = New System.Drawing.Point(96, 89)
        Me.TextBox_Wert.Name = "TextBox_Wert"
        Me.TextBox_Wert.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Wert.TabIndex = 3
        '
        'Label_Steuerwert
        '
        Me.Label_Steuerwert.Location = New System.Drawing.Point(8, 119)
        Me.Label_Steuerwert.Name = "Label_Steuerwert"
        Me.Label_Steuerwert.Size = New System.Drawing.Size(80, 16)
        Me.Label_Steuerwert.Text = "Wert:"
        '
        'TextBox_Steuerwert
        '
        Me.TextBox_Steuerwert.Location = New System.Drawing.Point(96, 116)
        Me.TextBox_Steuerwert.Name = "TextBox_Steuerwert"
        Me.TextBox_Steuerwert.Size = New System.Drawing.Size(200, 20)
        Me.TextBox_Steuerwert.TabIndex = 4
        '
        'Label_Gruppe
        '
        Me.Label_Gruppe.Location = New System.Drawing.Point(8, 146)
        Me.Label_Gruppe.Name = "Label_Gruppe"
        Me.Label_Gruppe.Size = New System.Drawing.Size(80, 16)
        Me.Label_Gruppe.Text = "Soundgruppe:"
        '
        'ComboBox_Gruppe
        '
        Me.ComboBox_Gruppe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Gruppe.Items.AddRange(New Object() {"", "Gruppe 0", "Gruppe 1", "Gruppe 2", "Gruppe 3", "Gruppe 4", "Gruppe 5", "Gruppe 6", "Gruppe 7", "Gruppe All"})
        Me.ComboBox_Gruppe.Location = New System.Drawing.Point(96, 143)
        Me.ComboBox_Gruppe.Name = "ComboBox_Gruppe"
        Me.ComboBox_Gruppe.Size = New System.Drawing.Size(200, 21)
        Me.ComboBox_Gruppe.TabIndex = 5
        '
        'Button_Ok
        '
        Me.Button_Ok.Location = New System.Drawing.Point(96, 173)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(98, 25)
        Me.Button_Ok.TabIndex = 6
        Me.Button_Ok.Text = "OK"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Location = New System.Drawing.Point(198, 173)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(98, 25)
        Me.Button_Cancel.TabIndex = 7
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Form_Steuern
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(306, 207)
        Me.Controls.Add(Me.Label_Ausloeser)
        Me.Controls.Add(Me.ComboBox_Ausloeser)
        Me.Controls.Add(Me.Label_Befehl)
        Me.Controls.Add(Me.ComboBox_Befehl)
        Me.Controls.Add(Me.Label_Seiten)
        Me.Controls.Add(Me.ComboBox_Seiten)
        Me.Controls.Add(Me.Label_Wert)
        Me.Controls.Add(Me.TextBox_Wert)
        Me.Controls.Add(Me.Label_Steuerwert)
        Me.Controls.Add(Me.TextBox_Steuerwert)
        Me.Controls.Add(Me.Label_Gruppe)
        Me.Controls.Add(Me.ComboBox_Gruppe)
        Me.Controls.Add(Me.Button_Ok)
        Me.Controls.Add(Me.Button_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Steuern"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Steuerbefehl"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Ausloeser As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Ausloeser As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Befehl As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Befehl As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Seiten As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Seiten As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Wert As System.Windows.Forms.Label
    Friend WithEvents TextBox_Wert As System.Windows.Forms.TextBox
    Friend WithEvents Label_Steuerwert As System.Windows.Forms.Label
    Friend WithEvents TextBox_Steuerwert As System.Windows.Forms.TextBox
    Friend WithEvents Label_Gruppe As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Gruppe As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
