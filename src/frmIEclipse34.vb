#Region "Imports"

Imports System.IO
Imports System.ComponentModel

#End Region

Public Class frmIEclipse34

#Region "Variables"

    'Variables
    Private m_sCaption As String = "Integration into Eclipse IDE 3.4 Ganymede"

#End Region

#Region "Initialization"

    'New
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

#End Region

#Region "Events"

    'Browse
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        Dim sEclipsePath As String
        Dim sWorkspaces() As String
        Dim iCount As Integer
        Dim sMessage As String

        'Get & test path
        If ofdEclipse.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        sEclipsePath = ofdEclipse.FileName

        'Path to eclipse folder
        sEclipsePath = Path.GetDirectoryName(sEclipsePath)

        tbEclipse.Text = sEclipsePath
        clbWorkspaces.Items.Clear()
        sWorkspaces = readWorkspaces(sEclipsePath)

        ' A missing prefs file or a missing key also ends up here.
        If sWorkspaces.Length = 0 Then
            sMessage = "There are no workspaces defined in Eclipse." & ControlChars.CrLf
            sMessage &= "Please create a workspace in Eclipse before integrating uidMaker into it."
            MessageBox.Show(sMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Add workspaces to check list
        For iCount = 0 To sWorkspaces.Length - 1
            clbWorkspaces.Items.Add(sWorkspaces(iCount))
        Next
    End Sub

    'Exit
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    'Ok
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim sMessage As String
        Dim iCount As Integer

        If clbWorkspaces.CheckedItems.Count = 0 Then
            sMessage = "No workspaces selected for integration."
            sMessage &= "Please select a workspace."
            MessageBox.Show(sMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Each checked workspace gets its own launch file and its own history update. An exception
        ' in one stops the rest and skips the success message.
        For iCount = 0 To clbWorkspaces.CheckedItems.Count - 1
            integrate(CStr(clbWorkspaces.CheckedItems(iCount)))
        Next
        sMessage = "uidMaker successfully integrated into Eclipse workspace(s)."
        MessageBox.Show(sMessage, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Close()
    End Sub

#End Region

#Region "Methods"

    'ReadWorkspaces
    Private Function readWorkspaces(ByVal sEclipsePath As String) As String()
        Dim asWorkspaces() As String
        Dim iPositionBegin As Integer
        Dim iPositionEnd As Integer
        Dim sSearchBeging As String
        Dim sSearchEnd As String
        Dim sPath As String
        Dim sSourceText As String
        Dim sSubString As String
        Dim sSeparator() As String

        ' Start with an empty array so that a missing file or key returns Length 0. The caller
        ' checks for that and does not get Nothing.
        ReDim asWorkspaces(-1)

        'Search string
        sSearchBeging = vbCrLf & "RECENT_WORKSPACES="
        sSearchEnd = vbCrLf
        sPath = sEclipsePath & "\configuration\.settings\org.eclipse.ui.ide.prefs"

        'Get source code from file
        If My.Computer.FileSystem.FileExists(sPath) Then
            sSourceText = My.Computer.FileSystem.ReadAllText(sPath)

            'find text after search string (iPositionBeging) &  before CrLf
            iPositionBegin = sSourceText.IndexOf(sSearchBeging)

            ' The key is searched with a leading CrLf, so it is only found when it is not on the
            ' first line of the file. In that case, or when the key is absent, the empty array is
            ' returned.
            If iPositionBegin > 0 Then
                iPositionBegin = iPositionBegin + sSearchBeging.Length
                iPositionEnd = sSourceText.IndexOf(sSearchEnd, iPositionBegin)

                sSubString = sSourceText.Substring(iPositionBegin, iPositionEnd - iPositionBegin)

                ' VB strings have no escapes, so this separator is the two characters backslash
                ' and n, which the prefs file uses between paths. It is not a line break. Escaped
                ' backslashes are set aside first, so a folder whose name starts with n is not split.
                sSeparator = New String() {"\n"}
                asWorkspaces = sSubString.Replace("\\", ControlChars.NullChar).Split(sSeparator, StringSplitOptions.RemoveEmptyEntries)

                ' This undoes the properties-file escapes in each path (such as \:, \# and \u00E9) and
                ' puts the backslashes back. For example, C\:\\ws1\nC\:\\ws2 becomes C:\ws1 and C:\ws2.
                For i = asWorkspaces.GetLowerBound(0) To asWorkspaces.GetUpperBound(0)
                    asWorkspaces(i) = System.Text.RegularExpressions.Regex.Unescape(asWorkspaces(i))
                    asWorkspaces(i) = asWorkspaces(i).Replace(ControlChars.NullChar, "\")
                Next
            End If
        End If

        Return asWorkspaces
    End Function

    'Integration
    Private Sub integrate(ByVal sWorkspace As String)

        Dim sFileContents As String
        Dim sFolderPath As String
        Dim sConfPath As String
        Dim sConfContents As String

        sFileContents = makeLaunchFileContents()
        sFolderPath = makeLaunchFileFolder(sWorkspace)
        sFolderPath &= "\uidMaker.launch"
        If My.Computer.FileSystem.FileExists(sFolderPath) Then
            My.Computer.FileSystem.DeleteFile(sFolderPath)
        End If
        ' The launch file is written before the history, so the history entries refer to a file
        ' that already exists.
        My.Computer.FileSystem.WriteAllText(sFolderPath, sFileContents, False)

        ' The .metadata\.plugins folders were already created by makeLaunchFileFolder, so only the
        ' last level is checked here.
        sConfPath = makeLaunchConfFolder(sWorkspace)
        sConfPath &= "\launchConfigurationHistory.xml"
        If My.Computer.FileSystem.FileExists(sConfPath) Then
            sConfContents = updateLaunchConfContents(sConfPath)
        Else
            sConfContents = makeLaunchConfContents()
        End If
        My.Computer.FileSystem.WriteAllText(sConfPath, sConfContents, False)
    End Sub

    'Create launch file contents
    Private Function makeLaunchFileContents() As String
        Dim sContents As String = ""

        'Begin
        sContents = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no""?>" & ControlChars.CrLf
        sContents += "<launchConfiguration type=""org.eclipse.ui.externaltools.ProgramLaunchConfigurationType"">" & ControlChars.CrLf
        'favourite
        sContents += "<listAttribute key=""org.eclipse.debug.ui.favoriteGroups"">" & ControlChars.CrLf
        sContents += "<listEntry value=""org.eclipse.ui.externaltools.launchGroup""/>" & ControlChars.CrLf
        sContents += "</listAttribute>" & ControlChars.CrLf
        'interesting part
        sContents += "<stringAttribute key=""org.eclipse.ui.externaltools.ATTR_LAUNCH_CONFIGURATION_BUILD_SCOPE"" value=""${none}""/>" & ControlChars.CrLf
        ' The tool is launched from the path of the currently running executable. Moving the
        ' program afterwards leaves the launch file pointing at the old location.
        sContents += "<stringAttribute key=""org.eclipse.ui.externaltools.ATTR_LOCATION"" value=""" & System.Security.SecurityElement.Escape(Application.ExecutablePath) & """/>" & ControlChars.CrLf
        'ending
        sContents += "</launchConfiguration>" & ControlChars.CrLf

        Return sContents
    End Function

    'Make launch file folder
    Private Function makeLaunchFileFolder(ByVal sWorkspace As String) As String
        Dim sDirectory As String
        ' Each level is created in turn, so a workspace folder without .metadata still receives
        ' the launch file.
        sDirectory = sWorkspace & "\.metadata"
        If Not My.Computer.FileSystem.DirectoryExists(sDirectory) Then
            My.Computer.FileSystem.CreateDirectory(sDirectory)
        End If

        sDirectory &= "\.plugins"
        If Not My.Computer.FileSystem.DirectoryExists(sDirectory) Then
            My.Computer.FileSystem.CreateDirectory(sDirectory)
        End If

        sDirectory &= "\org.eclipse.debug.core"
        If Not My.Computer.FileSystem.DirectoryExists(sDirectory) Then
            My.Computer.FileSystem.CreateDirectory(sDirectory)
        End If

        sDirectory &= "\.launches"
        If Not My.Computer.FileSystem.DirectoryExists(sDirectory) Then
            My.Computer.FileSystem.CreateDirectory(sDirectory)
        End If

        Return sDirectory
    End Function

    'Make launchConfigurationHistory folder
    Private Function makeLaunchConfFolder(ByVal sWorkspace As String) As String
        Dim sDirectory As String
        sDirectory = sWorkspace & "\.metadata"

        sDirectory &= "\.plugins"

        sDirectory &= "\org.eclipse.debug.ui"
        If Not My.Computer.FileSystem.DirectoryExists(sDirectory) Then
            My.Computer.FileSystem.CreateDirectory(sDirectory)
        End If

        Return sDirectory
    End Function

    'Create new Launch conf contents
    Private Function makeLaunchConfContents() As String
        Dim sConfContents As String = ""
        'Beging
        sConfContents = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no""?>" & ControlChars.CrLf
        sConfContents += "<launchHistory>" & ControlChars.CrLf

        'Lauch group for executables (ext tools launch group)
        sConfContents += "<launchGroup id=""org.eclipse.ui.externaltools.launchGroup"">" & ControlChars.CrLf
        sConfContents += "<mruHistory>" & ControlChars.CrLf
        ' The memento is XML escaped into an attribute, and &#13;&#10; encodes a CrLf. The path is
        ' relative to the .launches folder, where integrate writes uidMaker.launch.
        sConfContents += "<launch memento=""&lt;?xml version=&quot;1.0&quot; encoding=&quot;UTF-8&quot; standalone=&quot;no&quot;?&gt;&#13;&#10;&lt;launchConfiguration local=&quot;true&quot; path=&quot;uidMaker.launch&quot;/&gt;&#13;&#10;""/>" & ControlChars.CrLf
        sConfContents += "</mruHistory>" & ControlChars.CrLf
        sConfContents += "<favorites>" & ControlChars.CrLf
        sConfContents += "<launch memento=""&lt;?xml version=&quot;1.0&quot; encoding=&quot;UTF-8&quot; standalone=&quot;no&quot;?&gt;&#13;&#10;&lt;launchConfiguration local=&quot;true&quot; path=&quot;uidMaker.launch&quot;/&gt;&#13;&#10;""/>" & ControlChars.CrLf
        sConfContents += "</favorites>" & ControlChars.CrLf
        sConfContents += "</launchGroup>" & ControlChars.CrLf

        'Launch group for profiling (or maybe not a group but a launch context)
        sConfContents += "<launchGroup id=""org.eclipse.debug.ui.launchGroup.profile"">" & ControlChars.CrLf
        sConfContents += "<mruHistory/>" & ControlChars.CrLf
        sConfContents += "<favorites/>" & ControlChars.CrLf
        sConfContents += "</launchGroup>" & ControlChars.CrLf

        'Launch group for debugging
        sConfContents += "<launchGroup id=""org.eclipse.debug.ui.launchGroup.debug"">" & ControlChars.CrLf
        sConfContents += "<mruHistory/>" & ControlChars.CrLf
        sConfContents += "<favorites/>" & ControlChars.CrLf
        sConfContents += "</launchGroup>" & ControlChars.CrLf

        'Launch group run
        sConfContents += "<launchGroup id=""org.eclipse.debug.ui.launchGroup.run"">" & ControlChars.CrLf
        sConfContents += "<mruHistory/>" & ControlChars.CrLf
        sConfContents += "<favorites/>" & ControlChars.CrLf
        sConfContents += "</launchGroup>" & ControlChars.CrLf

        'Ending conf file
        sConfContents += "</launchHistory>" & ControlChars.CrLf

        Return sConfContents
    End Function

    'Update existing Launc conf contents
    Private Function updateLaunchConfContents(ByVal sPathConf As String) As String
        Dim sConfContents As String
        Dim sHookLtBegin As String
        Dim iHookLtBegin As Integer
        Dim sHookLtEnd As String
        Dim iHookLtEnd As Integer
        Dim sFavoritesBegin As String
        Dim iFavoritesBegin As Integer
        Dim sFavoritesEnd As String
        Dim sMruBegin As String
        Dim iMruBegin As Integer
        Dim sEntry As String
        Dim bEverythingOkay As Boolean

        bEverythingOkay = True

        sConfContents = My.Computer.FileSystem.ReadAllText(sPathConf)
        ' The hooks below end in CrLf, so other line breaks are made CrLf first.
        sConfContents = sConfContents.Replace(ControlChars.CrLf, ControlChars.Lf).Replace(ControlChars.Lf, ControlChars.CrLf)

        'Remove possible previous entries
        sEntry = "<launch memento=""&lt;?xml version=&quot;1.0&quot; encoding=&quot;UTF-8&quot; standalone=&quot;no&quot;?&gt;&#13;&#10;&lt;launchConfiguration local=&quot;true&quot; path=&quot;uidMaker.launch&quot;/&gt;&#13;&#10;""/>" & ControlChars.CrLf
        sConfContents = sConfContents.Replace(sEntry, "")

        'Test the beging/end launch group
        sHookLtBegin = "<launchGroup id=""org.eclipse.ui.externaltools.launchGroup"">" & ControlChars.CrLf
        iHookLtBegin = sConfContents.IndexOf(sHookLtBegin)
        ' A history without the group gets an empty one before its end; its sections are added below.
        If iHookLtBegin = -1 Then
            iHookLtBegin = sConfContents.LastIndexOf("</launchHistory>")
            If iHookLtBegin > -1 Then sConfContents = sConfContents.Insert(iHookLtBegin, sHookLtBegin & "</launchGroup>" & ControlChars.CrLf)
        End If
        If iHookLtBegin = -1 Then
            bEverythingOkay = False
        Else
            iHookLtBegin = iHookLtBegin + sHookLtBegin.Length

            sHookLtEnd = "</launchGroup>" & ControlChars.CrLf
            iHookLtEnd = sConfContents.IndexOf(sHookLtEnd, iHookLtBegin)
            If (iHookLtEnd = -1) Or (iHookLtEnd < iHookLtBegin) Then
                bEverythingOkay = False
            Else
                'Insert first operation in case it will modify the indices
                'Insert in favorites
                sFavoritesBegin = "<favorites>" & ControlChars.CrLf
                iFavoritesBegin = sConfContents.IndexOf(sFavoritesBegin, iHookLtBegin)
                If (iFavoritesBegin > -1) And (iFavoritesBegin < iHookLtEnd) Then
                    'Favorites section exists
                    sConfContents = sConfContents.Insert(iFavoritesBegin + sFavoritesBegin.Length, sEntry)
                Else
                    'Favorites section does not exists
                    Dim sFavoritesAbsent As String
                    Dim iFavoritesAbsent As Integer

                    'String for adding
                    sFavoritesAbsent = sFavoritesBegin & sEntry & "</favorites>" & ControlChars.CrLf

                    'Test for emtpy group
                    sFavoritesEnd = "<favorites/>" & ControlChars.CrLf
                    iFavoritesAbsent = sConfContents.IndexOf(sFavoritesEnd, iHookLtBegin)
                    If (iFavoritesAbsent > -1) And (iFavoritesAbsent < iHookLtEnd) Then
                        'remove empty group
                        sConfContents = sConfContents.Substring(0, iFavoritesAbsent) & sConfContents.Substring(iFavoritesAbsent + sFavoritesEnd.Length)
                    End If

                    'Add it or insert it just after the hook
                    sConfContents = sConfContents.Insert(iHookLtBegin, sFavoritesAbsent)
                End If

                'insert in MruHistory
                iHookLtEnd = sConfContents.IndexOf(sHookLtEnd, iHookLtBegin)

                sMruBegin = "<mruHistory>" & ControlChars.CrLf
                iMruBegin = sConfContents.IndexOf(sMruBegin, iHookLtBegin)
                If (iMruBegin > -1) And (iMruBegin < iHookLtEnd) Then
                    'mruHistory section exists
                    sConfContents = sConfContents.Insert(iMruBegin + sMruBegin.Length, sEntry)
                Else
                    'Mru history section absent
                    Dim sMruAbsent As String
                    Dim iMruAbsent As Integer

                    'String for adding
                    sMruAbsent = sMruBegin & sEntry & "</mruHistory>" & ControlChars.CrLf

                    'Test for emtpy group
                    Dim sMruEnd As String
                    sMruEnd = "<mruHistory/>" & ControlChars.CrLf
                    iMruAbsent = sConfContents.IndexOf(sMruEnd, iHookLtBegin)
                    If (iMruAbsent > -1) And (iMruAbsent < iHookLtEnd) Then
                        'remove empty group
                        sConfContents = sConfContents.Substring(0, iMruAbsent) & sConfContents.Substring(iMruAbsent + sMruEnd.Length)
                    End If

                    'Add it or insert it just after the hook
                    sConfContents = sConfContents.Insert(iHookLtBegin, sMruAbsent)
                End If
            End If
        End If

        'Create new if anything failed
        If bEverythingOkay = False Then sConfContents = makeLaunchConfContents()

        Return sConfContents
    End Function

    'Help
    Private Sub frmIEclipse34_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' The help file is looked up by a relative name, so it resolves against the current
        ' directory.
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

    'Help
    Private Sub frmIEclipse34_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, "uidMaker.chm")
    End Sub

#End Region

#Region "Properties"

    'Set version
    Public Sub SetVersion_3_4()
        m_sCaption = "Integration into Eclipse IDE 3.4 Ganymede"
    End Sub

    'Set version
    Public Sub SetVersion_3_5()
        m_sCaption = "Integration into Eclipse IDE 3.5 Galileo"
    End Sub

#End Region

    'Show
    Private Sub frmIEclipse34_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form may be shown more than once, so earlier results are cleared. The caption is
        ' applied here, which means SetVersion_3_4 or SetVersion_3_5 must be called before
        ' showing.
        tbEclipse.Clear()
        clbWorkspaces.ClearSelected()
        clbWorkspaces.Items.Clear()
        Me.Text = m_sCaption
    End Sub

End Class
