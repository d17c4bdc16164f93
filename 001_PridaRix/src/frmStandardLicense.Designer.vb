Partial Public Class frmStandardLicense

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents rtbLicenseAgreement As System.Windows.Forms.RichTextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStandardLicense))
        Me.BtnOK = New System.Windows.Forms.Button
        Me.LblTitle = New System.Windows.Forms.Label
        Me.rtbLicenseAgreement = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(152, 424)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(88, 32)
        Me.BtnOK.TabIndex = 1
        Me.BtnOK.Text = "OK"
        '
        'LblTitle
        '
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(16, 8)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(368, 24)
        Me.LblTitle.TabIndex = 2
        Me.LblTitle.Text = "PridaRix Standard License"
        Me.LblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rtbLicenseAgreement
        '
        Me.rtbLicenseAgreement.Location = New System.Drawing.Point(8, 40)
        Me.rtbLicenseAgreement.Name = "rtbLicenseAgreement"
        Me.rtbLicenseAgreement.ReadOnly = True
        Me.rtbLicenseAgreement.Size = New System.Drawing.Size(384, 376)
        Me.rtbLicenseAgreement.TabIndex = 3
        Me.rtbLicenseAgreement.TabStop = False
        Me.rtbLicenseAgreement.Text = "Loaded from code"
        '
        'frmStandardLicense
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(400, 462)
        Me.Controls.Add(Me.rtbLicenseAgreement)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.BtnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStandardLicense"
        Me.Text = "frmStandardLicense"
        Me.ResumeLayout(False)

    End Sub

End Class
