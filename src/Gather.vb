Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Xml
Imports System.Threading
Imports System.IO
Imports System.Collections
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Globalization 
Imports System.Resources
Imports System.Reflection

''' <summary>
''' Gathers the selected Outlook folders into per-folder XML files on a background thread, drives
''' the progress dialog, merges the results and reports the outcome.
''' </summary>
Module Gather

    'Name: QLStartGatherThreads
    'Function: to start the threads for gather
    'Input:
    Public Sub QLStartGatherThreads()
        QLTraceEnter("QLStartGatherThreads")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True


        Try

            'start thread to show QLProgress dialog
            Dim thdShowProgressDlgStart As New Threading.ThreadStart(AddressOf Gather.QLShowProgressDlg)
            ' The progress thread is started first because the gather thread and the per-folder
            ' routines write to gdlgProgress, which QLShowProgressDlg creates.
            gdlgProgress = Nothing
            gthrProgressThread = New System.Threading.Thread(thdShowProgressDlgStart)
            gthrProgressThread.Start()
            Do While (gdlgProgress Is Nothing OrElse (gblnShowProgress AndAlso Not gdlgProgress.IsHandleCreated)) AndAlso gthrProgressThread.IsAlive
                System.Threading.Thread.Sleep(10)
            Loop

            'start gather thread
            Dim thdGatherAllDataStart As New Threading.ThreadStart(AddressOf Gather.QLGatherAllData)
            gthrGatherThread = New System.Threading.Thread(thdGatherAllDataStart)
            gthrGatherThread.Start()

            'start thread to wait for gather thread to finish
            Dim thdWaitForGatherStart As New Threading.ThreadStart(AddressOf Gather.QLWaitForGather)
            ' The waiting thread joins the gather thread and shows the result. This sub returns at
            ' once without waiting for either.
            gthrWaitThread = New System.Threading.Thread(thdWaitForGatherStart)
            gthrWaitThread.Start()


        Catch
            QLErrMsg()

        End Try

        QLTraceExit()

    End Sub

    'Name: QLShowProgressDlg
    'Function: to create a dialog object and show it
    'Input: 

    Public Sub QLShowProgressDlg()
        QLTraceEnter("QLShowProgressDlg")
        Const THIS_PROC_WRITES_TO_FILE As Boolean = False


        'set up form instance and show it
        Try
            ' The form is created even when gblnShowProgress is False, because the gather code
            ' updates its labels and bars unconditionally.
            gdlgProgress = New QLProgress()

            If gblnShowProgress = True Then
                gdlgProgress.Activate()
                ' ShowDialog blocks this thread until the gather thread sets m_blnAllowClose and
                ' calls Close. The Refresh below runs only after that.
                gdlgProgress.ShowDialog()
                gdlgProgress.Refresh()
            End If

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    'Name: QLOnProgressDlg
    'Function: to run an update of the progress dialog on the dialog's own thread, which Windows
    '          does for a call from another thread and Mono does not. Where the dialog has no
    '          window (never shown, or already closed) the update runs here.
    'Input: actUpdate - the update
    Public Sub QLOnProgressDlg(ByVal actUpdate As System.Action)
        If gdlgProgress.IsHandleCreated Then
            Try
                gdlgProgress.Invoke(actUpdate)
                Exit Sub
            Catch exClosed As InvalidOperationException When Not gdlgProgress.IsHandleCreated
            End Try
        End If
        actUpdate()
    End Sub



    'Name: QLGatherAllData
    'Function: This function gathers all of the data
    'Input:
    Public Sub QLGatherAllData()
        QLTraceEnter("QLGatherAllData")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim blnSuccess As Boolean = True
        Dim blnCalDone, blnContactsDone, blnTasksDone As Boolean
        Dim rmStrings As ResourceManager
        Dim strMessage As String

        Try
            rmStrings = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())

            ' The abort flag is cleared per run. QLWaitForGather suppresses both result messages
            ' when it is set.
            gblnGatherAborted = False

            strMessage = rmStrings.GetString("QL_STARTING_DATA_COLLECTION")
            QLWriteLog(strMessage)

            'get the Outlook namespace
            gnsOutlookNamespace = golOutlookApp.GetNamespace("MAPI")

            'create temp folders
            If (Directory.Exists(gstrTempSyviTorDir)) Then
                ' The previous run's files are kept under gstrTempSyviTorDirSave while the new ones
                ' are gathered. They are deleted only at the end of a run that gets that far; a run
                ' that did not leaves them there, and they stay the saved copy in place of its own.
                If Directory.Exists(gstrTempSyviTorDirSave) Then
                    Directory.Delete(gstrTempSyviTorDir, True)
                Else
                    Rename(gstrTempSyviTorDir, gstrTempSyviTorDirSave)
                End If
                System.Threading.Thread.Sleep(500)
                Directory.CreateDirectory(gstrTempSyviTorDir)
            Else
                Directory.CreateDirectory(gstrTempSyviTorDir)
                Directory.CreateDirectory(gstrTempSyviTorDirSave)
            End If

            ' Per-type counters give the file names Cal1.XML, Con1.XML, Tsk1.XML and so on for
            ' this run.
            gintCalCounter = 0
            gintConCounter = 0
            gintTskCounter = 0

            'gather calendar data
            If ((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) Then
                If ((gdwSettings And QL_SETTINGS_CALENDAR_ENABLED) = QL_SETTINGS_CALENDAR_ENABLED) Then
                    QLOnProgressDlg(Sub()
                        gdlgProgress.lblOverall.Text = rmStrings.GetString("QL_PROGRESS_GATHERING_CAL")
                        gdlgProgress.Refresh()
                    End Sub)
                    ' Sleep(0) yields the rest of the time slice so the dialog thread can repaint.
                    System.Threading.Thread.Sleep(0)

                    ' The Done flags are set before gathering, so they report which types were
                    ' selected, not whether their folders succeeded. QLWriteXML receives them as
                    ' such.
                    blnCalDone = True
                    QLGatherAllDataByType(1)
                End If

                If ((gdwSettings And QL_SETTINGS_CONTACTS_ENABLED) = QL_SETTINGS_CONTACTS_ENABLED) Then
                    QLOnProgressDlg(Sub()
                        gdlgProgress.lblOverall.Text = rmStrings.GetString("QL_PROGRESS_GATHERING_CON")
                        gdlgProgress.Refresh()
                    End Sub)
                    System.Threading.Thread.Sleep(0)

                    blnContactsDone = True
                    QLGatherAllDataByType(2)
                End If

                If ((gdwSettings And QL_SETTINGS_TASKS_ENABLED) = QL_SETTINGS_TASKS_ENABLED) Then
                    QLOnProgressDlg(Sub()
                        gdlgProgress.lblOverall.Text = rmStrings.GetString("QL_PROGRESS_GATHERING_TSK")
                        gdlgProgress.Refresh()
                    End Sub)
                    System.Threading.Thread.Sleep(0)

                    blnTasksDone = True
                    QLGatherAllDataByType(3)
                End If
            End If

            QLOnProgressDlg(Sub()
                gdlgProgress.lblFolder.Text = ""
                gdlgProgress.lblOverall.Text = rmStrings.GetString("QL_PROGRESS_GATHER_MERGING")
                ' pbOverall takes one step per folder and three more: merging, writing and finishing.
                gdlgProgress.pbOverall.PerformStep()
                gdlgProgress.Refresh()
            End Sub)
            System.Threading.Thread.Sleep(0)

            QLMergeXML()

            QLOnProgressDlg(Sub()
                gdlgProgress.lblOverall.Text = rmStrings.GetString("QL_PROGRESS_GATHER_WRITING")
                gdlgProgress.pbOverall.PerformStep()
                gdlgProgress.Refresh()
            End Sub)
            System.Threading.Thread.Sleep(0)

            QLWriteXML(gblnUseEncryption, blnCalDone, blnContactsDone, blnTasksDone)

            QLOnProgressDlg(Sub()
                gdlgProgress.pbOverall.PerformStep()
                gdlgProgress.Refresh()
            End Sub)
            System.Threading.Thread.Sleep(0)

            If Not gdlgProgress Is Nothing Then
                QLOnProgressDlg(Sub()
                    gdlgProgress.m_blnAllowClose = True
                    gdlgProgress.Close()
                End Sub)
                gthrProgressThread.Join()
            End If

            ' An exception anywhere above skips this delete, so the saved copy of the earlier run
            ' remains on disk.
            System.IO.Directory.Delete(gstrTempSyviTorDirSave, True)

        Catch
            QLErrMsg()
            blnSuccess = False
            ' The dialog is closed here too, or it stays open; a Cancel closes it itself, once this
            ' thread has ended.
            If Not gdlgProgress Is Nothing And Not gblnGatherAborted Then
                QLOnProgressDlg(Sub()
                    gdlgProgress.m_blnAllowClose = True
                    gdlgProgress.Close()
                End Sub)
            End If

        End Try

        QLTraceExit()

    End Sub


    'Name: QLGatherAllDataByType
    'Function: This function is generic for gathering a certain data type of items from 
    '          all of the folders that are of that data type.  It will determine the selected
    '          folders for a specific data type and gather from each.
    'Input:
    Public Function QLGatherAllDataByType(ByVal intFolderType As Integer) As Boolean

        QLTraceEnter("QLGatherAllDataByType")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim intIter As Integer
        Dim intDLPos As Integer
        Dim astrFolderDLs() As String
        Dim astrFolderIDs() As String
        Dim fldSelectedFolder As Outlook.MAPIFolder
        Dim strFolderEntryID As String
        Dim strFolderStoreID As String

        QLGatherAllDataByType = True

        Try

            ' When the folder-selection page was visited, the pending lists are used, otherwise
            ' the saved ones. The DL and ID arrays are parallel: the same index describes the same
            ' folder, and the DL text is used only in the log message.
            Select Case intFolderType
                Case 1
                    If (gblnSelCalFoldersVisited = True) Then
                        astrFolderDLs = gastrPendingCalendarFolders
                        astrFolderIDs = gastrPendingCalendarFolderIDs
                    Else
                        astrFolderDLs = gastrCalendarFolders
                        astrFolderIDs = gastrCalendarFolderIDs
                    End If
                Case 2
                    If (gblnSelConFoldersVisited = True) Then
                        astrFolderDLs = gastrPendingContactsFolders
                        astrFolderIDs = gastrPendingContactsFolderIDs
                    Else
                        astrFolderDLs = gastrContactsFolders
                        astrFolderIDs = gastrContactsFolderIDs
                    End If
                Case 3
                    If (gblnSelTskFoldersVisited = True) Then
                        astrFolderDLs = gastrPendingTasksFolders
                        astrFolderIDs = gastrPendingTasksFolderIDs
                    Else
                        astrFolderDLs = gastrTasksFolders
                        astrFolderIDs = gastrTasksFolderIDs
                    End If
                ' An unknown type gathers nothing and still returns True.
                Case Else
                    GoTo ExitFunction
            End Select


            For intIter = astrFolderIDs.GetLowerBound(0) To astrFolderIDs.GetUpperBound(0)

                'split entry ID information into StoreID and EntryID
                strFolderEntryID = astrFolderIDs(intIter)
                ' Each stored ID has the form StoreID\EntryID, split at the first backslash. For
                ' example, "AB\CDE" gives store "AB" and entry "CDE" (start 3, length 5 - 2 - 1 =
                ' 2... in full: start intDLPos + 1, length Length - intDLPos - 1). With no
                ' backslash, IndexOf returns -1 and Substring throws. That exception lands in the
                ' outer Catch, so the remaining folders of this type are skipped.
                intDLPos = strFolderEntryID.IndexOf("\")
                strFolderStoreID = strFolderEntryID.Substring(0, intDLPos)
                strFolderEntryID = strFolderEntryID.Substring(intDLPos + 1, strFolderEntryID.Length - intDLPos - 1)

                'get the folder object
                Try
                    fldSelectedFolder = gnsOutlookNamespace.GetFolderFromID(strFolderStoreID, strFolderEntryID)
                    QLOnProgressDlg(Sub()
                        gdlgProgress.pbOverall.PerformStep()
                        gdlgProgress.pbFolder.Value = 1
                        gdlgProgress.lblFolder.Text = fldSelectedFolder.FolderPath
                        gdlgProgress.Refresh()
                    End Sub)
                    System.Threading.Thread.Sleep(0)

                    'gather data for that folder
                    Select Case intFolderType
                        Case 1
                            ' The counter is incremented only after GetFolderFromID succeeds, so a
                            ' folder that cannot be opened does not use up a file number.
                            ' Numbering restarts at 1 on every gather run.
                            gintCalCounter += 1
                            QLGatherCalendarDataFromFolder(fldSelectedFolder, gstrTempSyviTorDir + "\Cal" + gintCalCounter.ToString + ".XML")
                        Case 2
                            gintConCounter += 1
                            QLGatherContactsDataFromFolder(fldSelectedFolder, gstrTempSyviTorDir + "\Con" + gintConCounter.ToString + ".XML")
                        Case 3
                            gintTskCounter += 1
                            QLGatherTasksDataFromFolder(fldSelectedFolder, gstrTempSyviTorDir + "\Tsk" + gintTskCounter.ToString + ".XML")
                    End Select


                Catch
                    'the folder whose entry ID we stored is no longer able to be obtained, so log it and continue
                    Dim rmStrings As ResourceManager = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())
                    Dim strMessage As String = rmStrings.GetString("QL_FOLDER_NOT_AVAILABLE_FOR_GATHER")
                    strMessage = String.Format(strMessage, astrFolderDLs(intIter), Err.Number.ToString, Err.Description)
                    QLWriteLog(strMessage)
                    gblnGlobalErrorFlag = True
                End Try

            Next intIter

ExitFunction:

        Catch
            QLErrMsg()
            QLGatherAllDataByType = False
        End Try

        QLTraceExit()

    End Function


    'Name: QLGatherCalendarDataFromFolder
    'Function: This function gathers the calendar data from a specified folder and writes it into XML
    'Input: fldCalendar - MAPI folder pointer to the calendar
    '       strXMLFileName - name of the XML file to be created
    Public Function QLGatherCalendarDataFromFolder(ByVal fldCalendar As MAPIFolder, _
                                                   ByVal strXMLFileName As String) As Boolean
        QLTraceEnter("QLGatherCalendarDataFromFolder")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        QLGatherCalendarDataFromFolder = False

        Dim xtwXMLOutfile As XmlTextWriter
        Dim itmFolderItems As Outlook.Items
        Dim itmRestrictedItems As Outlook.Items
        Dim itmCurrentAppointment As Object
        Dim actNewAppointment As Outlook.AppointmentItem
        Dim intCalItems As Integer
        Dim intItem As Integer
        Dim dteStartDate As Date
        Dim dteEndDate As Date
        Dim dteNullDate = CDate(Nothing)
        Dim strRest As String
        Dim rmStrings As ResourceManager
        Dim strMessage As String

        Try
            intCalItems = 0
            rmStrings = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())

            'if the folder is missing, then there is nothing to gather
            If fldCalendar Is Nothing Then
                'do not write an XML file
                GoTo ExitFunction
            End If

            'set the start and end dates
            dteStartDate = DateAdd(DateInterval.Day, -gdwCalendarDaysBefore, Today)
            ' The end is midnight after the window's last day, so that whole day is in it.
            dteEndDate = DateAdd(DateInterval.Day, gdwCalendarDaysAfter + 1, Today)

            'Set the filter to restrict only to items within appropriate windows
            strRest = "([Start] >= '" & dteStartDate.ToShortDateString & "' AND" & _
                       " [Start] < '" & dteEndDate.ToShortDateString & "')"
            itmFolderItems = fldCalendar.Items
            itmFolderItems.Sort("[Start]")
            itmFolderItems.IncludeRecurrences = True
            ' Sort by Start and IncludeRecurrences must both be set before Restrict; otherwise
            ' recurring appointments come back as their single master item instead of one item per
            ' occurrence inside the window.
            itmRestrictedItems = itmFolderItems.Restrict(strRest)

            'set up the XMLOutfile object.  It will create the file, or overwrite
            'any existing file of the same name.
            xtwXMLOutfile = New XmlTextWriter(strXMLFileName, Nothing)
            xtwXMLOutfile.Formatting = Formatting.Indented

            'write the header
            xtwXMLOutfile.WriteStartDocument()
            xtwXMLOutfile.WriteStartElement("CalendarData")
            xtwXMLOutfile.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            xtwXMLOutfile.WriteElementString("Folder", fldCalendar.FolderPath)
            ' The "s" format is yyyy-MM-ddTHH:mm:ss in local time, with no offset.
            xtwXMLOutfile.WriteElementString("LastSaved", Now.ToString("s"))
            xtwXMLOutfile.WriteStartElement("Appointments")

            ' This is an estimate of four items per day in the window. For example, 7 days before
            ' and 14 after gives (7 + 14 + 1) * 4 = 88 steps. PerformStep stops at Maximum, so a
            ' busier calendar just fills the bar early.
            QLOnProgressDlg(Sub()
                gdlgProgress.pbFolder.Maximum = (gdwCalendarDaysBefore + gdwCalendarDaysAfter + 1) * 4
                gdlgProgress.pbFolder.Value = 1
            End Sub)
            ' Collecting here and every 100 items lets the wrappers of already processed Outlook
            ' items be released during long loops, rather than all at the end.
            System.GC.Collect()

            'write all appointment data
            intItem = 0
            ' With IncludeRecurrences on, Items.Count is not usable, so the loop uses For Each
            ' rather than an index. This is also why the progress maximum above is estimated from
            ' the number of days.
            For Each itmCurrentAppointment In itmRestrictedItems
                intItem += 1
                QLOnProgressDlg(Sub()
                    gdlgProgress.pbFolder.PerformStep()
                    gdlgProgress.Refresh()
                End Sub)
                System.Threading.Thread.Sleep(0)

                'it appears that the items in a conflict folder can only be accessed
                'using COM, so check the item to see if it is a normal AppointmentItem
                'or a conflicting item
                actNewAppointment = Nothing
                ' Items that are not AppointmentItem are accessed late-bound, which depends on
                ' Option Strict being off. Those that are neither appointments nor conflicts are
                ' logged with their 1-based position and written nowhere.
                If TypeOf itmCurrentAppointment Is AppointmentItem Then
                    actNewAppointment = CType(itmCurrentAppointment, AppointmentItem)
                Else
                    If itmCurrentAppointment.IsConflict = True Then

                        strMessage = rmStrings.GetString("QL_CONFLICTING_APPOINTMENT")
                        strMessage = String.Format(strMessage, itmCurrentAppointment.Start, itmCurrentAppointment.Subject)
                        QLWriteLog(strMessage)

                        QLWriteXMLConflictingAppointmentItem(xtwXMLOutfile, itmCurrentAppointment, fldCalendar.FolderPath)
                        intCalItems += 1

                    Else
                        strMessage = rmStrings.GetString("QL_BAD_APPOINTMENT")
                        strMessage = String.Format(strMessage, fldCalendar.FolderPath, intItem)
                        QLWriteLog(strMessage)

                        gblnGlobalErrorFlag = True
                    End If
                End If

                If Not actNewAppointment Is Nothing Then
                    ' A conflicting appointment goes to the conflict writer even when it is a
                    ' typed AppointmentItem. Both paths count it in NumberOfItems.
                    Select Case actNewAppointment.IsConflict
                        Case True
                            strMessage = rmStrings.GetString("QL_CONFLICTING_APPOINTMENT")
                            strMessage = String.Format(strMessage, itmCurrentAppointment.Start, itmCurrentAppointment.Subject)
                            QLWriteLog(strMessage)

                            QLWriteXMLConflictingAppointmentItem(xtwXMLOutfile, actNewAppointment, fldCalendar.FolderPath)
                            intCalItems += 1
                        Case Else
                            QLWriteXMLAppointmentItem(xtwXMLOutfile, actNewAppointment, fldCalendar.FolderPath)
                            ' The count goes up even if the item writer failed, because the
                            ' writers catch their own errors.
                            intCalItems += 1
                    End Select
                End If

                If (intItem Mod 100 = 0) Then
                    System.GC.Collect()
                End If
            Next

            QLOnProgressDlg(Sub()
                gdlgProgress.pbFolder.Value = gdlgProgress.pbFolder.Maximum
            End Sub)

            'write out close tag for calendar and then close the calendar XML file
            xtwXMLOutfile.WriteEndElement()
            ' NumberOfItems follows the closed Appointments element inside CalendarData.
            xtwXMLOutfile.WriteElementString("NumberOfItems", CStr(intCalItems))
            xtwXMLOutfile.WriteEndElement()

            xtwXMLOutfile.WriteEndDocument()

            'and do one last write before we're completely finished
            xtwXMLOutfile.Flush()

            'close file
            xtwXMLOutfile.Close()

