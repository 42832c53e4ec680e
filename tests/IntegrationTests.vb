Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' xUnit builds a new instance for each test. The constructor resets the settings and makes a
''' temporary folder named with a new Guid, so runs cannot collide. Dispose undoes both steps and
''' also closes the main form.
''' </summary>
Public Class IntegrationTests
    Implements IDisposable

    ''' <summary>
    ''' This is the launch entry the history file must contain. AssertEntryInGroup looks for it,
    ''' with its escaped memento, exactly as written here.
    ''' </summary>
    Private Const sEntry As String = "<launch memento=""&lt;?xml version=&quot;1.0&quot; encoding=&quot;UTF-8&quot; standalone=&quot;no&quot;?&gt;&#13;&#10;&lt;launchConfiguration local=&quot;true&quot; path=&quot;uidMaker.launch&quot;/&gt;&#13;&#10;""/>" & vbCrLf
    Private Const sGroup As String = "<launchGroup id=""org.eclipse.ui.externaltools.launchGroup"">" & vbCrLf
    Private ReadOnly m_sFolder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly m_oEclipse As New frmIEclipse34

    Public Sub New()
        ResetSettings()
        Directory.CreateDirectory(m_sFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_oEclipse.Dispose()
        Forms.frmMain.Close()
        ' DoEvents lets the pending close of the main form be processed before the settings are
        ' reset.
        Application.DoEvents()
        ResetSettings()
        Directory.Delete(m_sFolder, True)
    End Sub

    ' The main form, licensed for commercial use by the test itself.
    Private Shared Function ShowCommercialMain() As frmMain
        Settings.RegistrationType = "Commercial"
        Settings.Save()
        Return ShowMain(True)
    End Function

    ' A stand-in Eclipse folder whose prefs file lists the given workspaces as Eclipse on Windows writes it.
    Private Function MakeEclipse(ByVal sRecent As String) As String
        ' The folder gets an empty eclipse.exe. A prefs file is written only when sRecent is not
        ' Nothing, and sRecent must end with its own line break because the next key follows it
        ' directly.
        Dim sEclipse As String = Path.Combine(m_sFolder, "eclipse")
        Directory.CreateDirectory(Path.Combine(sEclipse, "configuration", ".settings"))
        File.WriteAllText(Path.Combine(sEclipse, "eclipse.exe"), "")
        If sRecent IsNot Nothing Then
            File.WriteAllText(Path.Combine(sEclipse, "configuration", ".settings", "org.eclipse.ui.ide.prefs"),
                              "#Tue Dec 15 10:00:00 CET 2026" & vbCrLf & "MAX_RECENT_WORKSPACES=5" & vbCrLf & sRecent & "SHOW_WORKSPACE_SELECTION_DIALOG=true" & vbCrLf)
        End If
        Return sEclipse
    End Function

    Private Function ReadWorkspaces(ByVal sRecent As String) As String()
        Return CallPrivate(m_oEclipse, "readWorkspaces", MakeEclipse(sRecent))
    End Function

    Private Function UpdateHistory(ByVal sContents As String) As String
        Dim sHistory As String = Path.Combine(m_sFolder, "launchConfigurationHistory.xml")
        File.WriteAllText(sHistory, sContents)
        ' updateLaunchConfContents takes the file path, and the test checks the text it returns.
        Return CallPrivate(m_oEclipse, "updateLaunchConfContents", sHistory)
    End Function

    ''' <summary>
    ''' This takes the text from the opening of the external tools group up to its closing tag. It
    ''' requires the entry directly after both the mruHistory and favorites openings inside that
    ''' group. The Split count minus one is the number of occurrences in the whole text, and it must
    ''' be exactly 2, so no copy exists elsewhere. A missing group gives IndexOf -1, and Substring
    ''' then throws.
    ''' </summary>
    Private Shared Sub AssertEntryInGroup(ByVal sContents As String)
        Dim iGroup As Integer = sContents.IndexOf(sGroup)
        Dim sInGroup As String = sContents.Substring(iGroup, sContents.IndexOf("</launchGroup>", iGroup) - iGroup)
        Assert.Contains("<mruHistory>" & vbCrLf & sEntry, sInGroup)
        Assert.Contains("<favorites>" & vbCrLf & sEntry, sInGroup)
        Assert.Equal(2, sContents.Split({sEntry}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub EclipseWorkspacesGetTheLaunchFileAndHistory()
        Dim asWorkspaces() As String = {Path.Combine(m_sFolder, "ws1"), Path.Combine(m_sFolder, "ws2")}
        ' The workspaces are joined with a literal backslash-n, the separator the prefs file uses
        ' between entries.
        Dim sEclipse As String = MakeEclipse("RECENT_WORKSPACES=" & String.Join("\n", asWorkspaces) & vbCrLf)
        Dim bStayedOpen As Boolean
        ' The first OK, with nothing checked, must warn and keep the dialog open. The list is then
        ' filled from the test's own Eclipse folder, both workspaces are checked, and OK is
        ' pressed again.
        Dim oMessages As List(Of String) = WithDialogs(AddressOf ShowCommercialMain().tsmiEclipse_3_4.PerformClick,
            Sub(oForm)
                Dim oDialog As frmIEclipse34 = oForm
                oDialog.btnOk.PerformClick()
                bStayedOpen = oDialog.Visible AndAlso oDialog.DialogResult = DialogResult.None
                oDialog.clbWorkspaces.Items.AddRange(CallPrivate(oDialog, "readWorkspaces", sEclipse))
                oDialog.clbWorkspaces.SetItemChecked(0, True)
                oDialog.clbWorkspaces.SetItemChecked(1, True)
                oDialog.btnOk.PerformClick()
            End Sub)

        Assert.True(bStayedOpen)
        ' The expected texts are exactly as the dialog builds them, including the two sentences
        ' joined with no space between them.
        Assert.Equal({"No workspaces selected for integration.Please select a workspace.",
                      "uidMaker successfully integrated into Eclipse workspace(s)."}, oMessages)
        For Each sWorkspace As String In asWorkspaces
            Dim sPlugins As String = Path.Combine(sWorkspace, ".metadata", ".plugins")
            Assert.Contains("key=""org.eclipse.ui.externaltools.ATTR_LOCATION"" value=""" & Application.ExecutablePath & """",
                            File.ReadAllText(Path.Combine(sPlugins, "org.eclipse.debug.core", ".launches", "uidMaker.launch")))
            AssertEntryInGroup(File.ReadAllText(Path.Combine(sPlugins, "org.eclipse.debug.ui", "launchConfigurationHistory.xml")))
        Next
    End Sub

    <Fact>
    Public Sub WorkspacesAreReadFromThePrefsFile()
        Assert.Equal({"C:\ws1", "D:\work\ws2"}, ReadWorkspaces("RECENT_WORKSPACES=C\:\\ws1\nD\:\\work\\ws2" & vbCrLf))
        Assert.Equal({"C:\new\ws1", "C:\ws2"}, ReadWorkspaces("RECENT_WORKSPACES=C\:\\new\\ws1\nC\:\\ws2" & vbCrLf))
        Assert.Equal({"C:\José\C#\ws"}, ReadWorkspaces("RECENT_WORKSPACES=C\:\\Jos\u00E9\\C\#\\ws" & vbCrLf))
        ' Only the key RECENT_WORKSPACES counts, not a longer key that starts with it. Passing
        ' Nothing writes no prefs file, and that also gives an empty result.
        Assert.Empty(ReadWorkspaces("RECENT_WORKSPACES_PROTOCOL=3" & vbCrLf))
        Assert.Empty(ReadWorkspaces(Nothing))
    End Sub

    <Fact>
    Public Sub HistoryGetsTheEntryOnce()
        ' A freshly made history must hold the entry once, and updating it again must not add a
        ' second copy.
        Dim sNew As String = CallPrivate(m_oEclipse, "makeLaunchConfContents")
        AssertEntryInGroup(sNew)
        AssertEntryInGroup(UpdateHistory(sNew))

        Dim sOther As String = "<launch memento=""other""/>" & vbCrLf
        ' The group is tried three ways: holding another entry, empty, and with self-closing
        ' sections. Each time the entry is added once and the self-closing forms are replaced.
        ' Where the other entry exists, a Split length of 3 means it is kept in both sections.
        For Each sSections As String In {"<mruHistory>" & vbCrLf & sOther & "</mruHistory>" & vbCrLf & "<favorites>" & vbCrLf & sOther & "</favorites>" & vbCrLf,
                                         "",
                                         "<mruHistory/>" & vbCrLf & "<favorites/>" & vbCrLf}
            Dim sUpdated As String = UpdateHistory("<launchHistory>" & vbCrLf & sGroup & sSections & "</launchGroup>" & vbCrLf & "</launchHistory>" & vbCrLf)
            AssertEntryInGroup(sUpdated)
            Assert.DoesNotContain("<favorites/>", sUpdated)
            Assert.DoesNotContain("<mruHistory/>", sUpdated)
            If sSections.Contains(sOther) Then Assert.Equal(3, sUpdated.Split({sOther}, StringSplitOptions.None).Length)
        Next

        ' A history without the external tools group, or with other line breaks, keeps its run history.
        Dim sRun As String = "<launchGroup id=""org.eclipse.debug.ui.launchGroup.run"">" & vbCrLf & "<mruHistory>" & vbCrLf & sOther & "</mruHistory>" & vbCrLf & "</launchGroup>" & vbCrLf
        ' The first history has no external tools group at all. The second has the group but uses
        ' LF line breaks only. Both must gain the entry and keep the run group unchanged.
        For Each sHistory As String In {"<launchHistory>" & vbCrLf & sRun, ("<launchHistory>" & vbCrLf & sGroup & "</launchGroup>" & vbCrLf & sRun).Replace(vbCrLf, vbLf)}
            Dim sUpdated As String = UpdateHistory(sHistory & "</launchHistory>" & vbCrLf)
            AssertEntryInGroup(sUpdated)
            Assert.Contains(sRun, sUpdated)
        Next

        ' A self-closing launchHistory is rebuilt into exactly the fresh content.
        Assert.Equal(sNew, UpdateHistory("<launchHistory/>" & vbCrLf))
    End Sub

    <Fact>
    Public Sub VisualStudioExpressEditionsGetTheToolOnce()
        Const sRoot As String = "Software\Microsoft\"
        ' The C# edition has only its 9.0 key, with no tools. The Basic edition already has two
        ' tools, so the test covers both creating the tools key and appending to it.
        Registry.CurrentUser.CreateSubKey(sRoot & "VCSExpress\9.0").Close()
        Using oTools As RegistryKey = Registry.CurrentUser.CreateSubKey(sRoot & "VBExpress\9.0\External Tools")
            oTools.SetValue("ToolNumKeys", 2, RegistryValueKind.DWord)
            oTools.SetValue("ToolTitle0", "Tool A")
            oTools.SetValue("ToolTitle1", "Tool B")
        End Using
        Try
            Dim oMain As frmMain = ShowCommercialMain()
            ' The integration runs twice to show that a second run replaces the entry instead of
            ' adding another.
            For iRun As Integer = 1 To 2
                Dim asListed() As String = Nothing
                Dim oMessages As List(Of String) = WithDialogs(AddressOf oMain.tsmiVS2008EE.PerformClick,
                    Sub(oForm)
                        Dim oDialog As frmIVS2008EE = oForm
                        asListed = oDialog.clbEditions.Items.Cast(Of String)().ToArray()
                        oDialog.btnOk.PerformClick()
                        For i As Integer = 0 To asListed.Length - 1
                            oDialog.clbEditions.SetItemChecked(i, True)
                        Next
                        oDialog.btnOk.PerformClick()
                    End Sub)
                ' Only editions whose key exists are listed, in the order of the dialog's key
                ' array.
                Assert.Equal({"Visual C# 2008 Express Edition", "Visual Basic 2008 Express Edition"}, asListed)
                Assert.Equal({"No Express editions selected for integration. Please select an edition.",
                              "uidMaker successfully integrated into Visual Studio 2008 Express edition(s)."}, oMessages)
            Next

            Using oCSharp As RegistryKey = Registry.CurrentUser.OpenSubKey(sRoot & "VCSExpress\9.0\External Tools"),
                  oBasic As RegistryKey = Registry.CurrentUser.OpenSubKey(sRoot & "VBExpress\9.0\External Tools")
                ' After both runs, the C# tools key holds uidMaker as entry 0 with a count of 1.
                ' The Basic key has it appended at index 2 with a count of 3.
                Assert.Equal({1, "uidMaker", Application.ExecutablePath, "", "", &H11},
                             {"ToolNumKeys", "ToolTitle0", "ToolCmd0", "ToolArg0", "ToolDir0", "ToolOpt0"}.Select(Function(s) oCSharp.GetValue(s)))
                Assert.Equal({3, "Tool A", "Tool B", "uidMaker"},
                             {"ToolNumKeys", "ToolTitle0", "ToolTitle1", "ToolTitle2"}.Select(Function(s) oBasic.GetValue(s)))
            End Using
        Finally
            ' The edition trees are deleted even when an assertion fails, so later runs see no
            ' installed editions.
            Registry.CurrentUser.DeleteSubKeyTree(sRoot & "VCSExpress")
            Registry.CurrentUser.DeleteSubKeyTree(sRoot & "VBExpress")
        End Try
    End Sub

End Class
