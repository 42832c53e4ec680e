Imports System.IO
Imports System.Security.Cryptography

Public Class RegistrationTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts and ends with reset settings. Dispose also closes the shared form instances
    ''' and pumps messages so they finish closing first.
    ''' </summary>
    Public Sub New()
        ResetSettings()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmRegister.Close()
        Forms.frmMain.Close()
        Application.DoEvents()
        ResetSettings()
    End Sub

    ''' <summary>
    ''' The same default form instance is returned, so the values set here are what its buttons
    ''' read. Both radio buttons are set so no earlier state lingers.
    ''' </summary>
    Private Shared Function ShowRegister(ByVal sName As String, ByVal bCommercial As Boolean) As frmRegister
        Forms.frmRegister.Show()
        Forms.frmRegister.tbRegistrationName.Text = sName
        Forms.frmRegister.rbRegTypeCommercial.Checked = bCommercial
        Forms.frmRegister.rbRegTypePersonal.Checked = Not bCommercial
        Return Forms.frmRegister
    End Function

    ' Preview Request's dialog as the program opens it: To, Subject and Body.
    Private Shared Function PreviewRequest(ByVal oRegister As frmRegister, ByRef oMessages As List(Of String)) As String()
        ' This stays Nothing when no preview dialog opens, which is how a refused name is
        ' detected.
        Dim asFields() As String = Nothing
        oMessages = WithDialogs(AddressOf oRegister.btnPreviewRequest.PerformClick,
                                Sub(oForm)
                                    Dim oPreview As frmRegPreview = oForm
                                    asFields = {oPreview.tbTo.Text, oPreview.tbSubject.Text, oPreview.tbBody.Text}
                                    ' Closing the preview inside the handler lets the click
                                    ' return.
                                    oPreview.btnClose.PerformClick()
                                End Sub)
        Return asFields
    End Function

    <Fact>
    Public Sub RegisterChecksAndSavesTheNameAndType()
        Dim oMessages As List(Of String) = Nothing
        For Each sName As String In {"", "   "}
            Assert.Null(PreviewRequest(ShowRegister(sName, True), oMessages))
            Assert.Equal({"Please enter Registration Name."}, oMessages)
            ' Reload rereads the persisted values, so the checks cover what was saved and not only
            ' what is in memory.
            Settings.Reload()
            Assert.Equal("", Settings.RegistrationName)
            Assert.Equal("", Settings.RegistrationType)
        Next

        Assert.NotNull(PreviewRequest(ShowRegister("Jane Doe", True), oMessages))
        Assert.Empty(oMessages)
        Settings.Reload()
        Assert.Equal("Jane Doe", Settings.RegistrationName)
        Assert.Equal("Commercial", Settings.RegistrationType)
    End Sub

    <Fact>
    Public Sub PreviewShowsThePackedRequestOfThisMachine()
        Dim asFields() As String = PreviewRequest(ShowRegister("Jane Doe", False), Nothing)
        Assert.Equal("register@registration.example", asFields(0))
        Assert.Equal("uidMaker 1.0.0.0 Registration Request", asFields(1))

        ' The body is exactly three lines: a start marker, one Base64 line and an end marker.
        Dim asBody() As String = asFields(2).Split({ControlChars.NewLine}, StringSplitOptions.None)
        Assert.Equal(3, asBody.Length)
        Assert.Equal("----- Product Registration Data (Start) -----", asBody(0))
        Assert.Equal("----- Product Registration Data (End) -----", asBody(2))

        ' Key bytes 1 to 24 and IV bytes 1 to 8. Decryption with default TripleDES settings
        ' succeeds only if packing used the same key, IV and mode.
        Dim abKey(23) As Byte, abIV(7) As Byte
        For i As Integer = 0 To 23
            abKey(i) = CByte(i + 1)
            If i < 8 Then abIV(i) = CByte(i + 1)
        Next
        Dim abPacked() As Byte = Convert.FromBase64String(asBody(1))
        Dim sRequest As String = Text.Encoding.ASCII.GetString(
            New TripleDESCryptoServiceProvider().CreateDecryptor(abKey, abIV).TransformFinalBlock(abPacked, 0, abPacked.Length))

        Dim sHead As String = "RN=Jane Doe,RT=Personal,PN=uidMaker,VE=1.0.0.0,"
        Assert.StartsWith(sHead, sRequest)
        ' The trailing comma is trimmed so Split leaves no empty final entry.
        Dim asDevices() As String = sRequest.Substring(sHead.Length).TrimEnd(","c).Split(","c)
        ' Expected NE entries come from the Linux sysfs adapter addresses, upper-cased, with empty
        ' and all-zero ones skipped. The test therefore needs /sys/class/net to exist.
        Dim asAdapters = From sDir In Directory.GetDirectories("/sys/class/net")
                         Let sAddress = File.ReadAllText(Path.Combine(sDir, "address")).Trim().ToUpperInvariant()
                         Where sAddress.Length > 0 AndAlso sAddress <> "00:00:00:00:00:00"
                         Select "NE=" & sAddress
        ' Both sides are sorted, so only the set of adapters matters, not their order.
        Assert.Equal(asAdapters.OrderBy(Function(s) s), asDevices.Where(Function(s) s.StartsWith("NE=")).OrderBy(Function(s) s))
        ' Single requires exactly one non-NE entry, a PR of upper-case hex digits.
        Assert.Matches("^PR=[0-9A-F]+$", asDevices.Single(Function(s) Not s.StartsWith("NE=")))
    End Sub

    <Fact>
    Public Sub EnterLicenceRefusesEmptyAndForeignData()
        Dim oRegister As frmRegister = ShowRegister("Jane Doe", True)
        ' A request packed on this machine is valid packed text but not a licence, so it serves as
        ' foreign data.
        Dim sRequest As String = New clsProtection().packRegString()
        Dim bStayedOpen As Boolean
        Dim oMessages As List(Of String) = WithDialogs(AddressOf oRegister.btnEnterData.PerformClick,
            Sub(oForm)
                Dim oLicence As frmLicenseData = oForm
                ' A lone space counts as empty. The dialog must stay open with no result, and
                ' nothing may be stored.
                oLicence.tbLicense.Text = " "
                oLicence.btnOk.PerformClick()
                bStayedOpen = oLicence.Visible AndAlso oLicence.DialogResult = DialogResult.None
                Assert.Equal("", Settings.LicenseData)
                oLicence.tbLicense.Text = sRequest
                oLicence.btnOk.PerformClick()
            End Sub)

        Assert.True(bStayedOpen)
        Assert.Equal(2, oMessages.Count)
        Assert.Equal("Please enter License Data.", oMessages(0))
        ' StartsWith is used because more text follows the mismatch sentence.
        Assert.StartsWith("License data does NOT match the registration request!", oMessages(1))
        Settings.Reload()
        Assert.Equal("", Settings.LicenseData)
    End Sub

    <Fact>
    Public Sub RegistrationInfoWhenLicensed()
        Forms.frmMain.Show()
        ' Setting the flag directly skips licence checking, so the menu opens the form in info
        ' mode.
        Forms.frmMain.m_bLicensed = True
        Dim oInfo As frmRegister = Nothing
        Dim bInputs As Boolean
        WithDialogs(AddressOf Forms.frmMain.tsmiRegister.PerformClick,
                    Sub(oForm)
                        oInfo = oForm
                        ' Or, not OrElse, evaluates every control; any single enabled input fails
                        ' the test.
                        bInputs = oInfo.tbRegistrationName.Enabled Or oInfo.rbRegTypeCommercial.Enabled Or oInfo.rbRegTypePersonal.Enabled Or
                                  oInfo.btnSendRequest.Enabled Or oInfo.btnPreviewRequest.Enabled Or oInfo.btnEnterData.Enabled
                        oInfo.btnCancel.PerformClick()
                    End Sub)
        ' These checks run after Cancel closed the form, using the reference kept from the
        ' handler.
        Assert.Equal("... Registered ...", oInfo.lRegistered.Text)
        Assert.Equal(Drawing.Color.Green, oInfo.lRegistered.ForeColor)
        Assert.Equal("uidMaker Registration Info", oInfo.Text)
        Assert.False(bInputs)
    End Sub

End Class
