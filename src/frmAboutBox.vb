' Fills an About dialog from the assembly's metadata when the form loads, closes it from the OK
' button, and opens a fixed web page when the company link is clicked.
Imports System.IO

Public NotInheritable Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' An empty Title attribute falls back to the assembly name with any trailing extension
        ' removed.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LinkLabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LinkLabelCompanyName_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCompanyName.LinkClicked
        Try
            ' The link is marked visited before the launch, so it stays marked even when starting
            ' the browser fails.
            Me.LinkLabelCompanyName.LinkVisited = True
            ' Any exception from starting the process is caught and ignored, so a failed launch
            ' shows no error to the user.
            System.Diagnostics.Process.Start("http://www.maker-site.example")
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

End Class
