<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormLicenseActivation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.LabelDaysLeft = New System.Windows.Forms.Label()
        Me.LabelUserName = New System.Windows.Forms.Label()
        Me.TextBoxUserName = New System.Windows.Forms.TextBox()
        Me.LabelLicenseKey = New System.Windows.Forms.Label()
        Me.TextBoxLicenseKey = New System.Windows.Forms.TextBox()
        Me.ButtonActivate = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelDaysLeft
        '
        Me.LabelDaysLeft.AutoSize = True
        Me.LabelDaysLeft.Location = New System.Drawing.Point(20, 20)
        Me.LabelDaysLeft.Name = "LabelDaysLeft"
        Me.LabelDaysLeft.TabIndex = 0
        '
        'LabelUserName
        '
        Me.LabelUserName.AutoSize = True
        Me.LabelUserName.Location = New System.Drawing.Point(20, 56)
        Me.LabelUserName.Name = "LabelUserName"
        Me.LabelUserName.TabIndex = 1
        Me.LabelUserName.Text = "Name:"
        '
        'TextBoxUserName
        '
        Me.TextBoxUserName.Location = New System.Drawing.Point(110, 53)
        Me.TextBoxUserName.Name = "TextBoxUserName"
        Me.TextBoxUserName.Size = New System.Drawing.Size(280, 21)
        Me.TextBoxUserName.TabIndex = 2
        '
        'LabelLicenseKey
        '
        Me.LabelLicenseKey.AutoSize = True
        Me.LabelLicenseKey.Location = New System.Drawing.Point(20, 89)
        Me.LabelLicenseKey.Name = "LabelLicenseKey"
        Me.LabelLicenseKey.TabIndex = 3
        Me.LabelLicenseKey.Text = "License Key:"
        '
        'TextBoxLicenseKey
        '
        Me.TextBoxLicenseKey.Location = New System.Drawing.Point(110, 86)
        Me.TextBoxLicenseKey.Name = "TextBoxLicenseKey"
        Me.TextBoxLicenseKey.Size = New System.Drawing.Size(280, 21)
        Me.TextBoxLicenseKey.TabIndex = 4
        '
        'ButtonActivate
        '
        Me.ButtonActivate.Location = New System.Drawing.Point(210, 125)
        Me.ButtonActivate.Name = "ButtonActivate"
        Me.ButtonActivate.Size = New System.Drawing.Size(87, 25)
        Me.ButtonActivate.TabIndex = 5
        Me.ButtonActivate.Text = "&Activate"
        Me.ButtonActivate.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(303, 125)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(87, 25)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormLicenseActivation
        '
        Me.AcceptButton = Me.ButtonActivate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(414, 165)
        Me.Controls.Add(Me.LabelDaysLeft)
        Me.Controls.Add(Me.LabelUserName)
        Me.Controls.Add(Me.TextBoxUserName)
        Me.Controls.Add(Me.LabelLicenseKey)
        Me.Controls.Add(Me.TextBoxLicenseKey)
        Me.Controls.Add(Me.ButtonActivate)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLicenseActivation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activate License"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelDaysLeft As System.Windows.Forms.Label
    Friend WithEvents LabelUserName As System.Windows.Forms.Label
    Friend WithEvents TextBoxUserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelLicenseKey As System.Windows.Forms.Label
    Friend WithEvents TextBoxLicenseKey As System.Windows.Forms.TextBox
    Friend WithEvents ButtonActivate As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

End Class
