Option Strict Off
Option Explicit On
Partial Class frmRegister
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.gbStep1 = New System.Windows.Forms.GroupBox
		Me.btnReviewLicense = New System.Windows.Forms.Button
		Me.gbStep3 = New System.Windows.Forms.GroupBox
		Me.tbRegistrationCode = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.gbStep2 = New System.Windows.Forms.GroupBox
		Me.btnLicenseViaPayPal = New System.Windows.Forms.Button
		Me.GroupBox1.SuspendLayout()
		Me.gbStep1.SuspendLayout()
		Me.gbStep3.SuspendLayout()
		Me.gbStep2.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(360, 320)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(120, 32)
		Me.btnOK.TabIndex = 0
		Me.btnOK.Text = "OK"
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(14, 320)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(120, 32)
		Me.btnCancel.TabIndex = 4
		Me.btnCancel.Text = "Cancel"
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.gbStep1)
		Me.GroupBox1.Controls.Add(Me.gbStep3)
		Me.GroupBox1.Controls.Add(Me.gbStep2)
		Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(472, 304)
		Me.GroupBox1.TabIndex = 15
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "License and Register PridaRix"
		'
		'gbStep1
		'
		Me.gbStep1.Controls.Add(Me.btnReviewLicense)
		Me.gbStep1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbStep1.Location = New System.Drawing.Point(8, 24)
		Me.gbStep1.Name = "gbStep1"
		Me.gbStep1.Size = New System.Drawing.Size(448, 64)
		Me.gbStep1.TabIndex = 19
		Me.gbStep1.TabStop = False
		Me.gbStep1.Text = "Step 1: Review the License Agreement"
		'
		'btnReviewLicense
		'
		Me.btnReviewLicense.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnReviewLicense.Location = New System.Drawing.Point(12, 24)
		Me.btnReviewLicense.Name = "btnReviewLicense"
		Me.btnReviewLicense.Size = New System.Drawing.Size(424, 32)
		Me.btnReviewLicense.TabIndex = 0
		Me.btnReviewLicense.Text = "License Ageement"
		'
		'gbStep3
		'
		Me.gbStep3.Controls.Add(Me.tbRegistrationCode)
		Me.gbStep3.Controls.Add(Me.Label7)
		Me.gbStep3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbStep3.Location = New System.Drawing.Point(8, 184)
		Me.gbStep3.Name = "gbStep3"
		Me.gbStep3.Size = New System.Drawing.Size(448, 104)
		Me.gbStep3.TabIndex = 18
		Me.gbStep3.TabStop = False
		Me.gbStep3.Text = "Step 3: Register PridaRix"
		'
		'tbRegistrationCode
		'
		Me.tbRegistrationCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.tbRegistrationCode.Location = New System.Drawing.Point(12, 64)
		Me.tbRegistrationCode.Name = "tbRegistrationCode"
		Me.tbRegistrationCode.Size = New System.Drawing.Size(424, 20)
		Me.tbRegistrationCode.TabIndex = 16
		Me.tbRegistrationCode.Text = ""
		'
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(12, 24)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(424, 32)
		Me.Label7.TabIndex = 15
		Me.Label7.Text = "Within two business days (usually much sooner) you will be e-mailed a Registratio" & _
		"n Code, enter it directly below and click 'OK'"
		'
		'gbStep2
		'
		Me.gbStep2.Controls.Add(Me.btnLicenseViaPayPal)
		Me.gbStep2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbStep2.Location = New System.Drawing.Point(8, 104)
		Me.gbStep2.Name = "gbStep2"
		Me.gbStep2.Size = New System.Drawing.Size(448, 64)
		Me.gbStep2.TabIndex = 0
		Me.gbStep2.TabStop = False
		Me.gbStep2.Text = "Step 2: License PridaRix"
		'
		'btnLicenseViaPayPal
		'
		Me.btnLicenseViaPayPal.BackgroundImage = CType(resources.GetObject("btnLicenseViaPayPal.BackgroundImage"), System.Drawing.Image)
		Me.btnLicenseViaPayPal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnLicenseViaPayPal.Location = New System.Drawing.Point(10, 19)
		Me.btnLicenseViaPayPal.Name = "btnLicenseViaPayPal"
		Me.btnLicenseViaPayPal.Size = New System.Drawing.Size(424, 32)
		Me.btnLicenseViaPayPal.TabIndex = 16
		Me.btnLicenseViaPayPal.Text = "License Ageement"
		'
		'frmRegister
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(494, 356)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnOK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmRegister"
		Me.Text = "frmRegister"
		Me.GroupBox1.ResumeLayout(False)
		Me.gbStep1.ResumeLayout(False)
		Me.gbStep3.ResumeLayout(False)
		Me.gbStep2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btnOK As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents tbRegistrationCode As System.Windows.Forms.TextBox
	Friend WithEvents btnReviewLicense As System.Windows.Forms.Button
	Friend WithEvents gbStep3 As System.Windows.Forms.GroupBox
	Friend WithEvents gbStep2 As System.Windows.Forms.GroupBox
	Friend WithEvents gbStep1 As System.Windows.Forms.GroupBox
	Friend WithEvents btnLicenseViaPayPal As System.Windows.Forms.Button
#End Region 
End Class
