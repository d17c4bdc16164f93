<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rtbLicenseTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbPridaRixVersion As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rtbSharewareTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents Shareware As System.Windows.Forms.Label
    Friend WithEvents lblRegistrationMessage As System.Windows.Forms.Label
    Friend WithEvents gbRegistration As System.Windows.Forms.GroupBox
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents lblDaysRemainingNumber As System.Windows.Forms.Label
    Friend WithEvents lblDaysRemainingText As System.Windows.Forms.Label
    Friend WithEvents lblTrialExpired As System.Windows.Forms.Label
    Friend WithEvents lblPridaRixHomePage As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.rtbSharewareTextBox = New System.Windows.Forms.RichTextBox
        Me.rtbLicenseTextBox = New System.Windows.Forms.RichTextBox
        Me.Shareware = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rtbPridaRixVersion = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRegister = New System.Windows.Forms.Button
        Me.gbRegistration = New System.Windows.Forms.GroupBox
        Me.lblRegistrationMessage = New System.Windows.Forms.Label
        Me.lblDaysRemainingText = New System.Windows.Forms.Label
        Me.lblDaysRemainingNumber = New System.Windows.Forms.Label
        Me.lblTrialExpired = New System.Windows.Forms.Label
        Me.lblPridaRixHomePage = New System.Windows.Forms.Label
        Me.gbRegistration.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(326, 496)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'rtbSharewareTextBox
        '
        Me.rtbSharewareTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbSharewareTextBox.Location = New System.Drawing.Point(8, 128)
        Me.rtbSharewareTextBox.Name = "rtbSharewareTextBox"
        Me.rtbSharewareTextBox.ReadOnly = True
        Me.rtbSharewareTextBox.Size = New System.Drawing.Size(408, 112)
        Me.rtbSharewareTextBox.TabIndex = 2
        Me.rtbSharewareTextBox.TabStop = False
        Me.rtbSharewareTextBox.Text = "loaded from code"
        '
        'rtbLicenseTextBox
        '
        Me.rtbLicenseTextBox.DetectUrls = False
        Me.rtbLicenseTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbLicenseTextBox.Location = New System.Drawing.Point(8, 264)
        Me.rtbLicenseTextBox.Name = "rtbLicenseTextBox"
        Me.rtbLicenseTextBox.ReadOnly = True
        Me.rtbLicenseTextBox.Size = New System.Drawing.Size(408, 128)
        Me.rtbLicenseTextBox.TabIndex = 3
        Me.rtbLicenseTextBox.TabStop = False
        Me.rtbLicenseTextBox.Text = "loaded from code"
        '
        'Shareware
        '
        Me.Shareware.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shareware.Location = New System.Drawing.Point(8, 112)
        Me.Shareware.Name = "Shareware"
        Me.Shareware.Size = New System.Drawing.Size(152, 16)
        Me.Shareware.TabIndex = 0
        Me.Shareware.Text = "Shareware"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 244)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "License"
        '
        'rtbPridaRixVersion
        '
        Me.rtbPridaRixVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbPridaRixVersion.Location = New System.Drawing.Point(120, 86)
        Me.rtbPridaRixVersion.Name = "rtbPridaRixVersion"
        Me.rtbPridaRixVersion.Size = New System.Drawing.Size(205, 40)
        Me.rtbPridaRixVersion.TabIndex = 0
        Me.rtbPridaRixVersion.Text = "PridaRix version 1.1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 537)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "PridaRix © 2004 John Sample All Rights Reserved"
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(8, 496)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(296, 32)
        Me.btnRegister.TabIndex = 8
        Me.btnRegister.Text = "License and Register PridaRix"
        '
        'gbRegistration
        '
        Me.gbRegistration.Controls.Add(Me.lblRegistrationMessage)
        Me.gbRegistration.Location = New System.Drawing.Point(8, 481)
        Me.gbRegistration.Name = "gbRegistration"
        Me.gbRegistration.Size = New System.Drawing.Size(296, 48)
        Me.gbRegistration.TabIndex = 6
        Me.gbRegistration.TabStop = False
        Me.gbRegistration.Visible = False
        '
        'lblRegistrationMessage
        '
        Me.lblRegistrationMessage.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRegistrationMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistrationMessage.Location = New System.Drawing.Point(8, 12)
        Me.lblRegistrationMessage.Name = "lblRegistrationMessage"
        Me.lblRegistrationMessage.Size = New System.Drawing.Size(280, 34)
        Me.lblRegistrationMessage.TabIndex = 6
        Me.lblRegistrationMessage.Text = "This copy of PridaRix is licensed to:"
        Me.lblRegistrationMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRegistrationMessage.Visible = False
        '
        'lblDaysRemainingText
        '
        Me.lblDaysRemainingText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysRemainingText.ForeColor = System.Drawing.Color.Red
        Me.lblDaysRemainingText.Location = New System.Drawing.Point(160, 53)
        Me.lblDaysRemainingText.Name = "lblDaysRemainingText"
        Me.lblDaysRemainingText.Size = New System.Drawing.Size(208, 24)
        Me.lblDaysRemainingText.TabIndex = 9
        Me.lblDaysRemainingText.Text = "Evaluation Days Remaining:"
        '
        'lblDaysRemainingNumber
        '
        Me.lblDaysRemainingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysRemainingNumber.ForeColor = System.Drawing.Color.Red
        Me.lblDaysRemainingNumber.Location = New System.Drawing.Point(346, 24)
        Me.lblDaysRemainingNumber.Name = "lblDaysRemainingNumber"
        Me.lblDaysRemainingNumber.Size = New System.Drawing.Size(96, 64)
        Me.lblDaysRemainingNumber.TabIndex = 10
        Me.lblDaysRemainingNumber.Text = "30"
        '
        'lblTrialExpired
        '
        Me.lblTrialExpired.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrialExpired.ForeColor = System.Drawing.Color.Red
        Me.lblTrialExpired.Location = New System.Drawing.Point(160, 52)
        Me.lblTrialExpired.Name = "lblTrialExpired"
        Me.lblTrialExpired.Size = New System.Drawing.Size(192, 24)
        Me.lblTrialExpired.TabIndex = 11
        Me.lblTrialExpired.Text = "Evaluation Period Expired"
        Me.lblTrialExpired.Visible = False
        '
        'lblPridaRixHomePage
        '
        Me.lblPridaRixHomePage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPridaRixHomePage.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblPridaRixHomePage.Location = New System.Drawing.Point(304, 90)
        Me.lblPridaRixHomePage.Name = "lblPridaRixHomePage"
        Me.lblPridaRixHomePage.Size = New System.Drawing.Size(120, 24)
        Me.lblPridaRixHomePage.TabIndex = 12
        Me.lblPridaRixHomePage.Text = "www.phone-log.example"
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.ClientSize = New System.Drawing.Size(422, 564)
        Me.Controls.Add(Me.lblDaysRemainingNumber)
        Me.Controls.Add(Me.rtbSharewareTextBox)
        Me.Controls.Add(Me.lblPridaRixHomePage)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.gbRegistration)
        Me.Controls.Add(Me.lblTrialExpired)
        Me.Controls.Add(Me.lblDaysRemainingText)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rtbPridaRixVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Shareware)
        Me.Controls.Add(Me.rtbLicenseTextBox)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAbout"
        Me.Text = "PridaRix - About"
        Me.gbRegistration.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
