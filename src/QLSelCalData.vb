' A dialog that lets the user choose which calendar item fields to include, using ten check boxes
' that each map to one QL_CALDATA_* bit flag. On load it fills every caption from the
' SyviTor.Strings resources. It then ticks the boxes from a shared bitmask: the pending mask if OK
' has been pressed before, otherwise the gdwCalendarData mask. On OK it rebuilds the pending mask
' from the ticked boxes and stores it in Globals. It also sets gblnSelCalDataVisited, so the next
' load shows the user's last choice instead of the base mask.
Imports System.Windows.Forms
Imports System.Drawing

Public Class QLSelCalData

#Region "Event Handlers"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub QLSelCalData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        QLTraceEnter("QLSelCalData_Load")

        Dim objResourceManager As System.Resources.ResourceManager

        ' The captions are set before the check states, so if a caption lookup throws, the boxes
        ' keep their designer defaults.
        Try
            'Initialize the reference to the resource file
            objResourceManager = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType.Assembly)

            Text = objResourceManager.GetString("QL_SD_CAL_TITLE")
            lblHeader.Text = objResourceManager.GetString("QL_SD_CAL_HEADER")
            gbCalData.Text = objResourceManager.GetString("QL_SD_CAL_GROUP_HEADER")
            ckbStartTime.Text = objResourceManager.GetString("QL_SD_CAL_START_TIME")
            ckbSubject.Text = objResourceManager.GetString("QL_SD_CAL_SUBJECT")
            ckbLocation.Text = objResourceManager.GetString("QL_SD_CAL_LOCATION")
            ckbEndTime.Text = objResourceManager.GetString("QL_SD_CAL_END_TIME")
            ckbOrganizer.Text = objResourceManager.GetString("QL_SD_CAL_ORGANIZER")
            ckbReqAttendees.Text = objResourceManager.GetString("QL_SD_CAL_REQ_ATTENDEES")
            ckbOptAttendees.Text = objResourceManager.GetString("QL_SD_CAL_OPT_ATTENDEES")
            ckbRecurring.Text = objResourceManager.GetString("QL_SD_CAL_RECURRING")
            ckbBusyStatus.Text = objResourceManager.GetString("QL_SD_CAL_BUSY_STATUS")
            ckbBody.Text = objResourceManager.GetString("QL_SD_CAL_BODY")
            btnOK.Text = objResourceManager.GetString("QL_OK_BTN")
            btnCancel.Text = objResourceManager.GetString("QL_CANCEL_BTN")

            'Release all resources
            objResourceManager.ReleaseAllResources()

            ' Each And keeps only one flag's bit, and the Integer result converts to Boolean as
            ' nonzero means True. For example, a mask of QL_CALDATA_SUBJECT Or QL_CALDATA_BODY
            ' ticks only the Subject and Body boxes.
            If Globals.gblnSelCalDataVisited = True Then
                ckbStartTime.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_START_TIME
                ckbSubject.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_SUBJECT
                ckbLocation.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_LOCATION
                ckbEndTime.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_END_TIME
                ckbOrganizer.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_ORGANIZER
                ckbReqAttendees.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_REQ_ATTENDEES
                ckbOptAttendees.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_OPT_ATTENDEES
                ckbRecurring.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_RECURRING
                ckbBusyStatus.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_BUSY_STATUS
                ckbBody.Checked = Globals.gdwPendingCalendarData And QL_CALDATA_BODY
            Else
                ckbStartTime.Checked = Globals.gdwCalendarData And QL_CALDATA_START_TIME
                ckbSubject.Checked = Globals.gdwCalendarData And QL_CALDATA_SUBJECT
                ckbLocation.Checked = Globals.gdwCalendarData And QL_CALDATA_LOCATION
                ckbEndTime.Checked = Globals.gdwCalendarData And QL_CALDATA_END_TIME
                ckbOrganizer.Checked = Globals.gdwCalendarData And QL_CALDATA_ORGANIZER
                ckbReqAttendees.Checked = Globals.gdwCalendarData And QL_CALDATA_REQ_ATTENDEES
                ckbOptAttendees.Checked = Globals.gdwCalendarData And QL_CALDATA_OPT_ATTENDEES
                ckbRecurring.Checked = Globals.gdwCalendarData And QL_CALDATA_RECURRING
                ckbBusyStatus.Checked = Globals.gdwCalendarData And QL_CALDATA_BUSY_STATUS
                ckbBody.Checked = Globals.gdwCalendarData And QL_CALDATA_BODY
            End If

        Catch
            QLErrMsg()

        End Try

        ' This sits after the Try block, so the exit trace pairs with the enter trace even when an
        ' error was caught.
        QLTraceExit()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        QLTraceEnter("btnOK_Click")

        Dim ndwPending As Integer

        Try
            ''Determine if user want to send the start time 
            ''of the calendar item
            ndwPending = 0

            If ckbStartTime.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_START_TIME

            End If

            If ckbSubject.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_SUBJECT

            End If

            If ckbLocation.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_LOCATION

            End If

            If ckbEndTime.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_END_TIME

            End If

            If ckbOrganizer.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_ORGANIZER

            End If

            If ckbReqAttendees.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_REQ_ATTENDEES

            End If

            If ckbOptAttendees.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_OPT_ATTENDEES

            End If

            If ckbRecurring.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_RECURRING

            End If

            If ckbBusyStatus.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_BUSY_STATUS

            End If

            If ckbBody.Checked = True Then
                ndwPending = ndwPending Or QL_CALDATA_BODY

            End If

            ' The shared mask is replaced only after every box has been read, so an exception part
            ' way through leaves the previous pending mask unchanged.
            Globals.gdwPendingCalendarData = ndwPending

            'Switch to true when everything ready
            Globals.gblnSelCalDataVisited = True

        Catch
            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub
#End Region

End Class