ExitFunction:

        Catch
            ' On error the partly written file is flushed and closed where it stands, and the
            ' caller still moves on to the next folder.
            If Not xtwXMLOutfile Is Nothing Then
                xtwXMLOutfile.Flush()
                xtwXMLOutfile.Close()
            End If
            QLErrMsg()
        End Try

        QLTraceExit()

    End Function


    'Name: QLWriteXMLAppointmentItem
    'Function: this function will write the specified appointment to the XML file
    'Input: xmlwFile - pointer to appropriate XML file
    '       itmAppointment - appoinment to be written
    Public Function QLWriteXMLAppointmentItem(ByVal xmlwFile As XmlTextWriter, _
                                              ByVal itmAppointment As AppointmentItem, _
                                              ByVal strFolderPath As String) As Boolean
        Const THIS_FUNC_WRITES_TO_FILE As Boolean = True

        QLTraceEnter("QLWriteXMLAppointmentItem", THIS_FUNC_WRITES_TO_FILE)

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim blnStartTagIsWritten As Boolean = False
        Dim strTempItem As String
        Dim intMask As Integer

        QLWriteXMLAppointmentItem = False

        Try


            'determine the current bit mask based on what data has been visited
            'if select Calendar Data is visited, then use pending values
            'otherwise use current values
            If (gblnSelCalDataVisited = True) Then
                intMask = gdwPendingCalendarData
            Else
                intMask = gdwCalendarData
            End If

            'start the appointment
            xmlwFile.WriteStartElement("Appointment")
            blnStartTagIsWritten = True

            'write the ID and TimeStamp attributes
            xmlwFile.WriteAttributeString("ID", itmAppointment.EntryID)
            xmlwFile.WriteAttributeString("Timestamp", itmAppointment.LastModificationTime.ToString("s"))

            'write the folder path
            xmlwFile.WriteElementString("Folder", strFolderPath)

            'write basic info
            If (intMask And QL_CALDATA_START_TIME) <> 0 Then xmlwFile.WriteElementString("StartTime", itmAppointment.Start.ToString("s"))
            If (intMask And QL_CALDATA_SUBJECT) <> 0 Then xmlwFile.WriteElementString("Subject", itmAppointment.Subject)
            If (intMask And QL_CALDATA_LOCATION) <> 0 Then xmlwFile.WriteElementString("Location", itmAppointment.Location)
            ' EndTime carries only the time of day; the date comes from StartTime.
            If (intMask And QL_CALDATA_END_TIME) <> 0 Then xmlwFile.WriteElementString("EndTime", itmAppointment.End.ToString("HH:mm"))

            'write the more complex values
            If (intMask And QL_CALDATA_ORGANIZER) <> 0 Then xmlwFile.WriteElementString("Organizer", itmAppointment.Organizer)
            If (intMask And QL_CALDATA_REQ_ATTENDEES) <> 0 Then xmlwFile.WriteElementString("RequiredAttendees", itmAppointment.RequiredAttendees)
            If (intMask And QL_CALDATA_OPT_ATTENDEES) <> 0 Then xmlwFile.WriteElementString("OptionalAttendees", itmAppointment.OptionalAttendees)
            If (intMask And QL_CALDATA_RECURRING) <> 0 Then
                If itmAppointment.IsRecurring = True Then
                    xmlwFile.WriteElementString("Recurring", gstrTrue)
                Else
                    xmlwFile.WriteElementString("Recurring", gstrFalse)
                End If
            End If
            If (intMask And QL_CALDATA_BUSY_STATUS) <> 0 Then
                Select Case itmAppointment.BusyStatus
                    Case OlBusyStatus.olBusy
                        strTempItem = gstrBSBusy
                    Case OlBusyStatus.olFree
                        strTempItem = gstrBSFree
                    Case OlBusyStatus.olOutOfOffice
                        strTempItem = gstrBSOutOfOffice
                    Case OlBusyStatus.olTentative
                        strTempItem = gstrBSTentative
                    ' Any other OlBusyStatus value maps to gstrBSUnknown.
                    Case Else
                        strTempItem = gstrBSUnknown
                End Select
                xmlwFile.WriteElementString("BusyStatus", strTempItem)
            End If
            If (intMask And QL_CALDATA_BODY) <> 0 Then xmlwFile.WriteElementString("Body", itmAppointment.Body)

            'close the appointment
            xmlwFile.WriteEndElement()
            blnStartTagIsWritten = False

