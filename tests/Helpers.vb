Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Shared steps of the tests: settings reset, private calls, and answering modal dialogs.
Friend Module Helpers

    Friend ReadOnly Property Settings As Global.uidMaker.My.MySettings
        Get
            Return Global.uidMaker.My.MySettings.Default
        End Get
    End Property

    Friend ReadOnly Property Forms As Global.uidMaker.My.MyProject.MyForms
        Get
            Return Global.uidMaker.My.MyProject.Forms
        End Get
    End Property

    Friend Sub ResetSettings()
        Settings.RegistrationName = ""
        Settings.RegistrationType = ""
        Settings.LicenseData = ""
        Settings.Copy2Clipboard = False
        Settings.ExitAutomatically = False
        Settings.Save()
    End Sub

    ' The main form as the program starts it, unlocked by the test itself where a job is behind
    ' the licence.
    Friend Function ShowMain(ByVal bUnlock As Boolean) As frmMain
        Forms.frmMain.Show()
        If bUnlock Then CallPrivate(Forms.frmMain, "enableControls", True)
        Return Forms.frmMain
    End Function

    Friend Function CallPrivate(ByVal oTarget As Object, ByVal sMethod As String, ByVal ParamArray aArgs() As Object) As Object
        Return oTarget.GetType().GetMethod(sMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oTarget, aArgs)
    End Function

    ' Runs the step while a timer answers each form it opens: a message box is closed and its text
    ' recorded; any other form is handed to onForm from the message loop, so onForm may click
    ' buttons that open message boxes in turn. Returns the message texts.
    Friend Function WithDialogs(ByVal oStep As Action, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim oMessages As New List(Of String)
        Dim oError As Exception = Nothing
        Dim oKnown As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim oTimer As New Timer With {.Interval = 300}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If Not oKnown.Add(oForm) Then Continue For
                                        Dim oText As FieldInfo = oForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                        If oText IsNot Nothing Then
                                            oMessages.Add(CStr(oText.GetValue(oForm)))
                                            oForm.Close()
                                        ElseIf onForm IsNot Nothing Then
                                            Dim oDialog As Form = oForm
                                            oDialog.BeginInvoke(Sub()
                                                                    Try
                                                                        onForm(oDialog)
                                                                    Catch ex As Exception
                                                                        oError = ex
                                                                        oDialog.Close()
                                                                    End Try
                                                                End Sub)
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Try
            oStep()
        Finally
            oTimer.Stop()
            oTimer.Dispose()
        End Try
        If oError IsNot Nothing Then Throw New Exception("In a dialog: " & oError.Message, oError)
        Return oMessages
    End Function

End Module
