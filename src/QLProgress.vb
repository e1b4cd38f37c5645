Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Resources

Public Class QLProgress

    Public m_blnAllowClose As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    '------------------- QLProgress_Load -------------------------
    '	Initialize Progress Form
    '
    '	Passed:		Form load event object
    '	Returns:	None
    '-------------------------------------------------------------
    Private Sub QLProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        QLTraceEnter("QLProgress_Load")

        Try
            Dim rm As New ResourceManager("SyviTor.Strings", Me.GetType().Assembly)
            Me.Text = rm.GetString("QL_PROG_TITLE")
            lblHeader.text = rm.GetString("QL_PROGRESS_GATHER_HDR")
            btnCancel.Text = rm.GetString("QL_CANCEL_BTN")

            pbOverall.Step = 1
            ' Value is set while Minimum is still the default 0, so 1 is in range. Raising Minimum
            ' first would not change that, but setting Value below Minimum throws.
            pbOverall.Value = 1
            pbOverall.Minimum = 1
            ' There are 4 fixed steps plus one per selected folder. Two calendar folders and three
            ' contact folders give 4 + 2 + 3 = 9.
            pbOverall.Maximum = 4

            ' Bits 2, 4 and 8 select the calendar, contact and task folders. GetUpperBound(0) + 1
            ' is the number of folders in each list.
            If gdwSettings And QL_SETTINGS_CALENDAR_ENABLED Then
                pbOverall.Maximum += gastrCalendarFolders.GetUpperBound(0) + 1
            End If

            If gdwSettings And QL_SETTINGS_CONTACTS_ENABLED Then
                pbOverall.Maximum += gastrContactsFolders.GetUpperBound(0) + 1
            End If

            If gdwSettings And QL_SETTINGS_TASKS_ENABLED Then
                pbOverall.Maximum += gastrTasksFolders.GetUpperBound(0) + 1
            End If

            pbFolder.Minimum = 1
            pbFolder.Step = 1
            pbFolder.Value = 1

            m_blnAllowClose = False
            Me.Refresh()

        Catch
            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub

    '------------------- btnCancel_Click -------------------------
    '	If user cancels data, cancel data collection, close dlg box
    '
    '	Passed:		Object and arguments from click event
    '	Returns:	None
    '-------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        gblnGatherAborted = True
        ' Abort does not wait for the thread to stop. The Join does, so the thread has released
        ' the temp files before the folder is deleted.
        gthrGatherThread.Abort()
        gthrGatherThread.Join()
        Directory.Delete(gstrTempSyviTorDir, True)
        Threading.Thread.Sleep(500)
        ' Puts the saved data folder back in place of the partial one.
        Rename(gstrTempSyviTorDirSave, gstrTempSyviTorDir)
        GC.Collect()
        ' This must be set before Close, or the Closing handler cancels the close.
        m_blnAllowClose = True
        Me.Close()

    End Sub

    '------------------- QLProgress_Closing -------------------------
    '	If dlg box is not supposed to close, don't allow it to
    '
    '	Passed:		Object and arguments from click event
    '	Returns:	None
    '-------------------------------------------------------------

    Private Sub QLProgress_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The dialog can be closed only through the cancel path, so the window's close box cannot
        ' dismiss it while data is being gathered.
        If m_blnAllowClose = True Then
            e.Cancel = False
        Else
            e.Cancel = True
        End If

    End Sub

End Class
