<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tbGenerated = New System.Windows.Forms.TextBox
        Me.lGenerated = New System.Windows.Forms.Label
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.cbCopy2Clip = New System.Windows.Forms.CheckBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.cbExitAuto = New System.Windows.Forms.CheckBox
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCopy = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGenerate = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.msMain = New System.Windows.Forms.MenuStrip
        Me.tsmiFile = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTools = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiGenerate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiIntegrateInto = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEclipse_3_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiVS2008EE = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiContents = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiRegister = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ttTop = New System.Windows.Forms.ToolTip(Me.components)
        Me.timerAutoExit = New System.Windows.Forms.Timer(Me.components)
        Me.tsmiEclipse_3_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlTop.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.msMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbGenerated
        '
        Me.tbGenerated.BackColor = System.Drawing.Color.GhostWhite
        Me.tbGenerated.Location = New System.Drawing.Point(29, 86)
        Me.tbGenerated.Name = "tbGenerated"
        Me.tbGenerated.ReadOnly = True
        Me.tbGenerated.Size = New System.Drawing.Size(235, 20)
        Me.tbGenerated.TabIndex = 0
        Me.ttTop.SetToolTip(Me.tbGenerated, "Generated UUID/GUID")
        '
        'lGenerated
        '
        Me.lGenerated.AutoSize = True
        Me.lGenerated.Location = New System.Drawing.Point(26, 70)
        Me.lGenerated.Name = "lGenerated"
        Me.lGenerated.Size = New System.Drawing.Size(29, 13)
        Me.lGenerated.TabIndex = 0
        Me.lGenerated.Text = "&UID:"
        Me.ttTop.SetToolTip(Me.lGenerated, "Generated UUID/GUID")
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(68, 13)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(75, 23)
        Me.btnGenerate.TabIndex = 3
        Me.btnGenerate.Text = "&Generate"
        Me.ttTop.SetToolTip(Me.btnGenerate, "Generate new UUID/GUID")
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'cbCopy2Clip
        '
        Me.cbCopy2Clip.AutoSize = True
        Me.cbCopy2Clip.Location = New System.Drawing.Point(29, 112)
        Me.cbCopy2Clip.Name = "cbCopy2Clip"
        Me.cbCopy2Clip.Size = New System.Drawing.Size(108, 17)
        Me.cbCopy2Clip.TabIndex = 1
        Me.cbCopy2Clip.Text = "C&opy to clipboard"
        Me.ttTop.SetToolTip(Me.cbCopy2Clip, "Copy generated UUID/GUID to clipboard")
        Me.cbCopy2Clip.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(149, 13)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "&Exit"
        Me.ttTop.SetToolTip(Me.btnExit, "Exit application")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'cbExitAuto
        '
        Me.cbExitAuto.AutoSize = True
        Me.cbExitAuto.Location = New System.Drawing.Point(29, 135)
        Me.cbExitAuto.Name = "cbExitAuto"
        Me.cbExitAuto.Size = New System.Drawing.Size(107, 17)
        Me.cbExitAuto.TabIndex = 2
        Me.cbExitAuto.Text = "E&xit automatically"
        Me.ttTop.SetToolTip(Me.cbExitAuto, "Exit application automatically after UUID/GUID is generated")
        Me.cbExitAuto.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.Azure
        Me.pnlTop.Controls.Add(Me.tsMain)
        Me.pnlTop.Controls.Add(Me.cbExitAuto)
        Me.pnlTop.Controls.Add(Me.pnlBottom)
        Me.pnlTop.Controls.Add(Me.cbCopy2Clip)
        Me.pnlTop.Controls.Add(Me.tbGenerated)
        Me.pnlTop.Controls.Add(Me.lGenerated)
        Me.pnlTop.Controls.Add(Me.msMain)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(292, 218)
        Me.pnlTop.TabIndex = 6
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExit, Me.ToolStripSeparator1, Me.tsbCopy, Me.ToolStripSeparator2, Me.tsbGenerate, Me.ToolStripSeparator3, Me.tsbHelp})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(292, 25)
        Me.tsMain.TabIndex = 9
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(23, 22)
        Me.tsbExit.Text = "Exit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbCopy
        '
        Me.tsbCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCopy.Image = CType(resources.GetObject("tsbCopy.Image"), System.Drawing.Image)
        Me.tsbCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(23, 22)
        Me.tsbCopy.Text = "Copy"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbGenerate
        '
        Me.tsbGenerate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbGenerate.Image = CType(resources.GetObject("tsbGenerate.Image"), System.Drawing.Image)
        Me.tsbGenerate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGenerate.Name = "tsbGenerate"
        Me.tsbGenerate.Size = New System.Drawing.Size(23, 22)
        Me.tsbGenerate.Text = "Generate"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.Text = "Help"
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.PapayaWhip
        Me.pnlBottom.Controls.Add(Me.btnGenerate)
        Me.pnlBottom.Controls.Add(Me.btnExit)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 172)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(292, 46)
        Me.pnlBottom.TabIndex = 7
        '
        'msMain
        '
        Me.msMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiFile, Me.tsmiEdit, Me.tsmiTools, Me.tsmiHelp})
        Me.msMain.Location = New System.Drawing.Point(0, 0)
        Me.msMain.Name = "msMain"
        Me.msMain.Size = New System.Drawing.Size(292, 24)
        Me.msMain.TabIndex = 8
        Me.msMain.Text = "MenuStrip1"
        '
        'tsmiFile
        '
        Me.tsmiFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiExit})
        Me.tsmiFile.Name = "tsmiFile"
        Me.tsmiFile.Size = New System.Drawing.Size(35, 20)
        Me.tsmiFile.Text = "File"
        '
        'tsmiExit
        '
        Me.tsmiExit.Image = CType(resources.GetObject("tsmiExit.Image"), System.Drawing.Image)
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Size = New System.Drawing.Size(103, 22)
        Me.tsmiExit.Text = "Exit"
        '
        'tsmiEdit
        '
        Me.tsmiEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopy})
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Size = New System.Drawing.Size(37, 20)
        Me.tsmiEdit.Text = "Edit"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.Image = CType(resources.GetObject("tsmiCopy.Image"), System.Drawing.Image)
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.Size = New System.Drawing.Size(110, 22)
        Me.tsmiCopy.Text = "Copy"
        '
        'tsmiTools
        '
        Me.tsmiTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiGenerate, Me.ToolStripSeparator4, Me.tsmiIntegrateInto})
        Me.tsmiTools.Name = "tsmiTools"
        Me.tsmiTools.Size = New System.Drawing.Size(44, 20)
        Me.tsmiTools.Text = "Tools"
        '
        'tsmiGenerate
        '
        Me.tsmiGenerate.Image = CType(resources.GetObject("tsmiGenerate.Image"), System.Drawing.Image)
        Me.tsmiGenerate.Name = "tsmiGenerate"
        Me.tsmiGenerate.Size = New System.Drawing.Size(167, 22)
        Me.tsmiGenerate.Text = "Generate"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(164, 6)
        '
        'tsmiIntegrateInto
        '
        Me.tsmiIntegrateInto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEclipse_3_4, Me.tsmiEclipse_3_5, Me.tsmiVS2008EE})
        Me.tsmiIntegrateInto.Image = CType(resources.GetObject("tsmiIntegrateInto.Image"), System.Drawing.Image)
        Me.tsmiIntegrateInto.Name = "tsmiIntegrateInto"
        Me.tsmiIntegrateInto.Size = New System.Drawing.Size(167, 22)
        Me.tsmiIntegrateInto.Text = "Integrate into ..."
        Me.tsmiIntegrateInto.ToolTipText = "Integrate uidMaker into development environments"
        '
        'tsmiEclipse_3_4
        '
        Me.tsmiEclipse_3_4.Image = CType(resources.GetObject("tsmiEclipse_3_4.Image"), System.Drawing.Image)
        Me.tsmiEclipse_3_4.Name = "tsmiEclipse_3_4"
        Me.tsmiEclipse_3_4.Size = New System.Drawing.Size(295, 22)
        Me.tsmiEclipse_3_4.Text = "Eclipse IDE 3.4 Ganymede"
        Me.tsmiEclipse_3_4.ToolTipText = "Eclipse IDE 3.4 Ganymede"
        '
        'tsmiVS2008EE
        '
        Me.tsmiVS2008EE.Image = CType(resources.GetObject("tsmiVS2008EE.Image"), System.Drawing.Image)
        Me.tsmiVS2008EE.Name = "tsmiVS2008EE"
        Me.tsmiVS2008EE.Size = New System.Drawing.Size(295, 22)
        Me.tsmiVS2008EE.Text = "Microsoft Visual Studio 2008 Express Edition"
        Me.tsmiVS2008EE.ToolTipText = "Microsoft Visual Studio 2008 Express Edition"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiContents, Me.ToolStripSeparator5, Me.tsmiRegister, Me.ToolStripSeparator6, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(40, 20)
        Me.tsmiHelp.Text = "Help"
        '
        'tsmiContents
        '
        Me.tsmiContents.Image = CType(resources.GetObject("tsmiContents.Image"), System.Drawing.Image)
        Me.tsmiContents.Name = "tsmiContents"
        Me.tsmiContents.Size = New System.Drawing.Size(129, 22)
        Me.tsmiContents.Text = "Contents"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(126, 6)
        '
        'tsmiRegister
        '
        Me.tsmiRegister.Name = "tsmiRegister"
        Me.tsmiRegister.Size = New System.Drawing.Size(129, 22)
        Me.tsmiRegister.Text = "Register"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(126, 6)
        '
        'tsmiAbout
        '
        Me.tsmiAbout.Image = CType(resources.GetObject("tsmiAbout.Image"), System.Drawing.Image)
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Size = New System.Drawing.Size(129, 22)
        Me.tsmiAbout.Text = "About"
        '
        'ttTop
        '
        Me.ttTop.BackColor = System.Drawing.Color.Bisque
        Me.ttTop.IsBalloon = True
        '
        'timerAutoExit
        '
        Me.timerAutoExit.Interval = 3000
        '
        'tsmiEclipse_3_5
        '
        Me.tsmiEclipse_3_5.Image = CType(resources.GetObject("tsmiEclipse_3_5.Image"), System.Drawing.Image)
        Me.tsmiEclipse_3_5.Name = "tsmiEclipse_3_5"
        Me.tsmiEclipse_3_5.Size = New System.Drawing.Size(295, 22)
        Me.tsmiEclipse_3_5.Text = "Eclipse IDE 3.5 Galileo"
        Me.tsmiEclipse_3_5.ToolTipText = "Eclipse IDE 3.5 Galileo"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 220)
        Me.Controls.Add(Me.pnlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.msMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "uidMaker"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.msMain.ResumeLayout(False)
        Me.msMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbGenerated As System.Windows.Forms.TextBox
    Friend WithEvents lGenerated As System.Windows.Forms.Label
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents cbCopy2Clip As System.Windows.Forms.CheckBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cbExitAuto As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents ttTop As System.Windows.Forms.ToolTip
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents msMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGenerate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbGenerate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents timerAutoExit As System.Windows.Forms.Timer
    Friend WithEvents tsmiRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiIntegrateInto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEclipse_3_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiVS2008EE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEclipse_3_5 As System.Windows.Forms.ToolStripMenuItem

End Class
