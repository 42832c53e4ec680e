''' <summary>
''' Main window of a GUID generator whose controls are enabled or disabled by a license check made
''' once at load. Load reloads settings, asks clsProtection whether the application is licensed and
''' passes the answer to enableControls. Only when licensed does it restore the checkbox states and
''' timer interval from settings and show a first GUID. Buttons, menu items and toolbar buttons each
''' route to the same few methods, and every exit path goes through SaveAndExit, which persists both
''' checkbox states before ending the process.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Set in frmMain_Load from the protection check and passed to enableControls; no other shown
    ''' code assigns it.
    ''' </summary>
    Public m_bLicensed As Boolean = False

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oProtectionClass As clsProtection

        ' Reload reads the persisted values before they are applied to the controls below.
        My.Settings.Reload()

        oProtectionClass = New clsProtection
        m_bLicensed = oProtectionClass.isApplicationLicensed()
        ' Runs in both cases, so an unlicensed start leaves the generating and copying controls
        ' disabled.
        enableControls(m_bLicensed)

        If m_bLicensed Then
            ' Assigning Checked raises the CheckedChanged handlers, so restoring ExitAutomatically
            ' as True enables timerAutoExit and restoring Copy2Clipboard as True attempts a copy
            ' of the text box.
            cbCopy2Clip.Checked = My.Settings.Copy2Clipboard
            cbExitAuto.Checked = My.Settings.ExitAutomatically
            timerAutoExit.Interval = My.Settings.ExitInterval

            generateUID()
        End If
    End Sub

    ''' <summary>
    ''' Button "Generate" click event handler
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        generateUID()
    End Sub

    ''' <summary>
    ''' Check box "Copy to clipboard" change event handler
    ''' </summary>
    Private Sub cbCopy2Clip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCopy2Clip.CheckedChanged
        ' Any clipboard error is ignored, so toggling the checkbox still completes.
        On Error Resume Next

        If cbCopy2Clip.Checked Then
            Clipboard.SetText(tbGenerated.Text)
        End If
    End Sub

    ''' <summary>
    ''' Generate new UUID/GUID
    ''' </summary>
    Private Sub generateUID()
        ' Clipboard failures are skipped, leaving the new value in the text box.
        On Error Resume Next

        Dim sUID As String
        Dim oUID As Guid

        oUID = Guid.NewGuid()
        ' The default ToString format gives 32 lowercase hex digits in 8-4-4-4-12 groups joined by
        ' hyphens, without braces.
        sUID = oUID.ToString()

        tbGenerated.Text = sUID

        If cbCopy2Clip.Checked Then
            Clipboard.SetText(sUID)
        End If
    End Sub

    ''' <summary>
    ''' Save applicaton's state to settings and exit
    ''' </summary>
    Private Sub SaveAndExit()
        ' ExitInterval is only read at load and is not written back here.
        My.Settings.Copy2Clipboard = cbCopy2Clip.Checked
        My.Settings.ExitAutomatically = cbExitAuto.Checked
        ' Save must come before End, because End stops the process at once without raising
        ' FormClosing or similar events.
        My.Settings.Save()

        End
    End Sub

    ''' <summary>
    ''' Button "Exit" click event handler
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        SaveAndExit()
    End Sub

    ''' <summary>
    ''' Check box "Exit automatically" change event handler
    ''' </summary>
    Private Sub cbExitAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbExitAuto.CheckedChanged
        ' While the box is checked the timer runs, and its first Tick ends the application through
        ' SaveAndExit.
        timerAutoExit.Enabled = cbExitAuto.Checked
    End Sub

    ''' <summary>
    ''' Menu item "Exit" click event handler
    ''' </summary>
    Private Sub tsmiExit_Click(sender As Object, e As System.EventArgs) Handles tsmiExit.Click
        SaveAndExit()
    End Sub

    ''' <summary>
    ''' Menu item "Copy" click event handler
    ''' </summary>
    Private Sub tsmiCopy_Click(sender As Object, e As System.EventArgs) Handles tsmiCopy.Click
        ' Copies whatever the text box holds, whether or not "Copy to clipboard" is checked.
        Clipboard.SetText(tbGenerated.Text)
    End Sub

    ''' <summary>
    ''' Menu item "Generate" click event handler
    ''' </summary>
    Private Sub tsmiGenerate_Click(sender As Object, e As System.EventArgs) Handles tsmiGenerate.Click
        generateUID()
    End Sub

    ''' <summary>
    ''' Menu item "About" click event handler
    ''' </summary>
    Private Sub tsmiAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAbout.Click
        frmAboutBox.ShowDialog()
    End Sub

    Private Sub tsbExit_Click(sender As Object, e As System.EventArgs) Handles tsbExit.Click
        SaveAndExit()
    End Sub

    Private Sub tsbCopy_Click(sender As Object, e As System.EventArgs) Handles tsbCopy.Click
        Clipboard.SetText(tbGenerated.Text)
    End Sub

    Private Sub tsbGenerate_Click(sender As Object, e As System.EventArgs) Handles tsbGenerate.Click
        generateUID()
    End Sub

    ''' <summary>
    ''' Interval comes from My.Settings.ExitInterval in milliseconds, so a value of 5000 exits about
    ''' five seconds after the timer starts.
    ''' </summary>
    Private Sub timerAutoExit_Tick(sender As Object, e As System.EventArgs) Handles timerAutoExit.Tick
        SaveAndExit()
    End Sub

    Private Sub tsmiRegister_Click(sender As Object, e As System.EventArgs) Handles tsmiRegister.Click
        frmRegister.ShowDialog()
    End Sub

    Private Sub enableControls(ByVal bEnable As Boolean)
        tsmiCopy.Enabled = bEnable
        tsmiGenerate.Enabled = bEnable

        If bEnable Then
            tsmiRegister.Image = My.Resources.imgLockOff
        Else
            tsmiRegister.Image = My.Resources.imgLockOn
        End If

        ' Integration items need both a license and a RegistrationType of exactly "Commercial";
        ' And on Booleans evaluates both sides.
        tsmiIntegrateInto.Enabled = bEnable And (My.Settings.RegistrationType = "Commercial")
        tsmiEclipse_3_4.Enabled = bEnable And (My.Settings.RegistrationType = "Commercial")

        tsbCopy.Enabled = bEnable
        tsbGenerate.Enabled = bEnable

        'main form
        lGenerated.Enabled = bEnable
        tbGenerated.Enabled = bEnable
        cbCopy2Clip.Enabled = bEnable
        cbExitAuto.Enabled = bEnable
        btnGenerate.Enabled = bEnable

        ' IIf returns Object, which is converted to String for the menu text.
        tsmiRegister.Text = IIf(bEnable, "Registration Info", "Register")
    End Sub

    Private Sub tsmiEclipse_3_4_Click(sender As Object, e As System.EventArgs) Handles tsmiEclipse_3_4.Click
        ' One dialog serves both Eclipse versions, so the version must be set before ShowDialog.
        frmIEclipse34.SetVersion_3_4()
        frmIEclipse34.ShowDialog()
    End Sub

    Private Sub tsmiEclipse_3_5_Click(sender As Object, e As EventArgs) Handles tsmiEclipse_3_5.Click
        frmIEclipse34.SetVersion_3_5()
        frmIEclipse34.ShowDialog()
    End Sub

    Private Sub tsmiVS2008EE_Click(sender As Object, e As System.EventArgs) Handles tsmiVS2008EE.Click
        frmIVS2008EE.ShowDialog()
    End Sub

    Private Sub tsbHelp_Click(sender As Object, e As System.EventArgs) Handles tsbHelp.Click
        ' The same help file is opened from the toolbar, the Contents menu, the title-bar help
        ' button and the F1 request.
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    Private Sub tsmiContents_Click(sender As Object, e As System.EventArgs) Handles tsmiContents.Click
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    Private Sub frmMain_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    Private Sub frmMain_HelpRequested(sender As System.Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub
End Class
