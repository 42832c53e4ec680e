Imports System.Reflection

Namespace My

    Partial Friend Class MyApplication
        Implements IMessageFilter

        ' Under Mono, F1 raises HelpRequested on the focused control alone, where Windows passes it on
        ' to the form, whose handlers open the help file. The filter hands it to the form here.
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Type.GetType("Mono.Runtime") IsNot Nothing Then System.Windows.Forms.Application.AddMessageFilter(Me)
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Const WM_KEYDOWN As Integer = &H100
            If m.Msg <> WM_KEYDOWN OrElse CInt(m.WParam) <> Keys.F1 Then Return False

            Dim oControl As Control = Control.FromChildHandle(m.HWnd)
            Dim oForm As Form = If(oControl Is Nothing, Nothing, oControl.FindForm())
            If oForm IsNot Nothing AndAlso oForm IsNot oControl Then
                GetType(Control).GetMethod("OnHelpRequested", BindingFlags.NonPublic Or BindingFlags.Instance) _
                    .Invoke(oForm, New Object() {New HelpEventArgs(Control.MousePosition)})
            End If
            Return False
        End Function

    End Class

End Namespace
