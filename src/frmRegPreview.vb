''' <summary>
''' Read-only preview of the registration request e-mail, meant for copying into web mail.
''' </summary>
Public Class frmRegPreview

#Region "Form Events"

    ' handlers for context-sensitive help
    Private Sub frmRegPreview_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub
    Private Sub frmRegPreview_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    ' show registration request data
    Private Sub frmRegPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' show basic registration info in To: and Subject: fields
        Me.tbTo.Text = "register@registration.example"
        Me.tbSubject.Text = Application.ProductName & " " & Application.ProductVersion & " Registration Request"

        ' initialize protection class which performs all registration-related operations
        Dim objProtection As New clsProtection

        ' get packed registration data string from Protection class
        Dim strPacked As String
        strPacked = objProtection.packRegString

        ' build entire body text
        Dim strBody As String
        ' The body is three lines: start marker, the packed string alone on its own line, end
        ' marker.
        strBody = "----- Product Registration Data (Start) -----"
        strBody &= ControlChars.NewLine & strPacked & ControlChars.NewLine
        strBody &= "----- Product Registration Data (End) -----"

        ' populate body text field with compiled body string
        Me.tbBody.Text = strBody

    End Sub

#End Region

#Region "Button Click Events"

    ' close and cancel
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' CancelButton is btnClose, so Esc also closes the dialog through this handler.
        Me.Close()
    End Sub

#End Region

End Class