ExitFunction:

        Catch
            QLErrMsg()
            ' The open element is closed so the items that follow stay well-formed inside
            ' Appointments.
            If (blnStartTagIsWritten = True) Then
                'otherwise an end tag will be missing and the XML will be invalid
                xmlwFile.WriteEndElement()
            End If
        End Try

        QLTraceExit()

    End Function


    'Name: QLWriteXMLConflictingAppointmentItem
    'Function: this function will write the specified conflicting appointment to the XML file
    'Input: xmlwFile - pointer to appropriate XML file
    '       itmAppointment - appoinment to be written
    Public Function QLWriteXMLConflictingAppointmentItem(ByVal xmlwFile As XmlTextWriter, _
                                                         ByVal itmAppointment As Object, _
                                                         ByVal strFolderPath As String) As Boolean
        Const THIS_FUNC_WRITES_TO_FILE As Boolean = True

        QLTraceEnter("QLWriteXMLConflictingAppointmentItem", THIS_FUNC_WRITES_TO_FILE)

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim dteTempDate As Date
        Dim blnStartTagIsWritten As Boolean = False
        Dim intMask As Integer
        Dim strTempItem As String

        QLWriteXMLConflictingAppointmentItem = False

        Try
            'determine the current bit mask based on what data has been visited
            'if select Calendar Data is visited, then use pending values
            'otherwise use current values
            If (gblnSelCalDataVisited = True) Then
                intMask = gdwPendingCalendarData
            Else
                intMask = gdwCalendarData
            End If

            'start the appointment
            xmlwFile.WriteStartElement("Appointment")
            blnStartTagIsWritten = True


            'write the ID and TimeStamp attributes
            xmlwFile.WriteAttributeString("ID", gstrConflictingItem)
            xmlwFile.WriteAttributeString("Timestamp", gstrConflictingItem)

            'write the folder path
            xmlwFile.WriteElementString("Folder", strFolderPath)

            'write basic info
            If (intMask And QL_CALDATA_START_TIME) <> 0 Then
