Option Explicit On
Option Strict On

Partial Class HelpOptionsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ChoiceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FirstChoice As System.Windows.Forms.RadioButton
    Friend WithEvents SixthChoice As System.Windows.Forms.RadioButton
    Friend WithEvents FourthChoice As System.Windows.Forms.RadioButton
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents DescriptionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SecondChoice As System.Windows.Forms.RadioButton
    Friend WithEvents ThirdChoice As System.Windows.Forms.RadioButton
    Friend WithEvents DescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents ShowHelpButton As System.Windows.Forms.Button
    Friend WithEvents FifthChoice As System.Windows.Forms.RadioButton
    Friend WithEvents HelpProvider As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HelpOptionsForm))
        ChoiceGroup = New System.Windows.Forms.GroupBox()
        ShowHelpButton = New System.Windows.Forms.Button()
        ThirdChoice = New System.Windows.Forms.RadioButton()
        SecondChoice = New System.Windows.Forms.RadioButton()
        SixthChoice = New System.Windows.Forms.RadioButton()
        FourthChoice = New System.Windows.Forms.RadioButton()
        FifthChoice = New System.Windows.Forms.RadioButton()
        FirstChoice = New System.Windows.Forms.RadioButton()
        OkButton = New System.Windows.Forms.Button()
        DescriptionGroup = New System.Windows.Forms.GroupBox()
        DescriptionBox = New System.Windows.Forms.TextBox()
        HelpProvider = New System.Windows.Forms.HelpProvider()
        ChoiceGroup.SuspendLayout()
        DescriptionGroup.SuspendLayout()
        SuspendLayout()
        '
        'GroupBox1
        '
        ChoiceGroup.Controls.Add(ShowHelpButton)
        ChoiceGroup.Controls.Add(ThirdChoice)
        ChoiceGroup.Controls.Add(SecondChoice)
        ChoiceGroup.Controls.Add(SixthChoice)
        ChoiceGroup.Controls.Add(FourthChoice)
        ChoiceGroup.Controls.Add(FifthChoice)
        ChoiceGroup.Controls.Add(FirstChoice)
        ChoiceGroup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChoiceGroup.Location = New System.Drawing.Point(14, 136)
        ChoiceGroup.Name = "GroupBox1"
        ChoiceGroup.Size = New System.Drawing.Size(464, 248)
        ChoiceGroup.TabIndex = 6
        ChoiceGroup.TabStop = False
        ChoiceGroup.Text = "Caption"
        '
        'Button2
        '
        ShowHelpButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ShowHelpButton.Location = New System.Drawing.Point(368, 208)
        ShowHelpButton.Name = "Button2"
        ShowHelpButton.Size = New System.Drawing.Size(88, 32)
        ShowHelpButton.TabIndex = 9
        ShowHelpButton.Text = "OK"
        '
        'RadioButton5
        '
        ThirdChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ThirdChoice.Location = New System.Drawing.Point(40, 104)
        ThirdChoice.Name = "RadioButton5"
        ThirdChoice.Size = New System.Drawing.Size(304, 24)
        ThirdChoice.TabIndex = 3
        ThirdChoice.Text = "Id Select Complete"
        '
        'RadioButton4
        '
        SecondChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SecondChoice.Location = New System.Drawing.Point(40, 68)
        SecondChoice.Name = "RadioButton4"
        SecondChoice.Size = New System.Drawing.Size(216, 24)
        SecondChoice.TabIndex = 2
        SecondChoice.Text = "Id Select Name && Address"
        '
        'RadioButton3
        '
        SixthChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SixthChoice.Location = New System.Drawing.Point(40, 212)
        SixthChoice.Name = "RadioButton3"
        SixthChoice.Size = New System.Drawing.Size(216, 20)
        SixthChoice.TabIndex = 6
        SixthChoice.Text = "Preferences"
        '
        'RadioButton2
        '
        FourthChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FourthChoice.Location = New System.Drawing.Point(40, 140)
        FourthChoice.Name = "RadioButton2"
        FourthChoice.Size = New System.Drawing.Size(232, 24)
        FourthChoice.TabIndex = 4
        FourthChoice.Text = "User Information"
        '
        'RadioButton6
        '
        FifthChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FifthChoice.Location = New System.Drawing.Point(40, 176)
        FifthChoice.Name = "RadioButton6"
        FifthChoice.Size = New System.Drawing.Size(216, 24)
        FifthChoice.TabIndex = 5
        FifthChoice.Text = "System Information"
        '
        'RadioButton1
        '
        FirstChoice.Checked = True
        FirstChoice.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        FirstChoice.Location = New System.Drawing.Point(40, 32)
        FirstChoice.Name = "RadioButton1"
        FirstChoice.Size = New System.Drawing.Size(216, 24)
        FirstChoice.TabIndex = 1
        FirstChoice.TabStop = True
        FirstChoice.Text = "None"
        '
        'Button1
        '
        OkButton.Location = New System.Drawing.Point(16, 392)
        OkButton.Name = "Button1"
        OkButton.Size = New System.Drawing.Size(464, 32)
        OkButton.TabIndex = 7
        OkButton.Text = "Cancel"
        '
        'GroupBox2
        '
        DescriptionGroup.Controls.Add(DescriptionBox)
        DescriptionGroup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DescriptionGroup.Location = New System.Drawing.Point(14, 8)
        DescriptionGroup.Name = "GroupBox2"
        DescriptionGroup.Size = New System.Drawing.Size(464, 120)
        DescriptionGroup.TabIndex = 9
        DescriptionGroup.TabStop = False
        DescriptionGroup.Text = "Values"
        '
        'TextBox1
        '
        DescriptionBox.Location = New System.Drawing.Point(8, 24)
        DescriptionBox.Multiline = True
        DescriptionBox.Name = "TextBox1"
        DescriptionBox.ReadOnly = True
        DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        DescriptionBox.Size = New System.Drawing.Size(448, 80)
        DescriptionBox.TabIndex = 0
        '
        'Form1
        '
        AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        AutoSize = True
        ClientSize = New System.Drawing.Size(492, 438)
        ControlBox = False
        Controls.Add(DescriptionGroup)
        Controls.Add(OkButton)
        Controls.Add(ChoiceGroup)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "Form1"
        SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Text = "Default Field"
        ChoiceGroup.ResumeLayout(False)
        DescriptionGroup.ResumeLayout(False)
        DescriptionGroup.PerformLayout()
        ResumeLayout(False)

    End Sub

End Class
