<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class F_Kommentar
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.	
	'Do not modify it using the code editor.
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Kommentar))
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.txt_Application = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.txt_kommentar = New System.Windows.Forms.TextBox
		Me.txt_company = New System.Windows.Forms.TextBox
		Me.txt_name = New System.Windows.Forms.TextBox
		Me.txt_email = New System.Windows.Forms.TextBox
		Me.txt_tel = New System.Windows.Forms.TextBox
		Me.txt_date = New System.Windows.Forms.TextBox
		Me.txt_version = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Button1
		'
		Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button1.Location = New System.Drawing.Point(248, 339)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(75, 23)
		Me.Button1.TabIndex = 0
		Me.Button1.Text = "Senden"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button2.Location = New System.Drawing.Point(167, 339)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(75, 23)
		Me.Button2.TabIndex = 1
		Me.Button2.Text = "Abbrechen"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'txt_Application
		'
		Me.txt_Application.AcceptsReturn = True
		Me.txt_Application.BackColor = System.Drawing.SystemColors.Window
		Me.txt_Application.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_Application.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_Application.Location = New System.Drawing.Point(82, 6)
		Me.txt_Application.MaxLength = 0
		Me.txt_Application.Name = "txt_Application"
		Me.txt_Application.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_Application.Size = New System.Drawing.Size(241, 20)
		Me.txt_Application.TabIndex = 11
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(2, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(75, 19)
		Me.Label1.TabIndex = 12
		Me.Label1.Text = "Anwendung:"
		'
		'txt_kommentar
		'
		Me.txt_kommentar.AcceptsReturn = True
		Me.txt_kommentar.BackColor = System.Drawing.SystemColors.Window
		Me.txt_kommentar.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_kommentar.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_kommentar.Location = New System.Drawing.Point(82, 157)
		Me.txt_kommentar.MaxLength = 0
		Me.txt_kommentar.Multiline = True
		Me.txt_kommentar.Name = "txt_kommentar"
		Me.txt_kommentar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_kommentar.Size = New System.Drawing.Size(241, 176)
		Me.txt_kommentar.TabIndex = 24
		'
		'txt_company
		'
		Me.txt_company.AcceptsReturn = True
		Me.txt_company.BackColor = System.Drawing.SystemColors.Window
		Me.txt_company.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_company.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_company.Location = New System.Drawing.Point(82, 132)
		Me.txt_company.MaxLength = 0
		Me.txt_company.Name = "txt_company"
		Me.txt_company.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_company.Size = New System.Drawing.Size(241, 20)
		Me.txt_company.TabIndex = 23
		'
		'txt_name
		'
		Me.txt_name.AcceptsReturn = True
		Me.txt_name.BackColor = System.Drawing.SystemColors.Window
		Me.txt_name.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_name.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_name.Location = New System.Drawing.Point(82, 72)
		Me.txt_name.MaxLength = 0
		Me.txt_name.Name = "txt_name"
		Me.txt_name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_name.Size = New System.Drawing.Size(241, 20)
		Me.txt_name.TabIndex = 20
		'
		'txt_email
		'
		Me.txt_email.AcceptsReturn = True
		Me.txt_email.BackColor = System.Drawing.SystemColors.Window
		Me.txt_email.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_email.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_email.Location = New System.Drawing.Point(82, 92)
		Me.txt_email.MaxLength = 0
		Me.txt_email.Name = "txt_email"
		Me.txt_email.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_email.Size = New System.Drawing.Size(241, 20)
		Me.txt_email.TabIndex = 21
		'
		'txt_tel
		'
		Me.txt_tel.AcceptsReturn = True
		Me.txt_tel.BackColor = System.Drawing.SystemColors.Window
		Me.txt_tel.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_tel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_tel.Location = New System.Drawing.Point(82, 112)
		Me.txt_tel.MaxLength = 0
		Me.txt_tel.Name = "txt_tel"
		Me.txt_tel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_tel.Size = New System.Drawing.Size(241, 20)
		Me.txt_tel.TabIndex = 22
		'
		'txt_date
		'
		Me.txt_date.AcceptsReturn = True
		Me.txt_date.BackColor = System.Drawing.SystemColors.Window
		Me.txt_date.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_date.Enabled = False
		Me.txt_date.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_date.Location = New System.Drawing.Point(82, 52)
		Me.txt_date.MaxLength = 0
		Me.txt_date.Name = "txt_date"
		Me.txt_date.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_date.Size = New System.Drawing.Size(241, 20)
		Me.txt_date.TabIndex = 19
		'
		'txt_version
		'
		Me.txt_version.AcceptsReturn = True
		Me.txt_version.BackColor = System.Drawing.SystemColors.Window
		Me.txt_version.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_version.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_version.Location = New System.Drawing.Point(82, 32)
		Me.txt_version.MaxLength = 0
		Me.txt_version.Name = "txt_version"
		Me.txt_version.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_version.Size = New System.Drawing.Size(241, 20)
		Me.txt_version.TabIndex = 18
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(2, 157)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(75, 19)
		Me.Label9.TabIndex = 30
		Me.Label9.Text = "Kommentar:"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(2, 135)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(75, 19)
		Me.Label8.TabIndex = 29
		Me.Label8.Text = "Firma:"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(2, 75)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(75, 19)
		Me.Label7.TabIndex = 27
		Me.Label7.Text = "Name:"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(2, 95)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(75, 19)
		Me.Label6.TabIndex = 28
		Me.Label6.Text = "E-Mail:"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(2, 115)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(75, 19)
		Me.Label5.TabIndex = 31
		Me.Label5.Text = "Tel.:"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(2, 55)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(75, 19)
		Me.Label3.TabIndex = 26
		Me.Label3.Text = "Datum:"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(2, 35)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(75, 19)
		Me.Label2.TabIndex = 25
		Me.Label2.Text = "Version:"
		'
		'F_Kommentar
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ClientSize = New System.Drawing.Size(335, 374)
		Me.Controls.Add(Me.txt_kommentar)
		Me.Controls.Add(Me.txt_company)
		Me.Controls.Add(Me.txt_name)
		Me.Controls.Add(Me.txt_email)
		Me.Controls.Add(Me.txt_tel)
		Me.Controls.Add(Me.txt_date)
		Me.Controls.Add(Me.txt_version)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txt_Application)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(351, 412)
		Me.MinimumSize = New System.Drawing.Size(351, 412)
		Me.Name = "F_Kommentar"
		Me.Text = "Fehlerbericht"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
	Public WithEvents txt_Application As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txt_kommentar As System.Windows.Forms.TextBox
	Public WithEvents txt_company As System.Windows.Forms.TextBox
	Public WithEvents txt_name As System.Windows.Forms.TextBox
	Public WithEvents txt_email As System.Windows.Forms.TextBox
	Public WithEvents txt_tel As System.Windows.Forms.TextBox
	Public WithEvents txt_date As System.Windows.Forms.TextBox
	Public WithEvents txt_version As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
End Class