10:             dteTempDate = itmAppointment.Start
                ' The late-bound Start comes back as Object. It is assigned to a Date so that the
                ' "s" format can be applied.
                xmlwFile.WriteElementString("StartTime", dteTempDate.ToString("s"))
            End If
            If (intMask And QL_CALDATA_SUBJECT) <> 0 Then
20:             xmlwFile.WriteElementString("Subject", itmAppointment.Subject)
            End If
            If (intMask And QL_CALDATA_LOCATION) <> 0 Then
30:             xmlwFile.WriteElementString("Location", itmAppointment.Location)
            End If
            If (intMask And QL_CALDATA_END_TIME) <> 0 Then
                dteTempDate = itmAppointment.End
40:             xmlwFile.WriteElementString("EndTime", dteTempDate.ToString("HH:mm"))
            End If

            'write the more complex values
            If (intMask And QL_CALDATA_ORGANIZER) <> 0 Then
50:             xmlwFile.WriteElementString("Organizer", gstrConflictingItem)
            End If
            If (intMask And QL_CALDATA_REQ_ATTENDEES) <> 0 Then
60:             xmlwFile.WriteElementString("RequiredAttendees", gstrConflictingItem)
            End If
            If (intMask And QL_CALDATA_OPT_ATTENDEES) <> 0 Then
