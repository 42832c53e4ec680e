<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegPreview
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
            GetType(frmRegPreview))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.tbDesc = New System.Windows.Forms.TextBox
        Me.tbBody = New System.Windows.Forms.TextBox
        Me.lBody = New System.Windows.Forms.Label
        Me.tbSubject = New System.Windows.Forms.TextBox
        Me.lSubject = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.tbTo = New System.Windows.Forms.TextBox
        Me.lTo = New System.Windows.Forms.Label
        Me.ttRegPreview = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Azure
        Me.pnlTop.Controls.Add(Me.tbDesc)
        Me.pnlTop.Controls.Add(Me.tbBody)
        Me.pnlTop.Controls.Add(Me.lBody)
        Me.pnlTop.Controls.Add(Me.tbSubject)
        Me.pnlTop.Controls.Add(Me.lSubject)
        Me.pnlTop.Controls.Add(Me.pnlBottom)
        Me.pnlTop.Controls.Add(Me.tbTo)
        Me.pnlTop.Controls.Add(Me.lTo)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(294, 341)
        Me.pnlTop.TabIndex = 7
        '
        'tbDesc
        '
        Me.tbDesc.BackColor = System.Drawing.Color.Azure
        Me.tbDesc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDesc.Location = New System.Drawing.Point(12, 244)
        Me.tbDesc.Multiline = True
        Me.tbDesc.Name = "tbDesc"
        Me.tbDesc.ReadOnly = True
        Me.tbDesc.Size = New System.Drawing.Size(269, 52)
        Me.tbDesc.TabIndex = 3
        Me.tbDesc.TabStop = False
        Me.tbDesc.Text = "To send registration request by web mail, copy & paste data from fields shown her" & _
            "e into your web mail message editor. "
        '
        'tbBody
        '
        Me.tbBody.BackColor = System.Drawing.Color.GhostWhite
        Me.tbBody.Location = New System.Drawing.Point(12, 121)
        Me.tbBody.Multiline = True
        Me.tbBody.Name = "tbBody"
        Me.tbBody.ReadOnly = True
        Me.tbBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbBody.Size = New System.Drawing.Size(269, 113)
        Me.tbBody.TabIndex = 2
        Me.ttRegPreview.SetToolTip(Me.tbBody, "Body of registration request e-mail")
        '
        'lBody
        '
        Me.lBody.AutoSize = True
        Me.lBody.Location = New System.Drawing.Point(12, 105)
        Me.lBody.Name = "lBody"
        Me.lBody.Size = New System.Drawing.Size(34, 13)
        Me.lBody.TabIndex = 2
        Me.lBody.Text = "&Body:"
        '
        'tbSubject
        '
        Me.tbSubject.BackColor = System.Drawing.Color.GhostWhite
        Me.tbSubject.Location = New System.Drawing.Point(12, 76)
        Me.tbSubject.Name = "tbSubject"
        Me.tbSubject.ReadOnly = True
        Me.tbSubject.Size = New System.Drawing.Size(269, 20)
        Me.tbSubject.TabIndex = 1
        Me.ttRegPreview.SetToolTip(Me.tbSubject, "Subject of registration request e-mail")
        '
        'lSubject
        '
        Me.lSubject.AutoSize = True
        Me.lSubject.Location = New System.Drawing.Point(12, 60)
        Me.lSubject.Name = "lSubject"
        Me.lSubject.Size = New System.Drawing.Size(46, 13)
        Me.lSubject.TabIndex = 1
        Me.lSubject.Text = "&Subject:"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.PapayaWhip
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 296)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(294, 46)
        Me.pnlBottom.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(110, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.ttRegPreview.SetToolTip(Me.btnClose, "Close")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tbTo
        '
        Me.tbTo.BackColor = System.Drawing.Color.GhostWhite
        Me.tbTo.Location = New System.Drawing.Point(12, 31)
        Me.tbTo.Name = "tbTo"
        Me.tbTo.ReadOnly = True
        Me.tbTo.Size = New System.Drawing.Size(269, 20)
        Me.tbTo.TabIndex = 0
        Me.ttRegPreview.SetToolTip(Me.tbTo, "Recipient's e-mail address")
        '
        'lTo
        '
        Me.lTo.AutoSize = True
        Me.lTo.Location = New System.Drawing.Point(12, 15)
        Me.lTo.Name = "lTo"
        Me.lTo.Size = New System.Drawing.Size(23, 13)
        Me.lTo.TabIndex = 0
        Me.lTo.Text = "&To:"
        '
        'ttRegPreview
        '
        Me.ttRegPreview.BackColor = System.Drawing.Color.Bisque
        Me.ttRegPreview.IsBalloon = True
        '
        'frmRegPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(294, 343)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegPreview"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registration Request Preview"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tbTo As System.Windows.Forms.TextBox
    Friend WithEvents lTo As System.Windows.Forms.Label
    Friend WithEvents ttRegPreview As System.Windows.Forms.ToolTip
    Friend WithEvents tbSubject As System.Windows.Forms.TextBox
    Friend WithEvents lSubject As System.Windows.Forms.Label
    Friend WithEvents tbBody As System.Windows.Forms.TextBox
    Friend WithEvents lBody As System.Windows.Forms.Label
    Friend WithEvents tbDesc As System.Windows.Forms.TextBox
End Class
