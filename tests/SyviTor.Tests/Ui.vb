Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>A user at the screen: acts on a window once it shows, on the window's own thread.</summary>
Friend Module Ui

    ''' <summary>Waits (in the background) for a visible window of the kind and acts on it.</summary>
    Public Function OnWindow(Of TForm As Form)(ByVal actUser As Action(Of TForm), Optional ByVal strKind As String = Nothing) As UserStep
        Dim usStep As New UserStep
        usStep.Thread = New Thread(
            Sub()
                Dim frmShown As TForm = Nothing
                Dim dtGiveUp As Date = Now.AddSeconds(30)
                Do While frmShown Is Nothing AndAlso Now < dtGiveUp
                    Thread.Sleep(50)
                    Try
                        frmShown = Application.OpenForms.Cast(Of Form)().ToArray().OfType(Of TForm)().FirstOrDefault(
                            Function(frm) frm.Visible AndAlso frm.IsHandleCreated AndAlso (strKind Is Nothing OrElse frm.GetType().Name = strKind))
                    Catch exBusy As InvalidOperationException
                    End Try
                Loop
                If frmShown Is Nothing Then
                    For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        frmOpen.BeginInvoke(Sub() frmOpen.Dispose())
                    Next
                    Return
                End If
                Try
                    Thread.Sleep(200)
                    frmShown.Invoke(Sub() actUser(frmShown))
                    usStep.Acted = True
                Catch exUser As Exception
                    usStep.Failure = exUser
                    frmShown.BeginInvoke(Sub() frmShown.Dispose())
                End Try
            End Sub) With {.IsBackground = True}
        usStep.Thread.Start()
        Return usStep
    End Function

    ''' <summary>Answers the next message box with a button; the message it showed lands in Told.</summary>
    Public Function Answer(ByVal strButton As String) As UserStep
        Told = Nothing
        Return OnWindow(Of Form)(
            Sub(frmBox)
                Told = CStr(frmBox.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frmBox))
                frmBox.Controls.OfType(Of Button)().First(Function(btn) btn.Text.Replace("&", "") = strButton).PerformClick()
            End Sub, "MessageBoxForm")
    End Function

    Public Told As String

    ''' <summary>Waits for the user to have done a step, and fails where the step failed.</summary>
    Public Sub Done(ByVal usStep As UserStep)
        usStep.Thread.Join(60000)
        If usStep.Failure IsNot Nothing Then Throw New Exception("The user's step failed", usStep.Failure)
        Assert.True(usStep.Acted, "the window did not show")
    End Sub

End Module

Friend Class UserStep
    Public Thread As Thread
    Public Acted As Boolean
    Public Failure As Exception
End Class