70:             xmlwFile.WriteElementString("OptionalAttendees", gstrConflictingItem)
            End If
            If (intMask And QL_CALDATA_RECURRING) <> 0 Then
80:             xmlwFile.WriteElementString("Recurring", gstrConflictingItem)
            End If
            If (intMask And QL_CALDATA_BUSY_STATUS) <> 0 Then
90:             Select Case itmAppointment.BusyStatus
                    Case OlBusyStatus.olBusy
                        strTempItem = gstrBSBusy
                    Case OlBusyStatus.olFree
                        strTempItem = gstrBSFree
                    Case OlBusyStatus.olOutOfOffice
                        strTempItem = gstrBSOutOfOffice
                    Case OlBusyStatus.olTentative
                        strTempItem = gstrBSTentative
                    Case Else
                        strTempItem = gstrBSUnknown
                End Select
                xmlwFile.WriteElementString("BusyStatus", strTempItem)
            End If
            If (intMask And QL_CALDATA_BODY) <> 0 Then
100:            xmlwFile.WriteElementString("Body", gstrConflictingItem)
            End If

            'close the appointment
            xmlwFile.WriteEndElement()
            blnStartTagIsWritten = False

ExitFunction:

        Catch
            QLErrMsg()
            If (blnStartTagIsWritten = True) Then
                'otherwise an end tag will be missing and the XML will be invalid
                xmlwFile.WriteEndElement()
            End If
        End Try

        QLTraceExit()

    End Function

    Public Function QLGatherContactsDataFromFolder(ByVal fldContacts As MAPIFolder, ByVal strXMLFileName As String)
        Dim xtwXMLOutfile As XmlTextWriter

        QLTraceEnter("QLGatherContactsDataFromFolder")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Try
            Dim itmFolderItems As Outlook.Items
            Dim idxCurrEntity As Integer
            Dim intContactItems As Integer = 0
            Dim intIndex As Integer
            Dim itmContactItem As Outlook.ContactItem
            Dim strMessage As String
            Dim obj As Object
            Dim rmStrings As ResourceManager = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())

            'if the folder is missing, then there is nothing to gather
            If fldContacts Is Nothing Then
                'do not write an XML file
                GoTo ExitFunction
            End If

            ' Items with an empty FullName are left out before counting, so indexes and log
            ' positions refer to this restricted, FileAs-sorted list.
            itmFolderItems = fldContacts.Items.Restrict("[FullName]<>''")
            itmFolderItems.Sort("[FileAs]")

            'set up the XMLOutfile object.  It will create the file, or overwrite
            'any existing file of the same name.
            xtwXMLOutfile = New XmlTextWriter(strXMLFileName, Nothing)
            xtwXMLOutfile.Formatting = Formatting.Indented

            'write the header
            xtwXMLOutfile.WriteStartDocument()
            xtwXMLOutfile.WriteStartElement("ContactData")
            xtwXMLOutfile.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            xtwXMLOutfile.WriteElementString("Folder", fldContacts.FolderPath)
            xtwXMLOutfile.WriteElementString("LastSaved", Now.ToString("s"))
            xtwXMLOutfile.WriteStartElement("Contacts")

            'write all contact data
            intIndex = itmFolderItems.Count
            ' The next line sets Value to 1, which would throw if Maximum were 0 for an empty
            ' folder. For example, a count of 0 gives Maximum 1.
            QLOnProgressDlg(Sub()
                gdlgProgress.pbFolder.Maximum = Math.Max(intIndex, 1)
                gdlgProgress.pbFolder.Value = 1
            End Sub)
            System.GC.Collect()

            For idxCurrEntity = 1 To intIndex
                QLOnProgressDlg(Sub()
                    gdlgProgress.pbFolder.PerformStep()
                    gdlgProgress.Refresh()
                End Sub)
                System.Threading.Thread.Sleep(0)

                itmContactItem = Nothing
                ' Outlook collections are indexed from 1 to Count.
                obj = itmFolderItems.Item(idxCurrEntity)
                'need to check to see if it is a contact or DL
                If TypeOf obj Is ContactItem Then
                    itmContactItem = CType(obj, Outlook.ContactItem)
                Else
                    ' Distribution lists are skipped silently: they are not counted, logged or
                    ' flagged.
                    If TypeOf obj Is DistListItem Then
                        'do nothing - skip them
                    Else
                        'something is wrong with the entire contacts folder
                        strMessage = rmStrings.GetString("QL_BAD_CONTACT")
                        strMessage = String.Format(strMessage, fldContacts.FolderPath, idxCurrEntity)
                        QLWriteLog(strMessage)

                        gblnGlobalErrorFlag = True
                    End If
                End If

                If Not itmContactItem Is Nothing Then
                    QLWriteXMLContactItem(xtwXMLOutfile, itmContactItem, fldContacts.FolderPath)
                    intContactItems = intContactItems + 1
                End If

                If (idxCurrEntity Mod 100 = 0) Then
                    System.GC.Collect()
                End If
            Next idxCurrEntity

            xtwXMLOutfile.WriteEndElement()
            xtwXMLOutfile.WriteElementString("NumberOfItems", CStr(intContactItems))
            xtwXMLOutfile.WriteEndElement()
            xtwXMLOutfile.WriteEndDocument()
            xtwXMLOutfile.Flush()
            xtwXMLOutfile.Close()

