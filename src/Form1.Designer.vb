Partial Class Form1
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents convert_button As System.Windows.Forms.Button
	Friend WithEvents about_button As System.Windows.Forms.Button
	Friend WithEvents vmode_tip As System.Windows.Forms.ToolTip
	Friend WithEvents showhyphens As System.Windows.Forms.CheckBox
	Friend WithEvents hangeul_field As System.Windows.Forms.ContextMenu
	Friend WithEvents konglish_output As System.Windows.Forms.RichTextBox
	Friend WithEvents konglish_field As System.Windows.Forms.ContextMenu
	Friend WithEvents hangeul_input As System.Windows.Forms.TextBox
	Friend WithEvents vmode As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDB As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.konglish_output = New System.Windows.Forms.RichTextBox
		Me.konglish_field = New System.Windows.Forms.ContextMenu
		Me.convert_button = New System.Windows.Forms.Button
		Me.about_button = New System.Windows.Forms.Button
		Me.vmode_tip = New System.Windows.Forms.ToolTip(Me.components)
		Me.showhyphens = New System.Windows.Forms.CheckBox
		Me.hangeul_field = New System.Windows.Forms.ContextMenu
		Me.hangeul_input = New System.Windows.Forms.TextBox
		Me.vmode = New System.Windows.Forms.ComboBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.OpenFileDB = New System.Windows.Forms.OpenFileDialog
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(256, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Enter Hangeul text:"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(8, 216)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(256, 16)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Konglish output:"
		'
		'konglish_output
		'
		Me.konglish_output.ContextMenu = Me.konglish_field
		Me.konglish_output.Font = New System.Drawing.Font("Arial Unicode MS", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.konglish_output.ForeColor = System.Drawing.Color.Green
		Me.konglish_output.Location = New System.Drawing.Point(8, 232)
		Me.konglish_output.Name = "konglish_output"
		Me.konglish_output.Size = New System.Drawing.Size(352, 184)
		Me.konglish_output.TabIndex = 3
		Me.konglish_output.Text = ""
		'
		'convert_button
		'
		Me.convert_button.Location = New System.Drawing.Point(376, 24)
		Me.convert_button.Name = "convert_button"
		Me.convert_button.Size = New System.Drawing.Size(88, 32)
		Me.convert_button.TabIndex = 4
		Me.convert_button.Text = "Convert"
		'
		'about_button
		'
		Me.about_button.Location = New System.Drawing.Point(376, 72)
		Me.about_button.Name = "about_button"
		Me.about_button.Size = New System.Drawing.Size(88, 32)
		Me.about_button.TabIndex = 5
		Me.about_button.Text = "About Me"
		'
		'showhyphens
		'
		Me.showhyphens.Location = New System.Drawing.Point(376, 168)
		Me.showhyphens.Name = "showhyphens"
		Me.showhyphens.Size = New System.Drawing.Size(88, 40)
		Me.showhyphens.TabIndex = 7
		Me.showhyphens.Text = "Show Hyphens"
		'
		'hangeul_input
		'
		Me.hangeul_input.ContextMenu = Me.hangeul_field
		Me.hangeul_input.Font = New System.Drawing.Font("Gulim", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.hangeul_input.ForeColor = System.Drawing.Color.Black
		Me.hangeul_input.Location = New System.Drawing.Point(8, 24)
		Me.hangeul_input.Multiline = True
		Me.hangeul_input.Name = "hangeul_input"
		Me.hangeul_input.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.hangeul_input.Size = New System.Drawing.Size(352, 184)
		Me.hangeul_input.TabIndex = 8
		Me.hangeul_input.Text = ""
		'
		'vmode
		'
		Me.vmode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.vmode.Items.AddRange(New Object() {"Word-by-Word", "Romanization", "McCune-Reischauer", "Vietnamese"})
		Me.vmode.Location = New System.Drawing.Point(368, 136)
		Me.vmode.Name = "vmode"
		Me.vmode.Size = New System.Drawing.Size(128, 21)
		Me.vmode.TabIndex = 9
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(368, 112)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(128, 24)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "Output Mode"
		'
		'OpenFileDB
		'
		Me.OpenFileDB.DefaultExt = "mdb"
		Me.OpenFileDB.FileName = "romaja.mdb"
		Me.OpenFileDB.Title = "Hangeul2Konglish"
		'
		'Form1
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(504, 421)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.vmode)
		Me.Controls.Add(Me.hangeul_input)
		Me.Controls.Add(Me.showhyphens)
		Me.Controls.Add(Me.about_button)
		Me.Controls.Add(Me.convert_button)
		Me.Controls.Add(Me.konglish_output)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.MaximizeBox = False
		Me.Name = "Form1"
		Me.Text = "Hangeul2Konglish - Developed by obtebex ^_^"
		Me.ResumeLayout(False)

	End Sub

End Class
