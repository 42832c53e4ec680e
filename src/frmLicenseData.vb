''' <summary>
''' Activates the product from license text pasted into tbLicense. OK first rejects blank input,
''' then unpacks the text through clsProtection, builds a clsRegData from it and compares that with
''' the registration data clsProtection reads for this machine. A match stores the packed text in
''' My.Settings, shows a success message and restarts the application. A mismatch shows a failure
''' message. The form closes after either outcome, but stays open when the input is blank.
''' </summary>
Public Class frmLicenseData

#Region "Form Events"

    ' handlers for context-sensitive help
    Private Sub frmLicenseData_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub
    Private Sub frmLicenseData_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

#End Region

#Region "Button Click Events"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' close w/o processing license data
        Me.Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Blank input leaves the form open with focus on the license box, so the user can correct
        ' it without reopening.
        If verifyData() = False Then
            ' validation failed
            Exit Sub
        End If

        Dim strPackedIncoming As String
        Dim strRegData As String

        ' get license data from form field
        strPackedIncoming = Me.tbLicense.Text

        ' initialize protection object
        Dim objProtection As New clsProtection

        ' get registration data from this machine
        Dim objRegDataExisting As clsRegData
        objRegDataExisting = objProtection.getRegData

        ' unpack incoming registration data to local/temporary registration data object
        strRegData = objProtection.unpackRegString(strPackedIncoming)
        Dim objRegDataIncoming As New clsRegData(strRegData)

        ' compare incoming vs. existing
        If objProtection.compareRegData(objRegDataExisting, objRegDataIncoming) Then
            showSuccessMessage()
            ' The packed text is saved exactly as entered, untrimmed, rather than the unpacked
            ' string, and Save persists it before the restart.
            My.Settings.LicenseData = strPackedIncoming
            My.Settings.Save()
            ' refresh application is required to remove the "eval" title indicator on frmMain
            Application.Restart()
        Else
            showFailureMessage()
        End If

        ' close form after successful reg data update
        Me.Close()

    End Sub

#End Region

#Region "Methods"

    Private Function verifyData()
        Dim blnReturn As Boolean = True

        ' Trim makes a whitespace-only entry count as empty.
        If Me.tbLicense.Text.Trim.Length = 0 Then
            Me.tbLicense.Focus()
            MessageBox.Show("Please enter License Data.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            blnReturn = False
        End If

        Return blnReturn

    End Function
    Private Sub showSuccessMessage()
        Dim strMsg As String = "Congratulations, %1 is now licensed"
        strMsg &= ControlChars.NewLine & "to %2 for %3 use."
        strMsg &= ControlChars.NewLine & "%1 will now restart in full functionality mode."

        ' Replace substitutes every occurrence, so both %1 markers get the product name. The %2
        ' and %3 values come from stored settings, not from the incoming license.
        strMsg = strMsg.Replace("%1", My.Application.Info.ProductName)
        strMsg = strMsg.Replace("%2", My.Settings.RegistrationName)
        strMsg = strMsg.Replace("%3", My.Settings.RegistrationType)

        MessageBox.Show(strMsg, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub showFailureMessage()
        Dim strMsg As String = "License data does NOT match the registration request!"
        strMsg &= ControlChars.NewLine & "Please verify that registration request was sent from this computer."

        MessageBox.Show(strMsg, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

#End Region

End Class
