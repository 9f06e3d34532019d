<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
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
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optDeutsch = New System.Windows.Forms.RadioButton()
        Me.optEnglish = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEMailAccount = New System.Windows.Forms.Label()
        Me.txtEMailAccount = New System.Windows.Forms.TextBox()
        Me.lblEMailPW = New System.Windows.Forms.Label()
        Me.txtEMailPW = New System.Windows.Forms.TextBox()
        Me.lblEMailDomain = New System.Windows.Forms.Label()
        Me.txtEMailDomain = New System.Windows.Forms.TextBox()
        Me.chkEncrypted = New System.Windows.Forms.CheckBox()
        Me.chkActivateEMail = New System.Windows.Forms.CheckBox()
        Me.cmdDeletePW = New System.Windows.Forms.Button()
        Me.cmdSendTestEMail = New System.Windows.Forms.Button()
        Me.lblEMailServer = New System.Windows.Forms.Label()
        Me.txtEMailServer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.chkSSL = New System.Windows.Forms.CheckBox()
        Me.txtEMailSender = New System.Windows.Forms.TextBox()
        Me.lblEMailSender = New System.Windows.Forms.Label()
        Me.chkSendEMailAlways = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.chkThumbs = New System.Windows.Forms.CheckBox()
        Me.chkHideResWind = New System.Windows.Forms.CheckBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(220, 433)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(73, 25)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optDeutsch)
        Me.Frame1.Controls.Add(Me.optEnglish)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(15, 52)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(193, 45)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Language / Sprache"
        '
        'optDeutsch
        '
        Me.optDeutsch.BackColor = System.Drawing.SystemColors.Control
        Me.optDeutsch.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDeutsch.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDeutsch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDeutsch.Location = New System.Drawing.Point(98, 19)
        Me.optDeutsch.Name = "optDeutsch"
        Me.optDeutsch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDeutsch.Size = New System.Drawing.Size(81, 17)
        Me.optDeutsch.TabIndex = 4
        Me.optDeutsch.TabStop = True
        Me.optDeutsch.Text = "Deutsch"
        Me.optDeutsch.UseVisualStyleBackColor = False
        '
        'optEnglish
        '
        Me.optEnglish.BackColor = System.Drawing.SystemColors.Control
        Me.optEnglish.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEnglish.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEnglish.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEnglish.Location = New System.Drawing.Point(8, 19)
        Me.optEnglish.Name = "optEnglish"
        Me.optEnglish.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEnglish.Size = New System.Drawing.Size(73, 17)
        Me.optEnglish.TabIndex = 3
        Me.optEnglish.TabStop = True
        Me.optEnglish.Text = "English"
        Me.optEnglish.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(281, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Bitte zu benutzende Sprache wählen. "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(281, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Please choose the language you want to use. "
        '
        'lblEMailAccount
        '
        Me.lblEMailAccount.AutoSize = True
        Me.lblEMailAccount.Location = New System.Drawing.Point(20, 176)
        Me.lblEMailAccount.Name = "lblEMailAccount"
        Me.lblEMailAccount.Size = New System.Drawing.Size(79, 13)
        Me.lblEMailAccount.TabIndex = 10
        Me.lblEMailAccount.Text = "E-Mail Account"
        '
        'txtEMailAccount
        '
        Me.txtEMailAccount.Location = New System.Drawing.Point(114, 173)
        Me.txtEMailAccount.Name = "txtEMailAccount"
        Me.txtEMailAccount.Size = New System.Drawing.Size(179, 20)
        Me.txtEMailAccount.TabIndex = 11
        '
        'lblEMailPW
        '
        Me.lblEMailPW.AutoSize = True
        Me.lblEMailPW.Location = New System.Drawing.Point(20, 202)
        Me.lblEMailPW.Name = "lblEMailPW"
        Me.lblEMailPW.Size = New System.Drawing.Size(85, 13)
        Me.lblEMailPW.TabIndex = 10
        Me.lblEMailPW.Text = "E-Mail Password"
        '
        'txtEMailPW
        '
        Me.txtEMailPW.Location = New System.Drawing.Point(114, 199)
        Me.txtEMailPW.Name = "txtEMailPW"
        Me.txtEMailPW.Size = New System.Drawing.Size(179, 20)
        Me.txtEMailPW.TabIndex = 11
        '
        'lblEMailDomain
        '
        Me.lblEMailDomain.AutoSize = True
        Me.lblEMailDomain.Location = New System.Drawing.Point(20, 228)
        Me.lblEMailDomain.Name = "lblEMailDomain"
        Me.lblEMailDomain.Size = New System.Drawing.Size(75, 13)
        Me.lblEMailDomain.TabIndex = 10
        Me.lblEMailDomain.Text = "E-Mail Domain"
        '
        'txtEMailDomain
        '
        Me.txtEMailDomain.Location = New System.Drawing.Point(114, 225)
        Me.txtEMailDomain.Name = "txtEMailDomain"
        Me.txtEMailDomain.Size = New System.Drawing.Size(179, 20)
        Me.txtEMailDomain.TabIndex = 11
        '
        'chkEncrypted
        '
        Me.chkEncrypted.AutoSize = True
        Me.chkEncrypted.Location = New System.Drawing.Point(23, 284)
        Me.chkEncrypted.Name = "chkEncrypted"
        Me.chkEncrypted.Size = New System.Drawing.Size(132, 17)
        Me.chkEncrypted.TabIndex = 12
        Me.chkEncrypted.Text = "E-Mail Data Encrypted"
        Me.chkEncrypted.UseVisualStyleBackColor = True
        '
        'chkActivateEMail
        '
        Me.chkActivateEMail.AutoSize = True
        Me.chkActivateEMail.Location = New System.Drawing.Point(21, 109)
        Me.chkActivateEMail.Name = "chkActivateEMail"
        Me.chkActivateEMail.Size = New System.Drawing.Size(97, 17)
        Me.chkActivateEMail.TabIndex = 12
        Me.chkActivateEMail.Text = "Activate E-Mail"
        Me.chkActivateEMail.UseVisualStyleBackColor = True
        '
        'cmdDeletePW
        '
        Me.cmdDeletePW.Location = New System.Drawing.Point(21, 376)
        Me.cmdDeletePW.Name = "cmdDeletePW"
        Me.cmdDeletePW.Size = New System.Drawing.Size(271, 22)
        Me.cmdDeletePW.TabIndex = 13
        Me.cmdDeletePW.Text = "Delete Password and E-Mail Settings"
        Me.cmdDeletePW.UseVisualStyleBackColor = True
        '
        'cmdSendTestEMail
        '
        Me.cmdSendTestEMail.Location = New System.Drawing.Point(181, 109)
        Me.cmdSendTestEMail.Name = "cmdSendTestEMail"
        Me.cmdSendTestEMail.Size = New System.Drawing.Size(111, 22)
        Me.cmdSendTestEMail.TabIndex = 14
        Me.cmdSendTestEMail.Text = "Test-E-Mail senden"
        Me.cmdSendTestEMail.UseVisualStyleBackColor = True
        '
        'lblEMailServer
        '
        Me.lblEMailServer.AutoSize = True
        Me.lblEMailServer.Location = New System.Drawing.Point(20, 149)
        Me.lblEMailServer.Name = "lblEMailServer"
        Me.lblEMailServer.Size = New System.Drawing.Size(70, 13)
        Me.lblEMailServer.TabIndex = 10
        Me.lblEMailServer.Text = "E-Mail Server"
        '
        'txtEMailServer
        '
        Me.txtEMailServer.Location = New System.Drawing.Point(115, 146)
        Me.txtEMailServer.Name = "txtEMailServer"
        Me.txtEMailServer.Size = New System.Drawing.Size(179, 20)
        Me.txtEMailServer.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(113, 306)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Port"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(158, 304)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(64, 20)
        Me.txtPort.TabIndex = 15
        Me.txtPort.Text = "25"
        '
        'chkSSL
        '
        Me.chkSSL.AutoSize = True
        Me.chkSSL.Location = New System.Drawing.Point(23, 307)
        Me.chkSSL.Name = "chkSSL"
        Me.chkSSL.Size = New System.Drawing.Size(46, 17)
        Me.chkSSL.TabIndex = 16
        Me.chkSSL.Text = "SSL"
        Me.chkSSL.UseVisualStyleBackColor = True
        '
        'txtEMailSender
        '
        Me.txtEMailSender.Location = New System.Drawing.Point(114, 254)
        Me.txtEMailSender.Name = "txtEMailSender"
        Me.txtEMailSender.Size = New System.Drawing.Size(178, 20)
        Me.txtEMailSender.TabIndex = 17
        '
        'lblEMailSender
        '
        Me.lblEMailSender.AutoSize = True
        Me.lblEMailSender.Location = New System.Drawing.Point(20, 254)
        Me.lblEMailSender.Name = "lblEMailSender"
        Me.lblEMailSender.Size = New System.Drawing.Size(73, 13)
        Me.lblEMailSender.TabIndex = 18
        Me.lblEMailSender.Text = "E-Mail Sender"
        '
        'chkSendEMailAlways
        '
        Me.chkSendEMailAlways.AutoSize = True
        Me.chkSendEMailAlways.Location = New System.Drawing.Point(23, 330)
        Me.chkSendEMailAlways.Name = "chkSendEMailAlways"
        Me.chkSendEMailAlways.Size = New System.Drawing.Size(241, 17)
        Me.chkSendEMailAlways.TabIndex = 19
        Me.chkSendEMailAlways.Text = "Sending E-Mail always (also without changes)"
        Me.chkSendEMailAlways.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(312, 466)
        Me.ShapeContainer1.TabIndex = 20
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ControlDark
        Me.RectangleShape1.Location = New System.Drawing.Point(21, 413)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(271, 1)
        '
        'chkThumbs
        '
        Me.chkThumbs.AutoSize = True
        Me.chkThumbs.Checked = True
        Me.chkThumbs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkThumbs.Location = New System.Drawing.Point(23, 433)
        Me.chkThumbs.Name = "chkThumbs"
        Me.chkThumbs.Size = New System.Drawing.Size(162, 17)
        Me.chkThumbs.TabIndex = 21
        Me.chkThumbs.Text = "Not considering ""thumbs.db"""
        Me.chkThumbs.UseVisualStyleBackColor = True
        '
        'chkHideResWind
        '
        Me.chkHideResWind.AutoSize = True
        Me.chkHideResWind.Location = New System.Drawing.Point(23, 353)
        Me.chkHideResWind.Name = "chkHideResWind"
        Me.chkHideResWind.Size = New System.Drawing.Size(221, 17)
        Me.chkHideResWind.TabIndex = 22
        Me.chkHideResWind.Text = "Hide result window when e-mail activated"
        Me.chkHideResWind.UseVisualStyleBackColor = True
        '
        'frmLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(312, 466)
        Me.Controls.Add(Me.chkHideResWind)
        Me.Controls.Add(Me.chkThumbs)
        Me.Controls.Add(Me.chkSendEMailAlways)
        Me.Controls.Add(Me.lblEMailSender)
        Me.Controls.Add(Me.txtEMailSender)
        Me.Controls.Add(Me.chkSSL)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.cmdSendTestEMail)
        Me.Controls.Add(Me.cmdDeletePW)
        Me.Controls.Add(Me.chkActivateEMail)
        Me.Controls.Add(Me.chkEncrypted)
        Me.Controls.Add(Me.txtEMailDomain)
        Me.Controls.Add(Me.txtEMailPW)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblEMailDomain)
        Me.Controls.Add(Me.txtEMailServer)
        Me.Controls.Add(Me.txtEMailAccount)
        Me.Controls.Add(Me.lblEMailPW)
        Me.Controls.Add(Me.lblEMailServer)
        Me.Controls.Add(Me.lblEMailAccount)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "frmLanguage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Language / Sprache / Settings"
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optDeutsch As System.Windows.Forms.RadioButton
    Public WithEvents optEnglish As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEMailAccount As System.Windows.Forms.Label
    Friend WithEvents txtEMailAccount As System.Windows.Forms.TextBox
    Friend WithEvents lblEMailPW As System.Windows.Forms.Label
    Friend WithEvents txtEMailPW As System.Windows.Forms.TextBox
    Friend WithEvents lblEMailDomain As System.Windows.Forms.Label
    Friend WithEvents txtEMailDomain As System.Windows.Forms.TextBox
    Friend WithEvents chkEncrypted As System.Windows.Forms.CheckBox
    Friend WithEvents chkActivateEMail As System.Windows.Forms.CheckBox
    Friend WithEvents cmdDeletePW As System.Windows.Forms.Button
    Friend WithEvents cmdSendTestEMail As System.Windows.Forms.Button
    Friend WithEvents lblEMailServer As System.Windows.Forms.Label
    Friend WithEvents txtEMailServer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents txtEMailSender As System.Windows.Forms.TextBox
    Friend WithEvents lblEMailSender As System.Windows.Forms.Label
    Friend WithEvents chkSendEMailAlways As System.Windows.Forms.CheckBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents chkThumbs As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideResWind As System.Windows.Forms.CheckBox
End Class
