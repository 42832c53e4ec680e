<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegister))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSendRequest = New System.Windows.Forms.Button
        Me.ttRegister = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnPreviewRequest = New System.Windows.Forms.Button
        Me.btnEnterData = New System.Windows.Forms.Button
        Me.tbRegistrationName = New System.Windows.Forms.TextBox
        Me.rbRegTypeCommercial = New System.Windows.Forms.RadioButton
        Me.rbRegTypePersonal = New System.Windows.Forms.RadioButton
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.lRegistered = New System.Windows.Forms.Label
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.tbDescription = New System.Windows.Forms.TextBox
        Me.lRegistrationType = New System.Windows.Forms.Label
        Me.lRegistrationName = New System.Windows.Forms.Label
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(13, 197)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(111, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "&Cancel"
        Me.ttRegister.SetToolTip(Me.btnCancel, "Cancel")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSendRequest
        '
        Me.btnSendRequest.Location = New System.Drawing.Point(13, 110)
        Me.btnSendRequest.Name = "btnSendRequest"
        Me.btnSendRequest.Size = New System.Drawing.Size(111, 23)
        Me.btnSendRequest.TabIndex = 4
        Me.btnSendRequest.Text = "&Send Request"
        Me.ttRegister.SetToolTip(Me.btnSendRequest, "Send registration request by e-mail")
        Me.btnSendRequest.UseVisualStyleBackColor = True
        '
        'ttRegister
        '
        Me.ttRegister.BackColor = System.Drawing.Color.Bisque
        Me.ttRegister.IsBalloon = True
        '
        'btnPreviewRequest
        '
        Me.btnPreviewRequest.Location = New System.Drawing.Point(13, 139)
        Me.btnPreviewRequest.Name = "btnPreviewRequest"
        Me.btnPreviewRequest.Size = New System.Drawing.Size(111, 23)
        Me.btnPreviewRequest.TabIndex = 4
        Me.btnPreviewRequest.Text = "&Preview Request"
        Me.ttRegister.SetToolTip(Me.btnPreviewRequest, "Preview registration request, i.e. if it has to be sent by web mail")
        Me.btnPreviewRequest.UseVisualStyleBackColor = True
        '
        'btnEnterData
        '
        Me.btnEnterData.Location = New System.Drawing.Point(13, 168)
        Me.btnEnterData.Name = "btnEnterData"
        Me.btnEnterData.Size = New System.Drawing.Size(111, 23)
        Me.btnEnterData.TabIndex = 5
        Me.btnEnterData.Text = "Enter &License"
        Me.ttRegister.SetToolTip(Me.btnEnterData, "Enter received license data")
        Me.btnEnterData.UseVisualStyleBackColor = True
        '
        'tbRegistrationName
        '
        Me.tbRegistrationName.BackColor = System.Drawing.Color.GhostWhite
        Me.tbRegistrationName.Location = New System.Drawing.Point(13, 33)
        Me.tbRegistrationName.MaxLength = 100
        Me.tbRegistrationName.Name = "tbRegistrationName"
        Me.tbRegistrationName.Size = New System.Drawing.Size(263, 20)
        Me.tbRegistrationName.TabIndex = 0
        Me.ttRegister.SetToolTip(Me.tbRegistrationName, "Name of person/company requesting product registration")
        '
        'rbRegTypeCommercial
        '
        Me.rbRegTypeCommercial.AutoSize = True
        Me.rbRegTypeCommercial.Location = New System.Drawing.Point(13, 82)
        Me.rbRegTypeCommercial.Name = "rbRegTypeCommercial"
        Me.rbRegTypeCommercial.Size = New System.Drawing.Size(79, 17)
        Me.rbRegTypeCommercial.TabIndex = 1
        Me.rbRegTypeCommercial.TabStop = True
        Me.rbRegTypeCommercial.Text = "C&ommercial"
        Me.ttRegister.SetToolTip(Me.rbRegTypeCommercial, "Product can be used in commercial projects")
        Me.rbRegTypeCommercial.UseVisualStyleBackColor = True
        '
        'rbRegTypePersonal
        '
        Me.rbRegTypePersonal.AutoSize = True
        Me.rbRegTypePersonal.Location = New System.Drawing.Point(115, 82)
        Me.rbRegTypePersonal.Name = "rbRegTypePersonal"
        Me.rbRegTypePersonal.Size = New System.Drawing.Size(66, 17)
        Me.rbRegTypePersonal.TabIndex = 1
        Me.rbRegTypePersonal.TabStop = True
        Me.rbRegTypePersonal.Text = "P&ersonal"
        Me.ttRegister.SetToolTip(Me.rbRegTypePersonal, "Product can be used in personal projects")
        Me.rbRegTypePersonal.UseVisualStyleBackColor = True
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.PapayaWhip
        Me.pnlBottom.Controls.Add(Me.lRegistered)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Controls.Add(Me.btnSendRequest)
        Me.pnlBottom.Controls.Add(Me.btnPreviewRequest)
        Me.pnlBottom.Controls.Add(Me.btnEnterData)
        Me.pnlBottom.Location = New System.Drawing.Point(289, 0)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(138, 240)
        Me.pnlBottom.TabIndex = 8
        '
        'lRegistered
        '
        Me.lRegistered.AutoSize = True
        Me.lRegistered.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lRegistered.Location = New System.Drawing.Point(11, 36)
        Me.lRegistered.Name = "lRegistered"
        Me.lRegistered.Size = New System.Drawing.Size(115, 13)
        Me.lRegistered.TabIndex = 3
        Me.lRegistered.Text = "Registration Status"
        Me.lRegistered.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Azure
        Me.pnlTop.Controls.Add(Me.tbDescription)
        Me.pnlTop.Controls.Add(Me.lRegistrationType)
        Me.pnlTop.Controls.Add(Me.rbRegTypePersonal)
        Me.pnlTop.Controls.Add(Me.rbRegTypeCommercial)
        Me.pnlTop.Controls.Add(Me.tbRegistrationName)
        Me.pnlTop.Controls.Add(Me.lRegistrationName)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(289, 240)
        Me.pnlTop.TabIndex = 9
        '
        'tbDescription
        '
        Me.tbDescription.BackColor = System.Drawing.Color.Azure
        Me.tbDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDescription.Location = New System.Drawing.Point(13, 115)
        Me.tbDescription.Multiline = True
        Me.tbDescription.Name = "tbDescription"
        Me.tbDescription.ReadOnly = True
        Me.tbDescription.Size = New System.Drawing.Size(262, 110)
        Me.tbDescription.TabIndex = 2
        Me.tbDescription.TabStop = False
        Me.tbDescription.Text = resources.GetString("tbDescription.Text")
        '
        'lRegistrationType
        '
        Me.lRegistrationType.AutoSize = True
        Me.lRegistrationType.Location = New System.Drawing.Point(10, 66)
        Me.lRegistrationType.Name = "lRegistrationType"
        Me.lRegistrationType.Size = New System.Drawing.Size(93, 13)
        Me.lRegistrationType.TabIndex = 1
        Me.lRegistrationType.Text = "Registration Type:"
        '
        'lRegistrationName
        '
        Me.lRegistrationName.AutoSize = True
        Me.lRegistrationName.Location = New System.Drawing.Point(10, 17)
        Me.lRegistrationName.Name = "lRegistrationName"
        Me.lRegistrationName.Size = New System.Drawing.Size(97, 13)
        Me.lRegistrationName.TabIndex = 0
        Me.lRegistrationName.Text = "Registration &Name:"
        '
        'frmRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(427, 240)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Register"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSendRequest As System.Windows.Forms.Button
    Friend WithEvents ttRegister As System.Windows.Forms.ToolTip
    Friend WithEvents btnPreviewRequest As System.Windows.Forms.Button
    Friend WithEvents btnEnterData As System.Windows.Forms.Button
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbRegistrationName As System.Windows.Forms.TextBox
    Friend WithEvents lRegistrationName As System.Windows.Forms.Label
    Friend WithEvents lRegistrationType As System.Windows.Forms.Label
    Friend WithEvents rbRegTypePersonal As System.Windows.Forms.RadioButton
    Friend WithEvents rbRegTypeCommercial As System.Windows.Forms.RadioButton
    Friend WithEvents tbDescription As System.Windows.Forms.TextBox
    Friend WithEvents lRegistered As System.Windows.Forms.Label
End Class