ExitFunction:

        Catch
            If Not xtwXMLOutfile Is Nothing Then
                xtwXMLOutfile.Flush()
                xtwXMLOutfile.Close()
            End If
            QLErrMsg()
        End Try

        QLTraceExit()

    End Function
    Public Function QLWriteXMLContactItem(ByVal xmlwFile As XmlTextWriter, ByVal itmContact As ContactItem, ByVal strFolderPath As String) As Boolean
        Const THIS_FUNC_WRITES_TO_FILE As Boolean = True

        QLTraceEnter("QLWriteXMLContactItem")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim intMask As Integer
        Dim blnStartTagIsWritten As Boolean = False

        QLWriteXMLContactItem = False

        Try

            'determine the current bit mask based on what data has been visited
            'if select Contacts Data is visited, then use pending values
            'otherwise use current values
            If (gblnSelConDataVisited = True) Then
                intMask = gdwPendingContactsData
            Else
                intMask = gdwContactsData
            End If

            'write an element for this contact
            xmlwFile.WriteStartElement("Contact")
            blnStartTagIsWritten = True

            'write the ID and TimeStamp attributes for the contact
            xmlwFile.WriteAttributeString("ID", itmContact.EntryID)
            ' This uses the default Date-to-String conversion, so its format follows the current
            ' culture, not the "s" format used for appointments and tasks.
            xmlwFile.WriteAttributeString("Timestamp", itmContact.LastModificationTime)

            'write the folder path
            xmlwFile.WriteElementString("Folder", strFolderPath)

            'write out the various fields of the contact
            If (intMask And QL_CONDATA_FULL_NAME) <> 0 Then
                ' Bit 1 writes both FullName and FileAs.
                xmlwFile.WriteElementString("FullName", itmContact.FullName)
                xmlwFile.WriteElementString("FileAs", itmContact.FileAs)
            End If
            If (intMask And QL_CONDATA_BUS_PHONE) <> 0 Then xmlwFile.WriteElementString("BusinessTelephoneNumber", itmContact.BusinessTelephoneNumber)
            ' Only the first e-mail address is written.
            If (intMask And QL_CONDATA_EMAIL) <> 0 Then xmlwFile.WriteElementString("EmailAddress", itmContact.Email1Address)
            If (intMask And QL_CONDATA_MOB_PHONE) <> 0 Then xmlwFile.WriteElementString("MobileTelephoneNumber", itmContact.MobileTelephoneNumber)
            If (intMask And QL_CONDATA_PAGER) <> 0 Then xmlwFile.WriteElementString("PagerNumber", itmContact.PagerNumber)
            If (intMask And QL_CONDATA_HOME_PHONE) <> 0 Then xmlwFile.WriteElementString("HomeTelephoneNumber", itmContact.HomeTelephoneNumber)
            If (intMask And QL_CONDATA_COMPANY) <> 0 Then xmlwFile.WriteElementString("CompanyName", itmContact.CompanyName)
            If (intMask And QL_CONDATA_BUS_ADDR) <> 0 Then xmlwFile.WriteElementString("BusinessAddress", itmContact.BusinessAddress)
            If (intMask And QL_CONDATA_BUS_FAX) <> 0 Then xmlwFile.WriteElementString("BusinessFaxNumber", itmContact.BusinessFaxNumber)
            If (intMask And QL_CONDATA_HOME_ADDR) <> 0 Then xmlwFile.WriteElementString("HomeAddress", itmContact.HomeAddress)
            If (intMask And QL_CONDATA_HOME_FAX) <> 0 Then xmlwFile.WriteElementString("HomeFaxNumber", itmContact.HomeFaxNumber)

            'close the contact
            xmlwFile.WriteEndElement()
            blnStartTagIsWritten = False

