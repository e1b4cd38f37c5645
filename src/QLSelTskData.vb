''' <summary>
''' Dialog where the user picks which task fields (subject, due date, status, priority, body) to
''' include, held as bit flags in shared global masks. On load it fills captions and buttons from
''' the SyviTor.Strings resources, then checks boxes from gdwPendingTasksData if OK was pressed
''' before, otherwise from gdwTasksData. OK rebuilds gdwPendingTasksData from the boxes and sets
''' gblnSelTskDataVisited, so reopening the dialog shows the last confirmed choice. The shown
''' handlers do not write gdwTasksData itself.
''' </summary>
Public Class QLSelTskData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub QLSelTskData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        QLTraceEnter("QLSelTskData_Load")
        Try
            ' display the localized strings
            Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType.Assembly)

            Me.Text = rm.GetString("QL_SD_TSK_TITLE")
            Me.lblHeader.Text = rm.GetString("QL_SD_TSK_HEADER")
            Me.gbTskData.Text = rm.GetString("QL_SD_TSK_GROUP_HEADER")
            Me.ckbSubject.Text = rm.GetString("QL_SD_TSK_SUBJECT")
            Me.ckbDueDate.Text = rm.GetString("QL_SD_TSK_DUE_DATE")
            Me.ckbStatus.Text = rm.GetString("QL_SD_TSK_STATUS")
            Me.ckbPriority.Text = rm.GetString("QL_SD_TSK_PRIORITY")
            Me.ckbBody.Text = rm.GetString("QL_SD_TSK_BODY")

            Me.btnOK.Text = rm.GetString("QL_OK_BTN")
            Me.btnCancel.Text = rm.GetString("QL_CANCEL_BTN")

            ' The strings have already been copied into the controls, so the cached resource sets
            ' can be released here.
            rm.ReleaseAllResources()
            ' pre-select the checkboxes

            If gblnSelTskDataVisited = True Then
                ' Each box is checked when its flag bit is set in the mask. For example, a mask
                ' holding only the subject and body bits checks just those two boxes.
                Me.ckbSubject.Checked = (gdwPendingTasksData And QL_TSKDATA_SUBJECT) <> 0
                Me.ckbDueDate.Checked = (gdwPendingTasksData And QL_TSKDATA_DUE_DATE) <> 0
                Me.ckbStatus.Checked = (gdwPendingTasksData And QL_TSKDATA_STATUS) <> 0
                Me.ckbPriority.Checked = (gdwPendingTasksData And QL_TSKDATA_PRIORITY) <> 0
                Me.ckbBody.Checked = (gdwPendingTasksData And QL_TSKDATA_BODY) <> 0
            Else
                ' Before OK has ever been pressed, the boxes start from the committed selection
                ' instead of the pending one.
                Me.ckbSubject.Checked = (gdwTasksData And QL_TSKDATA_SUBJECT) <> 0
                Me.ckbDueDate.Checked = (gdwTasksData And QL_TSKDATA_DUE_DATE) <> 0
                Me.ckbStatus.Checked = (gdwTasksData And QL_TSKDATA_STATUS) <> 0
                Me.ckbPriority.Checked = (gdwTasksData And QL_TSKDATA_PRIORITY) <> 0
                Me.ckbBody.Checked = (gdwTasksData And QL_TSKDATA_BODY) <> 0
            End If

        Catch
            ' Any failure during localization or pre-selection is reported here, and the load
            ' handler still finishes.
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        QLTraceEnter("btnOK_Click")
        Try
            ' save the options in a globally available object
            gdwPendingTasksData = 0
            ' The mask was zeroed first so that unchecked boxes drop their bits. Each checked box
            ' then ORs in its own flag.
            If ckbSubject.Checked Then gdwPendingTasksData = gdwPendingTasksData Or QL_TSKDATA_SUBJECT
            If ckbDueDate.Checked Then gdwPendingTasksData = gdwPendingTasksData Or QL_TSKDATA_DUE_DATE
            If ckbStatus.Checked Then gdwPendingTasksData = gdwPendingTasksData Or QL_TSKDATA_STATUS
            If ckbPriority.Checked Then gdwPendingTasksData = gdwPendingTasksData Or QL_TSKDATA_PRIORITY
            If ckbBody.Checked Then gdwPendingTasksData = gdwPendingTasksData Or QL_TSKDATA_BODY
            ' This flag makes the next load read back these pending choices.
            gblnSelTskDataVisited = True
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

End Class
