Namespace ErrorReporting
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class F_SendErrReport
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SendErrReport))
            Me.chk_ShowDetail = New System.Windows.Forms.CheckBox()
            Me.lbl_ErrorDetail = New System.Windows.Forms.Label()
            Me.Button1 = New System.Windows.Forms.Button()
            Me.cmd_DoNotSend = New System.Windows.Forms.Button()
            Me.cmd_SendReport = New System.Windows.Forms.Button()
            Me.lbl_Text = New System.Windows.Forms.Label()
            Me.lbl_Fehlermeldung = New System.Windows.Forms.Label()
            Me.SuspendLayout()
            '
            'chk_ShowDetail
            '
            Me.chk_ShowDetail.Appearance = System.Windows.Forms.Appearance.Button
            Me.chk_ShowDetail.AutoSize = True
            Me.chk_ShowDetail.BackColor = System.Drawing.Color.Transparent
            Me.chk_ShowDetail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.chk_ShowDetail.Location = New System.Drawing.Point(490, 9)
            Me.chk_ShowDetail.Name = "chk_ShowDetail"
            Me.chk_ShowDetail.Size = New System.Drawing.Size(49, 23)
            Me.chk_ShowDetail.TabIndex = 13
            Me.chk_ShowDetail.Text = "Details"
            Me.chk_ShowDetail.UseVisualStyleBackColor = False
            '
            'lbl_ErrorDetail
            '
            Me.lbl_ErrorDetail.BackColor = System.Drawing.Color.Transparent
            Me.lbl_ErrorDetail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbl_ErrorDetail.Location = New System.Drawing.Point(12, 27)
            Me.lbl_ErrorDetail.Name = "lbl_ErrorDetail"
            Me.lbl_ErrorDetail.Size = New System.Drawing.Size(472, 55)
            Me.lbl_ErrorDetail.TabIndex = 12
            Me.lbl_ErrorDetail.Visible = False
            '
            'Button1
            '
            Me.Button1.BackColor = System.Drawing.Color.Transparent
            Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.Button1.Location = New System.Drawing.Point(15, 164)
            Me.Button1.Name = "Button1"
            Me.Button1.Size = New System.Drawing.Size(160, 23)
            Me.Button1.TabIndex = 11
            Me.Button1.Text = "in Zwischenablage kopieren"
            Me.Button1.UseVisualStyleBackColor = False
            '
            'cmd_DoNotSend
            '
            Me.cmd_DoNotSend.BackColor = System.Drawing.Color.Transparent
            Me.cmd_DoNotSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cmd_DoNotSend.Location = New System.Drawing.Point(205, 164)
            Me.cmd_DoNotSend.Name = "cmd_DoNotSend"
            Me.cmd_DoNotSend.Size = New System.Drawing.Size(75, 23)
            Me.cmd_DoNotSend.TabIndex = 10
            Me.cmd_DoNotSend.Text = "Abbrechen"
            Me.cmd_DoNotSend.UseVisualStyleBackColor = False
            '
            'cmd_SendReport
            '
            Me.cmd_SendReport.BackColor = System.Drawing.Color.Transparent
            Me.cmd_SendReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            Me.cmd_SendReport.Location = New System.Drawing.Point(300, 164)
            Me.cmd_SendReport.Name = "cmd_SendReport"
            Me.cmd_SendReport.Size = New System.Drawing.Size(75, 23)
            Me.cmd_SendReport.TabIndex = 9
            Me.cmd_SendReport.Text = "Senden"
            Me.cmd_SendReport.UseVisualStyleBackColor = False
            '
            'lbl_Text
            '
            Me.lbl_Text.BackColor = System.Drawing.Color.Transparent
            Me.lbl_Text.Location = New System.Drawing.Point(12, 82)
            Me.lbl_Text.Name = "lbl_Text"
            Me.lbl_Text.Size = New System.Drawing.Size(444, 79)
            Me.lbl_Text.TabIndex = 8
            Me.lbl_Text.Text = resources.GetString("lbl_Text.Text")
            '
            'lbl_Fehlermeldung
            '
            Me.lbl_Fehlermeldung.BackColor = System.Drawing.Color.Transparent
            Me.lbl_Fehlermeldung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lbl_Fehlermeldung.Location = New System.Drawing.Point(12, 9)
            Me.lbl_Fehlermeldung.Name = "lbl_Fehlermeldung"
            Me.lbl_Fehlermeldung.Size = New System.Drawing.Size(472, 18)
            Me.lbl_Fehlermeldung.TabIndex = 7
            Me.lbl_Fehlermeldung.Text = "Ein unerwartetes Problem hat zu einem Fehler in der Anwendung geführt."
            '
            'F_SendErrReport
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
            Me.ClientSize = New System.Drawing.Size(555, 212)
            Me.Controls.Add(Me.chk_ShowDetail)
            Me.Controls.Add(Me.lbl_ErrorDetail)
            Me.Controls.Add(Me.Button1)
            Me.Controls.Add(Me.cmd_DoNotSend)
            Me.Controls.Add(Me.cmd_SendReport)
            Me.Controls.Add(Me.lbl_Text)
            Me.Controls.Add(Me.lbl_Fehlermeldung)
            Me.MaximumSize = New System.Drawing.Size(571, 251)
            Me.MinimumSize = New System.Drawing.Size(571, 251)
            Me.Name = "F_SendErrReport"
            Me.Text = "F_SendErrReport"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents chk_ShowDetail As System.Windows.Forms.CheckBox
        Friend WithEvents lbl_ErrorDetail As System.Windows.Forms.Label
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents cmd_DoNotSend As System.Windows.Forms.Button
        Friend WithEvents cmd_SendReport As System.Windows.Forms.Button
        Friend WithEvents lbl_Text As System.Windows.Forms.Label
        Friend WithEvents lbl_Fehlermeldung As System.Windows.Forms.Label
    End Class
End Namespace