ExitFunction:

        Catch
            QLErrMsg()
            If (blnStartTagIsWritten = True) Then
                'otherwise an end tag will be missing and the XML will be invalid
                xmlwFile.WriteEndElement()
            End If
        End Try

        QLTraceExit()

    End Function

    Public Function QLGatherTasksDataFromFolder(ByVal fldTasks As MAPIFolder, ByVal strXMLFileName As String)
        QLTraceEnter("QLGatherTasksDataFromFolder")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim xtwXMLOutfile As XmlTextWriter

        Try
            Dim itmFolderItems As Outlook.Items
            Dim strRestrict As String
            Dim intIndex As Integer
            Dim idxCurrEntity As Integer
            Dim intTaskItems As Integer = 0
            Dim itmTaskItem As Outlook.TaskItem
            Dim strMessage As String
            Dim obj As Object
            Dim rmStrings As ResourceManager = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())
            Dim dteStartDate As Date
            Dim dteEndDate As Date
            Dim dteNullDate = CDate(Nothing)

            'if the folder is missing, then there is nothing to gather
            If fldTasks Is Nothing Then
                'do not write an XML file
                GoTo ExitFunction
            End If

            'set the start and end dates
            dteStartDate = DateAdd(DateInterval.Day, -gdwTasksDaysBefore, Today)
            dteEndDate = DateAdd(DateInterval.Day, gdwTasksDaysAfter, Today)

            strRestrict = "([DueDate] <> ""11/24/1965"")"
            itmFolderItems = fldTasks.Items.Restrict(strRestrict)
            ' The early exit further down relies on this ascending DueDate order. Changing the
            ' sort key breaks the window check.
            itmFolderItems.Sort("[DueDate]")

            'set up the XMLOutfile object.  It will create the file, or overwrite
            'any existing file of the same name.
            xtwXMLOutfile = New XmlTextWriter(strXMLFileName, Nothing)
            xtwXMLOutfile.Formatting = Formatting.Indented

            'write the header
            xtwXMLOutfile.WriteStartDocument()
            xtwXMLOutfile.WriteStartElement("TaskData")
            xtwXMLOutfile.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
            xtwXMLOutfile.WriteElementString("Folder", fldTasks.FolderPath)
            xtwXMLOutfile.WriteElementString("LastSaved", Now.ToString("s"))
            xtwXMLOutfile.WriteStartElement("Tasks")

            intIndex = itmFolderItems.Count
            ' Kept at least 1 for the same reason as in the contacts loop: Value is set to 1 next.
            QLOnProgressDlg(Sub()
                gdlgProgress.pbFolder.Maximum = Math.Max(intIndex, 1)
                gdlgProgress.pbFolder.Value = 1
            End Sub)
            System.GC.Collect()

            For idxCurrEntity = 1 To intIndex
                QLOnProgressDlg(Sub()
                    gdlgProgress.pbFolder.PerformStep()
                    gdlgProgress.Refresh()
                End Sub)
                System.Threading.Thread.Sleep(0)

                itmTaskItem = Nothing
                obj = itmFolderItems.Item(idxCurrEntity)
                If TypeOf obj Is TaskItem Then
                    itmTaskItem = CType(obj, Outlook.TaskItem)
                Else
                    strMessage = rmStrings.GetString("QL_BAD_TASK")
                    strMessage = String.Format(strMessage, fldTasks.FolderPath, idxCurrEntity)
                    QLWriteLog(strMessage)

                    gblnGlobalErrorFlag = True
                End If

                If Not itmTaskItem Is Nothing Then
                    ' The code treats this date as "no due date" (the writer emits gstrDDNone for
                    ' it). Such tasks are written without checking the date window.
                    If itmTaskItem.DueDate = CDate(NULL_DATE) Then
                        QLWriteXMLTaskItem(xtwXMLOutfile, itmTaskItem, fldTasks.FolderPath)
                        intTaskItems = intTaskItems + 1
                    Else
                        If itmTaskItem.DueDate > dteEndDate Then
                            ' Tasks are sorted by DueDate ascending, so the first task due after
                            ' the window ends the loop. Setting the index past intIndex makes the
                            ' For test fail after Next adds one. For example, with a window of 1
                            ' to 10 June and tasks due on the 5th, 8th, 12th and 15th, only the
                            ' first two are written.
                            idxCurrEntity = intIndex + 1
                            QLOnProgressDlg(Sub()
                                gdlgProgress.pbFolder.Value = gdlgProgress.pbFolder.Maximum
                            End Sub)
                        Else
                            If itmTaskItem.DueDate >= dteStartDate Then
                                QLWriteXMLTaskItem(xtwXMLOutfile, itmTaskItem, fldTasks.FolderPath)
                                intTaskItems = intTaskItems + 1
                            End If
                        End If
                    End If
                End If

                If (idxCurrEntity Mod 100 = 0) Then
                    System.GC.Collect()
                End If

            Next idxCurrEntity

            xtwXMLOutfile.WriteEndElement()
            xtwXMLOutfile.WriteElementString("NumberOfItems", CStr(intTaskItems))
            xtwXMLOutfile.WriteEndElement()
            xtwXMLOutfile.WriteEndDocument()
            xtwXMLOutfile.Flush()
            xtwXMLOutfile.Close()

