''' <summary>
''' Shows the registration dialog, whose inputs are locked when frmMain.m_bLicensed is true and
''' editable otherwise. Name and licence type are prefilled from My.Settings and written back by
''' getData. Each of the three request buttons calls getData first, so none proceeds with a blank
''' name. Sending builds a mailto link around the string from clsProtection.packRegString and hands
''' it to the shell, while preview and data entry open modal forms. Both help triggers open the same
''' help file.
''' </summary>
Public Class frmRegister

#Region "Form Load"
    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        enableControls(frmMain.m_bLicensed)

        tbRegistrationName.Text = My.Settings.RegistrationName
        rbRegTypeCommercial.Checked = My.Settings.RegistrationType = "Commercial"
        rbRegTypePersonal.Checked = My.Settings.RegistrationType = "Personal"
        ' A stored type that is neither "Commercial" nor "Personal", such as an empty first-run
        ' setting, falls back to Personal so one option is always selected.
        If Not rbRegTypeCommercial.Checked And Not rbRegTypePersonal.Checked Then rbRegTypePersonal.Checked = True
    End Sub

    ''' <summary>
    ''' bEnable means "already licensed": it switches the title to an info caption and disables
    ''' every input and button, leaving the form read-only.
    ''' </summary>
    Private Sub enableControls(ByVal bEnable As Boolean)
        If bEnable Then
            Me.Text = String.Format("{0} Registration Info", My.Application.Info.Title)
        Else
            Me.Text = String.Format("Register {0}", My.Application.Info.Title)
        End If

        lRegistrationName.Enabled = Not bEnable
        tbRegistrationName.Enabled = Not bEnable
        lRegistrationType.Enabled = Not bEnable
        rbRegTypeCommercial.Enabled = Not bEnable
        rbRegTypePersonal.Enabled = Not bEnable
        tbDescription.Enabled = Not bEnable
        btnSendRequest.Enabled = Not bEnable
        btnPreviewRequest.Enabled = Not bEnable
        btnEnterData.Enabled = Not bEnable
        lRegistered.Text = IIf(bEnable, "... Registered ...", "... Unregistered ...")
        lRegistered.ForeColor = IIf(bEnable, Color.Green, Color.Red)
        ' Centres the status label under the send button, for example Left 100 and Width 120 with
        ' a label 80 wide gives 100 + (120 - 80) / 2 = 120.
        lRegistered.Left = btnSendRequest.Left + (btnSendRequest.Width - lRegistered.Width) / 2
    End Sub
#End Region

#Region "Request Registration via e-mail"
    Private Sub btnSendRequest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendRequest.Click
        ' Stops here if the name is blank, and otherwise saves the name and type before the
        ' request string is packed.
        If (getData() = False) Then Exit Sub

        Dim clsProtect As clsProtection = New clsProtection()
        Dim strReqString As String = clsProtect.packRegString()
        Dim strCommandLine As String

        Dim strEmailAddress As String = "register@seltalio.example"
        Dim strEmailSubject As String = Application.ProductName & " " & Application.ProductVersion & " Registration Request"
        Dim strEmailBody As String

        strEmailBody = "----- Product Registration Data (Start) -----"
        ' "%0A" is the URL-encoded line feed, which puts the packed data on its own line between
        ' the start and end markers in the mail body.
        strEmailBody = strEmailBody & "%0A" & strReqString & "%0A"
        strEmailBody = strEmailBody & "----- Product Registration Data (End) -----"

        strCommandLine = "mailto:" & strEmailAddress & _
                          "?subject=" & strEmailSubject & _
                          "&body=" & strEmailBody

        ' Starting a mailto: URL leaves it to the system's default mail handler to open a
        ' prefilled message; no mail is sent from here.
        Process.Start(strCommandLine)
    End Sub

    Private Function verifyData()
        Dim bAllRight As Boolean = True

        ' Trim makes a whitespace-only name count as empty, and focus is moved to the box before
        ' the message appears.
        If tbRegistrationName.Text.Trim.Length = 0 Then
            tbRegistrationName.Focus()
            MessageBox.Show("Please enter Registration Name.", My.Application.Info.Title, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            bAllRight = False
        End If

        Return bAllRight
    End Function

    Private Function getData()
        If (verifyData() = False) Then Return False

        ' Runs only after validation, and Save persists the values so they survive a restart and
        ' Load can prefill them next time.
        My.Settings.RegistrationName = tbRegistrationName.Text
        If rbRegTypeCommercial.Checked Then My.Settings.RegistrationType = "Commercial"
        If rbRegTypePersonal.Checked Then My.Settings.RegistrationType = "Personal"
        My.Settings.Save()
        Return True
    End Function

    Private Sub btnPreviewRequest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewRequest.Click
        If (getData() = False) Then Exit Sub
        frmRegPreview.ShowDialog()
    End Sub

    Private Sub btnEnterData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnterData.Click
        If (getData() = False) Then Exit Sub
        frmLicenseData.ShowDialog()
    End Sub
#End Region

#Region "Help"
    Private Sub frmRegister_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    Private Sub frmRegister_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub
#End Region
End Class
