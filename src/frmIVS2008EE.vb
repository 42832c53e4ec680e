#Region "Imports"

Imports Microsoft.Win32

#End Region

Public Class frmIVS2008EE

#Region "Variables"

    'Express editions: registry key names and the names shown for them
    Private m_asEditionKeys() As String = {"VCSExpress", "VBExpress", "VCExpress", "VWDExpress"}
    ''' <summary>
    ''' The two arrays are parallel. Index i of m_asEditionNames is the name shown for the registry
    ''' key at index i of m_asEditionKeys. btnOk_Click maps a checked name back to its key through
    ''' that shared index, so an edition must be added or removed at the same position in both
    ''' arrays.
    ''' </summary>
    Private m_asEditionNames() As String = {"Visual C# 2008 Express Edition", "Visual Basic 2008 Express Edition", _
        "Visual C++ 2008 Express Edition", "Visual Web Developer 2008 Express Edition"}

#End Region

#Region "Events"

    'Exit
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    'Ok
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim sMessage As String
        Dim iCount As Integer

        ' When nothing is checked, the warning is shown and the dialog stays open, so the user can
        ' check an edition and press OK again.
        If clbEditions.CheckedItems.Count = 0 Then
            sMessage = "No Express editions selected for integration. "
            sMessage &= "Please select an edition."
            MessageBox.Show(sMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        For iCount = 0 To clbEditions.CheckedItems.Count - 1
            ' CheckedItems holds display names. Array.IndexOf finds the position of each name, and
            ' that position selects the key. For example, "Visual Basic 2008 Express Edition" is
            ' at index 1, which gives "VBExpress".
            integrate(m_asEditionKeys(Array.IndexOf(m_asEditionNames, clbEditions.CheckedItems(iCount))))
        Next
        sMessage = "uidMaker successfully integrated into Visual Studio 2008 Express edition(s)."
        MessageBox.Show(sMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Close()
    End Sub

    'Show
    Private Sub frmIVS2008EE_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim oKey As RegistryKey
        Dim iCount As Integer

        ' The list is cleared first so that showing the form again does not add duplicates. An
        ' edition is listed only when its 9.0 key exists under the current user. That key is
        ' opened only to test that it exists and is closed at once.
        clbEditions.Items.Clear()
        For iCount = 0 To m_asEditionKeys.Length - 1
            oKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\" & m_asEditionKeys(iCount) & "\9.0")
            If oKey IsNot Nothing Then
                clbEditions.Items.Add(m_asEditionNames(iCount))
                oKey.Close()
            End If
        Next

        If clbEditions.Items.Count = 0 Then
            MessageBox.Show("There are no Visual Studio 2008 Express editions installed.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    'Help
    Private Sub frmIVS2008EE_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    'Help
    Private Sub frmIVS2008EE_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

#End Region

#Region "Methods"

    'Integration: the External Tools entry titled uidMaker is replaced, else added at the end
    Private Sub integrate(ByVal sEdition As String)
        Dim oTools As RegistryKey
        Dim iNumKeys As Integer
        Dim iTool As Integer
        Dim iCount As Integer

        ' CreateSubKey opens the key for writing and creates it when it is missing. An edition
        ' with no External Tools key therefore reads a ToolNumKeys of 0 and starts at entry 0.
        oTools = Registry.CurrentUser.CreateSubKey("Software\Microsoft\" & sEdition & "\9.0\External Tools")
        iNumKeys = CInt(oTools.GetValue("ToolNumKeys", 0))
        ' iTool starts one past the last entry, which means append. The loop moves it to any entry
        ' already titled uidMaker, and the last such entry wins. With ToolNumKeys 2 and titles
        ' "Tool A" and "Tool B", the values go to ToolTitle2 and the rest of index 2, and the
        ' count becomes 3. A second run finds ToolTitle2 and overwrites it in place.
        iTool = iNumKeys
        For iCount = 0 To iNumKeys - 1
            If CStr(oTools.GetValue("ToolTitle" & iCount, "")) = "uidMaker" Then iTool = iCount
        Next

        oTools.SetValue("ToolTitle" & iTool, "uidMaker")
        oTools.SetValue("ToolCmd" & iTool, Application.ExecutablePath)
        oTools.SetValue("ToolArg" & iTool, "")
        oTools.SetValue("ToolDir" & iTool, "")
        oTools.SetValue("ToolOpt" & iTool, &H11, RegistryValueKind.DWord)
        ' The count grows only when a new entry was appended, so repeated runs leave a single
        ' uidMaker entry.
        If iTool = iNumKeys Then oTools.SetValue("ToolNumKeys", iNumKeys + 1, RegistryValueKind.DWord)
        oTools.Close()
    End Sub

#End Region

End Class