ExitFunction:

        Catch
            If Not xtwXMLOutfile Is Nothing Then
                xtwXMLOutfile.Flush()
                xtwXMLOutfile.Close()
            End If
            QLErrMsg()
        End Try

        QLTraceExit()

    End Function

    'Name: QLWriteXMLTaskItem
    'Function: this function will write the specified task to the XML file
    'Input: xmlwFile - pointer to appropriate XML file
    '       itmTask - task to be written
    Public Function QLWriteXMLTaskItem(ByVal xmlwFile As XmlTextWriter, _
                                    ByVal itmTask As TaskItem, _
                                    ByVal strFolderPath As String) As Boolean

        Const THIS_FUNC_WRITES_TO_FILE As Boolean = True

        QLTraceEnter("QLWriteXMLTaskItem")

        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        Dim blnStartTagIsWritten As Boolean = False
        Dim strTempItem As String
        Dim strPrioritySort As String

        Dim intMask As Integer


        QLWriteXMLTaskItem = False

        Try

            'determine the current bit mask based on what data has been visited
            'if select Tasks Data is visited, then use pending values
            'otherwise use current values
            If (gblnSelTskDataVisited = True) Then
                intMask = gdwPendingTasksData
            Else
                intMask = gdwTasksData
            End If

            'start the task
            xmlwFile.WriteStartElement("Task")
            blnStartTagIsWritten = True

            'write the ID and TimeStamp attributes
            xmlwFile.WriteAttributeString("ID", itmTask.EntryID)
            xmlwFile.WriteAttributeString("Timestamp", itmTask.LastModificationTime.ToString("s"))

            'write the folder path
            xmlwFile.WriteElementString("Folder", strFolderPath)

            'write basic info
            If (intMask And QL_TSKDATA_SUBJECT) <> 0 Then xmlwFile.WriteElementString("Subject", itmTask.Subject)

            'process the DueDate
            If (intMask And QL_TSKDATA_DUE_DATE) <> 0 Then
                ' The same no-due-date value as in the gather loop; it is written as gstrDDNone
                ' instead of a date.
                If itmTask.DueDate = CDate(NULL_DATE) Then
                    xmlwFile.WriteElementString("DueDate", gstrDDNone)
                Else
                    ' DueDate is written as a date only, with no time.
                    xmlwFile.WriteElementString("DueDate", itmTask.DueDate.ToString("yyyy-MM-dd"))
                End If
            End If

            'process the status
            If (intMask And QL_TSKDATA_STATUS) <> 0 Then
                Select Case itmTask.Status
                    Case OlTaskStatus.olTaskComplete
                        strTempItem = gstrTSComplete
                    Case OlTaskStatus.olTaskDeferred
                        strTempItem = gstrTSDeferred
                    Case OlTaskStatus.olTaskInProgress
                        strTempItem = gstrTSInProgress
                    Case OlTaskStatus.olTaskNotStarted
                        strTempItem = gstrTSNotStarted
                    Case OlTaskStatus.olTaskWaiting
                        strTempItem = gstrTSWaiting
                    Case Else
                        strTempItem = gstrTSUnknown
                End Select
                xmlwFile.WriteElementString("Status", strTempItem)
            End If

            'and now the priority
            If (intMask And QL_TSKDATA_PRIORITY) <> 0 Then
                Select Case itmTask.Importance
                    Case OlImportance.olImportanceHigh
                        strTempItem = gstrISHigh
                        ' PrioritySort gives 1 for high, 2 for normal and 3 for low, so an
                        ' ascending sort puts high first. The Else branch leaves it Nothing, which
                        ' is written as an empty element.
                        strPrioritySort = "1"
                    Case OlImportance.olImportanceNormal
                        strTempItem = gstrISNormal
                        strPrioritySort = "2"
                    Case OlImportance.olImportanceLow
                        strTempItem = gstrISLow
                        strPrioritySort = "3"
                    Case Else
                        strTempItem = gstrISUnknown
                End Select
                xmlwFile.WriteElementString("Priority", strTempItem)
                xmlwFile.WriteElementString("PrioritySort", strPrioritySort)
            End If

            'write the body
            If (intMask And QL_TSKDATA_BODY) <> 0 Then xmlwFile.WriteElementString("Body", itmTask.Body)

            'close the task
            xmlwFile.WriteEndElement()
            blnStartTagIsWritten = False

ExitFunction:

        Catch

            'there was an error writing the item.  
            QLErrMsg()
            If (blnStartTagIsWritten = True) Then
                'otherwise an end tag will be missing and the XML will be invalid
                xmlwFile.WriteEndElement()
            End If

        End Try

        QLTraceExit()

    End Function


    'Name: QLWaitForGather
    'Function: Wait for Gather to complete
    'Input:
    Public Sub QLWaitForGather()
        Const THIS_PROC_WRITES_TO_FILE As Boolean = True

        QLTraceEnter("QLWaitForGather")

        Try
            Dim rmStrings As ResourceManager = New ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())
            Dim strMessage As String

            ' Blocks until the gather thread ends, so the error flag read next is final for this
            ' run.
            gthrGatherThread.Join()

            If gblnGlobalErrorFlag = True Then
                ' The flag is cleared here after reporting, not at the start of a gather, so this
                ' is the only place it is reset.
                gblnGlobalErrorFlag = False

                If gblnGatherAborted = False Then
                    strMessage = rmStrings.GetString("QL_ERROR_VIEW_LOG")
                    Dim result As MsgBoxResult
                    ' MsgBoxSetForeground brings the box to the front, since this thread has no
                    ' owner window. Yes opens the log.
                    result = MsgBox(strMessage, MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, ("QuickLook"))

                    'if yes button was pushed
                    If result = MsgBoxResult.Yes Then
                        QLViewLog()
                    End If
                End If

            Else

                'at least warn the user of a success
                If gblnGatherAborted = False Then
                    strMessage = rmStrings.GetString("QL_GATHER_SUCCESSFUL")
                    ' The success box is application-modal; the error box above is not.
                    MsgBox(strMessage, MsgBoxStyle.ApplicationModal + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information, ("QuickLook"))
                End If
            End If

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub
End Module
