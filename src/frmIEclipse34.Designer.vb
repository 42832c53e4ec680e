<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIEclipse34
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIEclipse34))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lWorkspaces = New System.Windows.Forms.Label
        Me.clbWorkspaces = New System.Windows.Forms.CheckedListBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.tbEclipse = New System.Windows.Forms.TextBox
        Me.lEclipse = New System.Windows.Forms.Label
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ofdEclipse = New System.Windows.Forms.OpenFileDialog
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Azure
        Me.pnlTop.Controls.Add(Me.lWorkspaces)
        Me.pnlTop.Controls.Add(Me.clbWorkspaces)
        Me.pnlTop.Controls.Add(Me.btnBrowse)
        Me.pnlTop.Controls.Add(Me.tbEclipse)
        Me.pnlTop.Controls.Add(Me.lEclipse)
        Me.pnlTop.Controls.Add(Me.pnlBottom)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(374, 228)
        Me.pnlTop.TabIndex = 9
        '
        'lWorkspaces
        '
        Me.lWorkspaces.AutoSize = True
        Me.lWorkspaces.Location = New System.Drawing.Point(12, 70)
        Me.lWorkspaces.Name = "lWorkspaces"
        Me.lWorkspaces.Size = New System.Drawing.Size(220, 13)
        Me.lWorkspaces.TabIndex = 9
        Me.lWorkspaces.Text = "Eclipse &workspaces to include uidMaker into:"
        '
        'clbWorkspaces
        '
        Me.clbWorkspaces.FormattingEnabled = True
        Me.clbWorkspaces.HorizontalScrollbar = True
        Me.clbWorkspaces.Location = New System.Drawing.Point(12, 86)
        Me.clbWorkspaces.Name = "clbWorkspaces"
        Me.clbWorkspaces.Size = New System.Drawing.Size(350, 79)
        Me.clbWorkspaces.TabIndex = 8
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(287, 33)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "&Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'tbEclipse
        '
        Me.tbEclipse.BackColor = System.Drawing.Color.GhostWhite
        Me.tbEclipse.Location = New System.Drawing.Point(12, 35)
        Me.tbEclipse.Name = "tbEclipse"
        Me.tbEclipse.ReadOnly = True
        Me.tbEclipse.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbEclipse.Size = New System.Drawing.Size(269, 20)
        Me.tbEclipse.TabIndex = 1
        '
        'lEclipse
        '
        Me.lEclipse.AutoSize = True
        Me.lEclipse.Location = New System.Drawing.Point(12, 19)
        Me.lEclipse.Name = "lEclipse"
        Me.lEclipse.Size = New System.Drawing.Size(252, 13)
        Me.lEclipse.TabIndex = 1
        Me.lEclipse.Text = "&Path to Eclipse folder (where eclipse.exe is located):"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.PapayaWhip
        Me.pnlBottom.Controls.Add(Me.btnOk)
        Me.pnlBottom.Controls.Add(Me.btnCancel)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 182)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(374, 46)
        Me.pnlBottom.TabIndex = 7
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(109, 13)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(190, 13)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ofdEclipse
        '
        Me.ofdEclipse.FileName = "eclipse.exe"
        '
        'frmIEclipse34
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(374, 228)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIEclipse34"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Integration into Eclipse IDE 3.4 Ganymede"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents tbEclipse As System.Windows.Forms.TextBox
    Friend WithEvents lEclipse As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lWorkspaces As System.Windows.Forms.Label
    Friend WithEvents clbWorkspaces As System.Windows.Forms.CheckedListBox
    Friend WithEvents ofdEclipse As System.Windows.Forms.OpenFileDialog

End Class
