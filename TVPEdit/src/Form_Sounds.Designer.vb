<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Sounds
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TreeView_Sounds = New System.Windows.Forms.TreeView
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_Ok = New System.Windows.Forms.Button
        Me.CheckBox_Autoplay = New System.Windows.Forms.CheckBox
        Me.Label_Year = New System.Windows.Forms.Label
        Me.Label_Album = New System.Windows.Forms.Label
        Me.Label_Artist = New System.Windows.Forms.Label
        Me.Label_Titel = New System.Windows.Forms.Label
        Me.Label_Name = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_Pause = New System.Windows.Forms.Button
        Me.Button_Stop = New System.Windows.Forms.Button
        Me.Button_Play = New System.Windows.Forms.Button
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView_Sounds)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Cancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Ok)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox_Autoplay)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Year)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Album)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Artist)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Titel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label_Name)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Pause)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Stop)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Button_Play)
        Me.SplitContainer1.Size = New System.Drawing.Size(411, 262)
        Me.SplitContainer1.SplitterDistance = 145
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView_Sounds
        '
        Me.TreeView_Sounds.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView_Sounds.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView_Sounds.Location = New System.Drawing.Point(0, 0)
        Me.TreeView_Sounds.Name = "TreeView_Sounds"
        Me.TreeView_Sounds.Size = New System.Drawing.Size(145, 262)
        Me.TreeView_Sounds.TabIndex = 1
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.Location = New System.Drawing.Point(187, 237)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 25)
        Me.Button_Cancel.TabIndex = 7
        Me.Button_Cancel.Text = "Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Ok.Location = New System.Drawing.Point(1, 237)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(75, 25)
        Me.Button_Ok.TabIndex = 6
        Me.Button_Ok.Text = "OK"
        Me.Button_Ok.UseVisualStyleBackColor = True
        '
        'CheckBox_Autoplay
        '
        Me.CheckBox_Autoplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Autoplay.AutoSize = True
        Me.CheckBox_Autoplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_Autoplay.Location = New System.Drawing.Point(192, 110)
        Me.CheckBox_Autoplay.Name = "CheckBox_Autoplay"
        Me.CheckBox_Autoplay.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_Autoplay.TabIndex = 5
        Me.CheckBox_Autoplay.Text = "Autoplay"
        Me.CheckBox_Autoplay.UseVisualStyleBackColor = True
        '
        'Label_Year
        '
        Me.Label_Year.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Year.BackColor = System.Drawing.Color.LightYellow
        Me.Label_Year.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Year.Location = New System.Drawing.Point(69, 79)
        Me.Label_Year.Name = "Label_Year"
        Me.Label_Year.Size = New System.Drawing.Size(187, 16)
        Me.Label_Year.TabIndex = 27
        '
        'Label_Album
        '
        Me.Label_Album.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Album.BackColor = System.Drawing.Color.LightYellow
        Me.Label_Album.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Album.Location = New System.Drawing.Point(69, 61)
        Me.Label_Album.Name = "Label_Album"
        Me.Label_Album.Size = New System.Drawing.Size(187, 16)
        Me.Label_Album.TabIndex = 26
        '
        'Label_Artist
        '
        Me.Label_Artist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Artist.BackColor = System.Drawing.Color.LightYellow
        Me.Label_Artist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Artist.Location = New System.Drawing.Point(69, 43)
        Me.Label_Artist.Name = "Label_Artist"
        Me.Label_Artist.Size = New System.Drawing.Size(187, 16)
        Me.Label_Artist.TabIndex = 25
        '
        'Label_Titel
        '
        Me.Label_Titel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Titel.BackColor = System.Drawing.Color.LightYellow
        Me.Label_Titel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Titel.Location = New System.Drawing.Point(69, 25)
        Me.Label_Titel.Name = "Label_Titel"
        Me.Label_Titel.Size = New System.Drawing.Size(187, 16)
        Me.Label_Titel.TabIndex = 24
        '
        'Label_Name
        '
        Me.Label_Name.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Name.BackColor = System.Drawing.Color.LightYellow
        Me.Label_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Name.Location = New System.Drawing.Point(69, 7)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(187, 16)
        Me.Label_Name.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Silver
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(7, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Year:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(7, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Album:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(7, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Artist:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(7, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Titel:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(7, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Name:"
        '
        'Button_Pause
        '
        Me.Button_Pause.BackColor = System.Drawing.Color.Black
        Me.Button_Pause.Enabled = False
        Me.Button_Pause.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Pause.ForeColor = System.Drawing.Color.White
        Me.Button_Pause.Location = New System.Drawing.Point(39, 101)
        Me.Button_Pause.Name = "Button_Pause"
        Me.Button_Pause.Size = New System.Drawing.Size(26, 26)
        Me.Button_Pause.TabIndex = 3
        Me.Button_Pause.Tag = ""
        Me.Button_Pause.Text = "▌▐"
        Me.Button_Pause.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button_Pause.UseVisualStyleBackColor = False
        '
        'Button_Stop
        '
        Me.Button_Stop.BackColor = System.Drawing.Color.Black
        Me.Button_Stop.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Stop.ForeColor = System.Drawing.Color.White
        Me.Button_Stop.Location = New System.Drawing.Point(71, 101)
        Me.Button_Stop.Name = "Button_Stop"
        Me.Button_Stop.Size = New System.Drawing.Size(26, 26)
        Me.Button_Stop.TabIndex = 4
        Me.Button_Stop.Tag = ""
        Me.Button_Stop.Text = "■"
        Me.Button_Stop.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Button_Stop.UseVisualStyleBackColor = False
        '
        'Button_Play
        '
        Me.Button_Play.BackColor = System.Drawing.Color.Black
        Me.Button_Play.Enabled = False
        Me.Button_Play.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Play.ForeColor = System.Drawing.Color.White
        Me.Button_Play.Location = New System.Drawing.Point(7, 101)
        Me.Button_Play.Name = "Button_Play"
        Me.Button_Play.Size = New System.Drawing.Size(26, 26)
        Me.Button_Play.TabIndex = 2
        Me.Button_Play.Tag = ""
        Me.Button_Play.Text = "►"
        Me.Button_Play.UseVisualStyleBackColor = False
        '
        'Form_Sounds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(411, 262)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Sounds"
        Me.Text = "Sound Auswahl"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents TreeView_Sounds As System.Windows.Forms.TreeView
	Friend WithEvents Button_Play As System.Windows.Forms.Button
	Friend WithEvents Button_Pause As System.Windows.Forms.Button
	Friend WithEvents Button_Stop As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label_Year As System.Windows.Forms.Label
	Friend WithEvents Label_Album As System.Windows.Forms.Label
	Friend WithEvents Label_Artist As System.Windows.Forms.Label
	Friend WithEvents Label_Titel As System.Windows.Forms.Label
	Friend WithEvents Label_Name As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Button_Cancel As System.Windows.Forms.Button
	Friend WithEvents Button_Ok As System.Windows.Forms.Button
	Friend WithEvents CheckBox_Autoplay As System.Windows.Forms.CheckBox
End Class
