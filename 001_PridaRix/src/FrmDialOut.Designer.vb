Option Explicit On 

Partial Public Class FrmDialOut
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnDial As System.Windows.Forms.Button
    Friend WithEvents tbDialOut As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbAutoFilter As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmDialOut))
        Me.tbDialOut = New System.Windows.Forms.TextBox
        Me.btnDial = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.cbAutoFilter = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'tbDialOut
        '
        Me.tbDialOut.Location = New System.Drawing.Point(24, 16)
        Me.tbDialOut.Multiline = True
        Me.tbDialOut.Name = "tbDialOut"
        Me.tbDialOut.Size = New System.Drawing.Size(256, 80)
        Me.tbDialOut.TabIndex = 2
        Me.tbDialOut.Text = ""
        '
        'btnDial
        '
        Me.btnDial.Location = New System.Drawing.Point(200, 136)
        Me.btnDial.Name = "btnDial"
        Me.btnDial.Size = New System.Drawing.Size(80, 32)
        Me.btnDial.TabIndex = 1
        Me.btnDial.Text = "&Dial"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(24, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 32)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'cbAutoFilter
        '
        Me.cbAutoFilter.Location = New System.Drawing.Point(200, 110)
        Me.cbAutoFilter.Name = "cbAutoFilter"
        Me.cbAutoFilter.Size = New System.Drawing.Size(96, 16)
        Me.cbAutoFilter.TabIndex = 3
        Me.cbAutoFilter.Text = "Auto Filter"
        '
        'FrmDialOut
        '
        Me.AcceptButton = Me.btnDial
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(304, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.cbAutoFilter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnDial)
        Me.Controls.Add(Me.tbDialOut)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmDialOut"
        Me.ShowInTaskbar = False
        Me.Text = "Form2"
        Me.ResumeLayout(False)

    End Sub

End Class
