Imports System.IO

''' <summary>
''' Each test starts and ends with reset settings. Dispose pumps messages after closing the main
''' form so the close completes first.
''' </summary>
Public Class MainTests
    Implements IDisposable

    Public Sub New()
        ResetSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmMain.Close()
        Application.DoEvents()
        ResetSettings()
    End Sub

    Private Shared Sub AssertUnlicensed(ByVal oMain As frmMain)
        Assert.False(oMain.m_bLicensed)
        For Each oControl As Control In New Control() {oMain.tbGenerated, oMain.cbCopy2Clip, oMain.cbExitAuto, oMain.btnGenerate}
            Assert.False(oControl.Enabled, oControl.Name)
        Next
        Assert.False(oMain.tsmiCopy.Enabled)
        Assert.False(oMain.tsmiGenerate.Enabled)
        Assert.False(oMain.tsmiIntegrateInto.Enabled)
        Assert.Equal("Register", oMain.tsmiRegister.Text)
        Assert.Equal("", oMain.tbGenerated.Text)
    End Sub

    <Fact>
    Public Sub StartsUnlicensed()
        AssertUnlicensed(ShowMain(False))
        Forms.frmMain.Close()

        ' A licence string that is not valid must leave the form exactly as locked as having no
        ' licence at all.
        Settings.LicenseData = "this is no licence"
        Settings.Save()
        AssertUnlicensed(ShowMain(False))
    End Sub

    <Fact>
    Public Sub GeneratesAndCopiesUids()
        Dim oMain As frmMain = ShowMain(True)
        Dim oSeen As New HashSet(Of String)
        ' Each of the four generate triggers must produce text that parses as a Guid and differs
        ' from every earlier value. HashSet.Add returns False on a repeat.
        For Each oGenerate As Action In New Action() {AddressOf oMain.btnGenerate.PerformClick, AddressOf oMain.btnGenerate.PerformClick,
                                                       AddressOf oMain.tsmiGenerate.PerformClick, AddressOf oMain.tsbGenerate.PerformClick}
            oGenerate()
            Assert.True(Guid.TryParse(oMain.tbGenerated.Text, Nothing), oMain.tbGenerated.Text)
            Assert.True(oSeen.Add(oMain.tbGenerated.Text))
        Next

        ' Checking the box copies the value already shown at once, and every later generate copies
        ' too.
        oMain.cbCopy2Clip.Checked = True
        Assert.Equal(oMain.tbGenerated.Text, Clipboard.GetText())
        oMain.btnGenerate.PerformClick()
        Assert.Equal(oMain.tbGenerated.Text, Clipboard.GetText())

        oMain.cbCopy2Clip.Checked = False
        For Each oCopy As Action In New Action() {AddressOf oMain.tsmiCopy.PerformClick, AddressOf oMain.tsbCopy.PerformClick}
            oMain.btnGenerate.PerformClick()
            ' With copying off, a new value leaves the clipboard holding the old one until Copy is
            ' used.
            Assert.NotEqual(oMain.tbGenerated.Text, Clipboard.GetText())
            oCopy()
            Assert.Equal(oMain.tbGenerated.Text, Clipboard.GetText())
        Next
    End Sub

    <Fact>
    Public Sub ExitButtonSavesTheOptions()
        Dim sData As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        ' The built program runs as its own mono process with XDG_DATA_HOME set to a fresh folder.
        ' The user.config it saves is then looked for in that folder alone.
        Dim oStart As New ProcessStartInfo("mono", "uidMaker.exe") With {.UseShellExecute = False}
        oStart.EnvironmentVariables("XDG_DATA_HOME") = sData
        Using oProgram As Process = Process.Start(oStart)
            Try
                ' xdotool waits for a visible window of that process titled exactly uidMaker. It
                ' then sleeps 2 seconds and sends a space to that window. The program must end
                ' from that key press, which saves the options.
                Process.Start("xdotool", "search --sync --onlyvisible --pid " & oProgram.Id & " --name ^uidMaker$ sleep 2 key --window %1 space").WaitForExit(30000)
                Assert.True(oProgram.WaitForExit(30000), "the program did not end")
            Finally
                ' The program is killed in Finally so that a window that never closes does not
                ' outlive the test.
                If Not oProgram.HasExited Then oProgram.Kill()
            End Try
        End Using
        ' Single throws if no user.config, or more than one, was written.
        Dim sConfig As String = File.ReadAllText(Directory.GetFiles(sData, "user.config", SearchOption.AllDirectories).Single())
        Directory.Delete(sData, True)
        Assert.Contains("<setting name=""Copy2Clipboard"" serializeAs=""String"">", sConfig)
        Assert.Contains("<setting name=""ExitAutomatically"" serializeAs=""String"">", sConfig)
    End Sub

    <Fact>
    Public Sub ExitAutomaticallyRunsTheTimer()
        Dim oMain As frmMain = ShowMain(True)
        oMain.cbExitAuto.Checked = True
        ' The timer must follow the checkbox both on and off.
        Assert.True(oMain.timerAutoExit.Enabled)
        oMain.cbExitAuto.Checked = False
        Assert.False(oMain.timerAutoExit.Enabled)
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyInformation()
        Dim asShown() As String = Nothing
        WithDialogs(AddressOf ShowMain(False).tsmiAbout.PerformClick,
                    Sub(oForm)
                        Dim oAbout As frmAboutBox = oForm
                        asShown = {oAbout.Text, oAbout.LabelProductName.Text, oAbout.LabelVersion.Text, oAbout.LabelCopyright.Text,
                                   oAbout.LinkLabelCompanyName.Text, oAbout.TextBoxDescription.Text}
                        oAbout.OKButton.PerformClick()
                    End Sub)
        ' These values come from the assembly's information, so changing that information breaks
        ' this test.
        Assert.Equal({"About uidMaker", "uidMaker", "Version 1.0.0.0", "Copyright © uidMaker developers 2026", "uidMaker developers",
                      "Generates new UUID/GUID values and copies them to the clipboard."}, asShown)
    End Sub

    <Fact>
    Public Sub HelpContentsAndF1OpenTheHelpFile()
        Dim sViewer As String = Path.GetTempFileName()
        Dim sRecord As String = sViewer & ".arg"
        ' The fake viewer appends its first argument to the record file. The test relies on
        ' Help.ShowHelp under Mono starting the program named by MONO_HELP_VIEWER.
        File.WriteAllText(sViewer, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & sRecord & """" & vbLf)
        Process.Start("chmod", "+x " & sViewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", sViewer)
        ' The viewer runs in its own process, so this polls up to 100 times at 100 ms, about 10
        ' seconds, for at least iCalls recorded lines. It returns whatever is recorded by then,
        ' and a missing call shows up as a failed Equal.
        Dim waitForViewer = Function(iCalls As Integer) As String()
                                For iWait As Integer = 1 To 100
                                    If File.Exists(sRecord) AndAlso File.ReadAllLines(sRecord).Length >= iCalls Then Exit For
                                    Threading.Thread.Sleep(100)
                                Next
                                Return File.ReadAllLines(sRecord)
                            End Function
        Try
            ShowMain(False).tsmiContents.PerformClick()
            Assert.Equal({"uidMaker.chm"}, waitForViewer(1))

            ' F1 in the Register dialog's name field, as the program's message filter gets it.
            Forms.frmRegister.Show()
            ' This builds a WM_KEYDOWN (&H100) for F1 on the text box's handle and passes it
            ' straight to the application's message filter. A second recorded call proves the
            ' filter forwarded it to frmRegister's help handler.
            Dim oF1 As Message = Message.Create(Forms.frmRegister.tbRegistrationName.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)
            CType(Global.uidMaker.My.MyProject.Application, IMessageFilter).PreFilterMessage(oF1)
            Forms.frmRegister.Close()
            Assert.Equal({"uidMaker.chm", "uidMaker.chm"}, waitForViewer(2))
            ' ITSF is the signature of a compiled HTML help file, so the file in the working
            ' folder must be a real help file.
            Assert.Equal("ITSF", New String(File.ReadAllText("uidMaker.chm").Take(4).ToArray()))
        Finally
            ' The variable is cleared and the files deleted even on failure, so other tests do not
            ' start the fake viewer.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            File.Delete(sViewer)
            File.Delete(sRecord)
        End Try
    End Sub

End Class
