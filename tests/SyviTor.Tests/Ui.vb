Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>A user at the screen: acts on a window once it shows, on the window's own thread.</summary>
Friend Module Ui

    ''' <summary>Waits (in the background) for a visible window of the kind, ready where a test says when, and acts on it.</summary>
    Public Function OnWindow(Of TForm As Form)(ByVal actUser As Action(Of TForm), Optional ByVal strKind As String = Nothing,
                                               Optional ByVal fnReady As Func(Of TForm, Boolean) = Nothing) As UserStep
        Dim usStep As New UserStep
        usStep.Thread = New Thread(
            Sub()
                Dim frmShown As TForm = Nothing
                Dim dtGiveUp As Date = Now.AddSeconds(30)
                Do While frmShown Is Nothing AndAlso Now < dtGiveUp
                    Thread.Sleep(50)
                    Try
                        frmShown = Application.OpenForms.Cast(Of Form)().ToArray().OfType(Of TForm)().FirstOrDefault(
                            Function(frm) frm.Visible AndAlso frm.IsHandleCreated AndAlso (strKind Is Nothing OrElse frm.GetType().Name = strKind) AndAlso
                                         (fnReady Is Nothing OrElse fnReady(frm)))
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
                    If fnReady Is Nothing Then Thread.Sleep(200)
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

    ''' <summary>Answers the next message box that has the button with it; the message it showed lands in Told.</summary>
    Public Function Answer(ByVal strButton As String) As UserStep
        Told = Nothing
        Return OnWindow(Of Form)(
            Sub(frmBox)
                Told = CStr(frmBox.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frmBox))
                frmBox.Controls.OfType(Of Button)().First(Function(btn) btn.Text.Replace("&", "") = strButton).PerformClick()
            End Sub, "MessageBoxForm", Function(frmBox) frmBox.Controls.OfType(Of Button)().Any(Function(btn) btn.Text.Replace("&", "") = strButton))
    End Function

    Public Told As String

    ''' <summary>Waits, keeping this thread's windows alive, for the user to have done a step; fails where it failed.</summary>
    Public Sub Done(ByVal usStep As UserStep)
        Dim dtGiveUp As Date = Now.AddSeconds(60)
        Do Until usStep.Thread.Join(50) OrElse Now > dtGiveUp
            Application.DoEvents()
        Loop
        If usStep.Failure IsNot Nothing Then Throw New Exception("The user's step failed", usStep.Failure)
        Assert.True(usStep.Acted, "the window did not show")
    End Sub

End Module

Friend Class UserStep
    Public Thread As Thread
    Public Acted As Boolean
    Public Failure As Exception
End Class
