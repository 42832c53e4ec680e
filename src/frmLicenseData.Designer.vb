<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenseData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager( _
            GetType(frmLicenseData))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.tbDesc = New System.Windows.Forms.TextBox
        Me.tbLicense = New System.Windows.Forms.TextBox
        Me.lLicense = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ttLicense = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Azure
        Me.pnlTop.Controls.Add(Me.tbDesc)
        Me.pnlTop.Controls.Add(Me.tbLicense)
        Me.pnlTop.Controls.Add(Me.lLicense)
        Me.pnlTop.Controls.Add(Me.pnlBottom)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(294, 248)
        Me.pnlTop.TabIndex = 8
        '
        'tbDesc
        '
        Me.tbDesc.BackColor = System.Drawing.Color.Azure
        Me.tbDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDesc.Location = New System.Drawing.Point(15, 19)
        Me.tbDesc.Multiline = True
        Me.tbDesc.Name = "tbDesc"
        Me.tbDesc.ReadOnly = True
        Me.tbDesc.Size = New System.Drawing.Size(266, 36)
        Me.tbDesc.TabIndex = 0
        Me.tbDesc.TabStop = False
        Me.tbDesc.Text = "Copy received license data from e-mail and paste it into the field below to unlo" & _
            "ck the full product functionality."
        '
        'tbLicense
        '
        Me.tbLicense.BackColor = System.Drawing.Color.GhostWhite
        Me.tbLicense.Location = New System.Drawing.Point(12, 73)
        Me.tbLicense.Multiline = True
        Me.tbLicense.Name = "tbLicense"
        Me.tbLicense.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbLicense.Size = New System.Drawing.Size(269, 113)
        Me.tbLicense.TabIndex = 1
        Me.ttLicense.SetToolTip(Me.tbLicense, "Paste license data here")
        '
        'lLicense
        '
        Me.lLicense.AutoSize = True
        Me.lLicense.Location = New System.Drawing.Point(12, 57)
        Me.lLicense.Name = "lLicense"
        Me.lLicense.Size = New System.Drawing.Size(73, 13)
        Me.lLicense.TabIndex = 1
        Me.lLicense.Text = "&License Data:"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.PapayaWhip
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 201)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(294, 46)
        Me.pnlBottom.TabIndex = 7
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(69, 13)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "&Ok"
        Me.ttLicense.SetToolTip(Me.btnOk, "Ok")
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(150, 13)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.ttLicense.SetToolTip(Me.btnCancel, "Cancel")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ttLicense
        '
        Me.ttLicense.BackColor = System.Drawing.Color.Bisque
        Me.ttLicense.IsBalloon = True
        '
        'frmLicenseData
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(292, 248)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenseData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License Data"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbDesc As System.Windows.Forms.TextBox
    Friend WithEvents tbLicense As System.Windows.Forms.TextBox
    Friend WithEvents lLicense As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents ttLicense As System.Windows.Forms.ToolTip
End Class
