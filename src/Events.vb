' Keeps XML snapshots of calendar, contact and task items up to date as Outlook items are added or
' changed. QLSetAllEventHandlers waits for any running gather thread, clears the per-type slots,
' then looks up each configured folder by its stored ID and keeps that folder's Items collection
' in the next of twenty numbered global slots for its type. The add handlers write the new item to
' a fresh numbered temp XML file, call the type's merge routine and sort the merged file with an
' XSL stylesheet into Calendar.XML, Contacts.XML or Tasks.XML. The change handlers instead rebuild
' that snapshot, replacing the element whose ID attribute matches the item's EntryID, and sort it
' back over the original. Add and change handlers end in QLWriteXML with one type flag set, and
' each one waits for a live gather thread before writing anything; settings bits, day windows,
' counters, directories and the Outlook namespace are shared through module-level globals.
Imports Microsoft.Office
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports System
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Resources
Imports System.Reflection
Imports System.IO

Module Events
    '* Procedure : QLSetAllEventHandlers
    '* Purpose   : This subroutine will make sure all event handlers are updated
    '* Inputs    : (none)
    '* Outputs   : (none)
    '* Called by : QLStartup
    '****************************************************************************************
    Public Sub QLSetAllEventHandlers()
        ' Each public routine here opens with QLTraceEnter and ends with QLTraceExit after its Try
        ' block, so the exit is traced on both the normal path and the error path.
        Call QLTraceEnter("QLSetAllEventHandlers")

        Try
            ' first check to see if the thread is running.  If so, sit around until it's finished
            If gthrGatherThread IsNot Nothing Then
                ' Join has no timeout and blocks this caller until the gather thread ends, so the
                ' slots below are not cleared and refilled while that thread is alive.
                If gthrGatherThread.IsAlive = True Then
                    gthrGatherThread.Join()
                End If
            End If

            ' Clearing must come first because it resets each per-type counter to zero. Without it
            ' the counters would carry on from the previous run, the earlier slots would keep
            ' their old collections, and once twenty folders in total had been counted every
            ' further folder would fall into the overflow branch.
            Call QLClearAllEventHandlers()
            ' Types run in the fixed order 1 calendar, 2 contacts, 3 tasks. The Boolean each call
            ' returns is ignored here, and a folder that fails inside a call is only logged there.
            Call QLSetAllEventHandlersByType(1)
            Call QLSetAllEventHandlersByType(2)
            Call QLSetAllEventHandlersByType(3)
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLSetAllEventHandlersByType
    '* Purpose   : This routine will setup event handlers on all folders
    '* Inputs    : intFolderType - 1 Calendar, 2 Contacts, 3 Tasks
    '* Outputs   : blnRet - TRUE or FALSE depending on the success of the function.
    '* Called by : QLSetAllEventHandlers
    '* Includes  : Globals.gnsOutlookNamespace
    '****************************************************************************************
    Public Function QLSetAllEventHandlersByType(ByVal intFolderType As Integer) As Boolean
        ' astrFolders and astrIDs are parallel arrays: the entry at index i of astrFolders is the
        ' display name used in the failure message for the ID at the same index.
        Dim astrFolders() As String
        Dim astrIDs() As String
        Dim fldWork As MAPIFolder
        Dim strID As String
        Dim strOLS As String
        Dim strID1 As String
        Dim strID2 As String
        Dim intPos As Integer
        Dim i As Integer
        Dim strErrString As String
        Dim rmanStrings As ResourceManager
        ' Stays True unless something outside the per-folder Try throws; a single folder that
        ' cannot be opened or hooked does not change it.
        Dim blnRet As Boolean = True

        Call QLTraceEnter("QLSetAllEventHandlersByType")

        Try
            ' The type number picks which pair of global lists is read; the same number is
            ' switched on again inside the loop to pick the slot routine.
            Select Case intFolderType
                Case 1          ' Calendar
                    ' When the visited flag is True, the pending calendar lists replace the
                    ' current ones as the source of folders. Contacts and tasks make the same
                    ' choice with their own flags below.
                    If gblnSelCalFoldersVisited = True Then
                        astrFolders = gastrPendingCalendarFolders
                        astrIDs = gastrPendingCalendarFolderIDs
                    Else
                        astrFolders = gastrCalendarFolders
                        astrIDs = gastrCalendarFolderIDs
                    End If
                Case 2          ' Contacts
                    If gblnSelConFoldersVisited = True Then
                        astrFolders = gastrPendingContactsFolders
                        astrIDs = gastrPendingContactsFolderIDs
                    Else
                        astrFolders = gastrContactsFolders
                        astrIDs = gastrContactsFolderIDs
                    End If
                Case 3          ' Tasks
                    If gblnSelTskFoldersVisited = True Then
                        astrFolders = gastrPendingTasksFolders
                        astrIDs = gastrPendingTasksFolderIDs
                    Else
                        astrFolders = gastrTasksFolders
                        astrIDs = gastrTasksFolderIDs
                    End If
                Case Else
                    ' An unknown type leaves the Try before the loop, so nothing is hooked and the
                    ' function still returns True.
                    Exit Try
            End Select

            ' The bounds come from the array itself. An empty array, whose upper bound is below
            ' its lower bound, runs no iterations. An array that was never assigned throws here,
            ' and the outer Catch reports it and returns False.
            For i = astrIDs.GetLowerBound(0) To astrIDs.GetUpperBound(0)

                strID = astrIDs(i)  ' Get the next ID
                ' Each ID holds two parts joined by a backslash: the text before the first
                ' backslash becomes the folder entry ID and the rest becomes the store ID. For
                ' "AB\CDE", intPos is 2, strID1 is "AB" and strID2 is Substring(3, 6-2-1) = "CDE".
                ' These lines sit outside the inner Try, so an ID with no backslash goes to the
                ' outer Catch and the remaining folders are skipped.
                intPos = strID.IndexOf("\")
                strID1 = strID.Substring(0, intPos)
                strID2 = strID.Substring(intPos + 1, (strID.Length - intPos - 1))

                Try
                    ' GetFolderFromID takes the folder entry ID first and the store ID second. If
                    ' the lookup or the slot routine throws, the inner Catch handles it just
                    ' below.
                    fldWork = gnsOutlookNamespace.GetFolderFromID(strID1, strID2)

                    ' Switching on the type again lets one loop serve all three kinds of folder.
                    Select Case intFolderType
                        Case 1      ' Calendar
                            Call QLSetCalendarEventHandler(fldWork)

                        Case 2      ' Contacts
                            Call QLSetContactsEventHandler(fldWork)

                        Case 3      ' Tasks
                            Call QLSetTasksEventHandler(fldWork)

                    End Select
                Catch
                    ' A failure for one folder is logged with the name at the same index in
                    ' astrFolders, and the global error flag is raised. The loop then goes on to
                    ' the next ID and blnRet stays True.
                    rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())
                    strOLS = rmanStrings.GetString("QL_FOLDER_NOT_AVAILABLE_FOR_EVENTS")
                    strErrString = String.Format(strOLS, astrFolders(i))
                    Call QLWriteLog(strErrString)
                    gblnGlobalErrorFlag = True
                End Try

            Next
        Catch
            ' Only errors outside the per-folder handler reach this point; after reporting, the
            ' function returns False.
            Call QLErrMsg()
            blnRet = False
        End Try

        Call QLTraceExit()
        Return blnRet
    End Function

    '* Procedure : QLClearAllEventHandlers
    '* Purpose   : This SUB destroys all event handlers
    '* Inputs    : None
    '* Outputs   : (none)
    '* Called by : QLSetAllEventHandlers
    '****************************************************************************************
    Public Function QLClearAllEventHandlers()
        ' Clears the slots of all three types in turn; the set routine calls this before filling
        ' them again.
        Call QLTraceEnter("QLClearAllEventHandlers")

        Try
            ' Each ByType call catches its own errors, so a problem while clearing one type does
            ' not stop the other two from being cleared.
            Call QLClearAllEventHandlersByType(1)
            Call QLClearAllEventHandlersByType(2)
            Call QLClearAllEventHandlersByType(3)
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Function

    '* Procedure : QLClearAllEventHandlersByType
    '* Purpose   : This SUB destroys all event handlers of one folder type
    '* Inputs    : intFolderType - 1 Calendar, 2 Contacts, 3 Tasks
    '* Outputs   : (none)
    '* Called by : QLClearAllEventHandlers
    '****************************************************************************************
    Public Function QLClearAllEventHandlersByType(ByVal intFolderType As Integer)
        ' Resets one type's slot counter and empties its twenty Items slots; a type number outside
        ' 1 to 3 matches no case and changes nothing.
        Call QLTraceEnter("QLClearAllEventHandlersByType")

        Try
            Select Case intFolderType
                Case 1          ' Calendar
                    ' With the counter back at zero, the next QLSetCalendarEventHandler call
                    ' starts again at slot 1. Setting each slot to Nothing drops this module's
                    ' reference to the old folder's Items collection.
                    gintCalendarFolderHandlerCount = 0
                    gcolCalendarItems1 = Nothing
                    gcolCalendarItems2 = Nothing
                    gcolCalendarItems3 = Nothing
                    gcolCalendarItems4 = Nothing
                    gcolCalendarItems5 = Nothing
                    gcolCalendarItems6 = Nothing
                    gcolCalendarItems7 = Nothing
                    gcolCalendarItems8 = Nothing
                    gcolCalendarItems9 = Nothing
                    gcolCalendarItems10 = Nothing
                    gcolCalendarItems11 = Nothing
                    gcolCalendarItems12 = Nothing
                    gcolCalendarItems13 = Nothing
                    gcolCalendarItems14 = Nothing
                    gcolCalendarItems15 = Nothing
                    gcolCalendarItems16 = Nothing
                    gcolCalendarItems17 = Nothing
                    gcolCalendarItems18 = Nothing
                    gcolCalendarItems19 = Nothing
                    gcolCalendarItems20 = Nothing
                Case 2          ' Contacts
                    ' Same reset for contacts: the counter goes back to zero so slot numbering
                    ' restarts at 1, and all twenty stored collections are released.
                    gintContactsFolderHandlerCount = 0
                    gcolContactsItems1 = Nothing
                    gcolContactsItems2 = Nothing
                    gcolContactsItems3 = Nothing
                    gcolContactsItems4 = Nothing
                    gcolContactsItems5 = Nothing
                    gcolContactsItems6 = Nothing
                    gcolContactsItems7 = Nothing
                    gcolContactsItems8 = Nothing
                    gcolContactsItems9 = Nothing
                    gcolContactsItems10 = Nothing
                    gcolContactsItems11 = Nothing
                    gcolContactsItems12 = Nothing
                    gcolContactsItems13 = Nothing
                    gcolContactsItems14 = Nothing
                    gcolContactsItems15 = Nothing
                    gcolContactsItems16 = Nothing
                    gcolContactsItems17 = Nothing
                    gcolContactsItems18 = Nothing
                    gcolContactsItems19 = Nothing
                    gcolContactsItems20 = Nothing
                Case 3          ' Tasks
                    ' Same reset for tasks: the counter goes back to zero and all twenty task
                    ' slots are emptied.
                    gintTasksFolderHandlerCount = 0
                    gcolTasksItems1 = Nothing
                    gcolTasksItems2 = Nothing
                    gcolTasksItems3 = Nothing
                    gcolTasksItems4 = Nothing
                    gcolTasksItems5 = Nothing
                    gcolTasksItems6 = Nothing
                    gcolTasksItems7 = Nothing
                    gcolTasksItems8 = Nothing
                    gcolTasksItems9 = Nothing
                    gcolTasksItems10 = Nothing
                    gcolTasksItems11 = Nothing
                    gcolTasksItems12 = Nothing
                    gcolTasksItems13 = Nothing
                    gcolTasksItems14 = Nothing
                    gcolTasksItems15 = Nothing
                    gcolTasksItems16 = Nothing
                    gcolTasksItems17 = Nothing
                    gcolTasksItems18 = Nothing
                    gcolTasksItems19 = Nothing
                    gcolTasksItems20 = Nothing
            End Select
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Function

    '* Procedure : QLSetCalendarEventHandler
    '* Purpose   : This procedure sets an event handler for the Outlook folder
    '*             passed to it.
    '* Inputs    : fldFolder - The MAPIFolder to which the event handler is applied
    '* Outputs   : (none)
    '* Called by : QLSetAllEventHandlersByType
    '****************************************************************************************
    Public Function QLSetCalendarEventHandler(ByVal fldFolder As MAPIFolder)
        Dim blnLocalFunctionError As Boolean
        Dim strErrString As String
        Dim rmanStrings As ResourceManager

        ' default to true and turn off when we run into an error
        Const blnLocalFunctionSuccess As Boolean = True

        blnLocalFunctionError = True
        Call QLTraceEnter("QLSetCalendarEventHandler")

        Try
            ' The counter is raised before the Select, so it both counts the calendar folders
            ' hooked since the last clear and picks this folder's slot. For example, the third
            ' calendar folder lands in gcolCalendarItems3.
            gintCalendarFolderHandlerCount = gintCalendarFolderHandlerCount + 1

            Select Case gintCalendarFolderHandlerCount
                Case 1
                    ' Only the folder's Items collection is kept. Storing it in a module-level
                    ' slot holds the reference until the clear routine sets the slot back to
                    ' Nothing.
                    gcolCalendarItems1 = fldFolder.Items
                Case 2
                    gcolCalendarItems2 = fldFolder.Items
                Case 3
                    gcolCalendarItems3 = fldFolder.Items
                Case 4
                    gcolCalendarItems4 = fldFolder.Items
                Case 5
                    gcolCalendarItems5 = fldFolder.Items
                Case 6
                    gcolCalendarItems6 = fldFolder.Items
                Case 7
                    gcolCalendarItems7 = fldFolder.Items
                Case 8
                    gcolCalendarItems8 = fldFolder.Items
                Case 9
                    gcolCalendarItems9 = fldFolder.Items
                Case 10
                    gcolCalendarItems10 = fldFolder.Items
                Case 11
                    gcolCalendarItems11 = fldFolder.Items
                Case 12
                    gcolCalendarItems12 = fldFolder.Items
                Case 13
                    gcolCalendarItems13 = fldFolder.Items
                Case 14
                    gcolCalendarItems14 = fldFolder.Items
                Case 15
                    gcolCalendarItems15 = fldFolder.Items
                Case 16
                    gcolCalendarItems16 = fldFolder.Items
                Case 17
                    gcolCalendarItems17 = fldFolder.Items
                Case 18
                    gcolCalendarItems18 = fldFolder.Items
                Case 19
                    gcolCalendarItems19 = fldFolder.Items
                Case 20
                    gcolCalendarItems20 = fldFolder.Items
                ' From the twenty-first folder on, no slot is left: the folder's path is logged
                ' with the no-more-handlers message and the folder is skipped. The counter still
                ' rises, so every later calendar folder also lands here until the next clear.
                Case Else
                    blnLocalFunctionError = False
                    rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())
                    strErrString = rmanStrings.GetString("QL_NO_MORE_EVENT_HANDLERS")
                    strErrString = String.Format(strErrString, fldFolder.FolderPath)
                    Call QLWriteLog(strErrString)
            End Select

            If blnLocalFunctionError = blnLocalFunctionSuccess Then
            End If
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Function

    '* Procedure : QLSetContactsEventHandler
    '* Purpose   : This procedure sets an event handler for the Outlook folder
    '*             passed to it.
    '* Inputs    : fldFolder - The MAPIFolder to which the event handler is applied
    '* Outputs   : (none)
    '* Called by : QLSetAllEventHandlersByType
    '****************************************************************************************
    Public Function QLSetContactsEventHandler(ByVal fldFolder As MAPIFolder)
        Dim blnLocalFunctionError As Boolean
        Dim strErrString As String
        Dim rmanStrings As ResourceManager

        ' default to true and turn off when we run into an error
        Const blnLocalFunctionSuccess As Boolean = True

        blnLocalFunctionError = True
        Call QLTraceEnter("QLSetContactsEventHandler")

        Try
            ' Contacts use their own counter, so slot numbers here do not depend on how many
            ' calendar folders were hooked. For example, the first contacts folder goes to
            ' gcolContactsItems1 even after five calendar folders.
            gintContactsFolderHandlerCount = gintContactsFolderHandlerCount + 1

            Select Case gintContactsFolderHandlerCount
                Case 1
                    gcolContactsItems1 = fldFolder.Items
                Case 2
                    gcolContactsItems2 = fldFolder.Items
                Case 3
                    gcolContactsItems3 = fldFolder.Items
                Case 4
                    gcolContactsItems4 = fldFolder.Items
                Case 5
                    gcolContactsItems5 = fldFolder.Items
                Case 6
                    gcolContactsItems6 = fldFolder.Items
                Case 7
                    gcolContactsItems7 = fldFolder.Items
                Case 8
                    gcolContactsItems8 = fldFolder.Items
                Case 9
                    gcolContactsItems9 = fldFolder.Items
                Case 10
                    gcolContactsItems10 = fldFolder.Items
                Case 11
                    gcolContactsItems11 = fldFolder.Items
                Case 12
                    gcolContactsItems12 = fldFolder.Items
                Case 13
                    gcolContactsItems13 = fldFolder.Items
                Case 14
                    gcolContactsItems14 = fldFolder.Items
                Case 15
                    gcolContactsItems15 = fldFolder.Items
                Case 16
                    gcolContactsItems16 = fldFolder.Items
                Case 17
                    gcolContactsItems17 = fldFolder.Items
                Case 18
                    gcolContactsItems18 = fldFolder.Items
                Case 19
                    gcolContactsItems19 = fldFolder.Items
                Case 20
                    gcolContactsItems20 = fldFolder.Items
                ' A twenty-first contacts folder is logged by its path and left without a slot.
                ' Later contacts folders keep landing here until the counter is cleared.
                Case Else
                    blnLocalFunctionError = False
                    rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())
                    strErrString = rmanStrings.GetString("QL_NO_MORE_EVENT_HANDLERS")
                    strErrString = String.Format(strErrString, fldFolder.FolderPath)
                    Call QLWriteLog(strErrString)
            End Select

            If blnLocalFunctionError = blnLocalFunctionSuccess Then
            End If
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Function

    '* Procedure : QLSetTasksEventHandler
    '* Purpose   : This procedure sets an event handler for the Outlook folder
    '*             passed to it.
    '* Inputs    : fldFolder - The MAPIFolder to which the event handler is applied
    '* Outputs   : (none)
    '* Called by : QLSetAllEventHandlersByType
    '****************************************************************************************
    Public Function QLSetTasksEventHandler(ByVal fldFolder As MAPIFolder)
        Dim blnLocalFunctionError As Boolean
        Dim strErrString As String
        Dim rmanStrings As ResourceManager

        ' default to true and turn off when we run into an error
        Const blnLocalFunctionSuccess As Boolean = True

        blnLocalFunctionError = True
        Call QLTraceEnter("QLSetTasksEventHandler")

        Try
            ' The task counter works the same way: the nth task folder since the last clear goes
            ' into slot n for n from 1 to 20.
            gintTasksFolderHandlerCount = gintTasksFolderHandlerCount + 1

            Select Case gintTasksFolderHandlerCount
                Case 1
                    gcolTasksItems1 = fldFolder.Items
                Case 2
                    gcolTasksItems2 = fldFolder.Items
                Case 3
                    gcolTasksItems3 = fldFolder.Items
                Case 4
                    gcolTasksItems4 = fldFolder.Items
                Case 5
                    gcolTasksItems5 = fldFolder.Items
                Case 6
                    gcolTasksItems6 = fldFolder.Items
                Case 7
                    gcolTasksItems7 = fldFolder.Items
                Case 8
                    gcolTasksItems8 = fldFolder.Items
                Case 9
                    gcolTasksItems9 = fldFolder.Items
                Case 10
                    gcolTasksItems10 = fldFolder.Items
                Case 11
                    gcolTasksItems11 = fldFolder.Items
                Case 12
                    gcolTasksItems12 = fldFolder.Items
                Case 13
                    gcolTasksItems13 = fldFolder.Items
                Case 14
                    gcolTasksItems14 = fldFolder.Items
                Case 15
                    gcolTasksItems15 = fldFolder.Items
                Case 16
                    gcolTasksItems16 = fldFolder.Items
                Case 17
                    gcolTasksItems17 = fldFolder.Items
                Case 18
                    gcolTasksItems18 = fldFolder.Items
                Case 19
                    gcolTasksItems19 = fldFolder.Items
                Case 20
                    gcolTasksItems20 = fldFolder.Items
                ' Past twenty task folders, the folder's path is logged with the no-more-handlers
                ' message and nothing is stored.
                Case Else
                    blnLocalFunctionError = False
                    rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())
                    strErrString = rmanStrings.GetString("QL_NO_MORE_EVENT_HANDLERS")
                    strErrString = String.Format(strErrString, fldFolder.FolderPath)
                    Call QLWriteLog(strErrString)
            End Select

            If blnLocalFunctionError = blnLocalFunctionSuccess Then
            End If
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Function

    '* Procedure : QLHandleCalItemAddEvent
    '* Purpose   : This procedure does the heavy lifting for adds
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLAppointmentItem, Merge.QLMergeCalendarXML, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleCalItemAddEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleCalItemAddEvent")

        ' The writer is declared outside the Try so the Catch can close it if an error occurs
        ' after the temp file was opened.
        Dim xwXML As XmlTextWriter = Nothing

        Try
            Dim dEndDate As Date
            Dim dStartDate As Date
            Dim apSource As AppointmentItem
            Dim rmanStrings As ResourceManager
            Dim strMsg As String
            Dim strOLS As String
            Dim strTempCal As String
            Dim trnXform As New XslTransform

            ' Message texts are loaded by key from the string resources embedded in the executing
            ' assembly.
            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            ' Items of any other type are ignored without a log entry.
            If TypeOf objItem Is AppointmentItem Then
                ' The settings test below needs both the PIM bit and the calendar bit. Its first
                ' part is a Boolean; in the And with the masked calendar bits, True acts as -1, so
                ' the result is nonzero only when both bits are set.
                apSource = CType(objItem, AppointmentItem)

                ' add if enabled
                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_CALENDAR_ENABLED)) Then
                    ' Today is midnight, so the window runs from midnight gdwCalendarDaysBefore
                    ' days ago up to the midnight that ends the day gdwCalendarDaysAfter days
                    ' ahead. With 7 before and 14 after, an item starting at 09:00 fourteen days
                    ' out is inside, and one at 00:00 fifteen days out is outside.
                    dStartDate = DateAdd(DateInterval.Day, (0 - gdwCalendarDaysBefore), Today)
                    dEndDate = DateAdd(DateInterval.Day, gdwCalendarDaysAfter + 1, Today)
                    ' Only the start time is tested, against an inclusive lower bound and an
                    ' exclusive upper bound. An appointment that starts before the window but runs
                    ' into it is therefore left out.
                    If apSource.Start >= dStartDate And apSource.Start < dEndDate Then
                        If gthrGatherThread IsNot Nothing Then
                            ' If the gather thread is still alive, the user is told to wait. Once
                            ' the message box is closed, Join blocks until the thread ends, so the
                            ' files below are not written while it runs.
                            If gthrGatherThread.IsAlive = True Then
                                strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                                MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                                gthrGatherThread.Join()
                            End If
                        End If

                        ' The log line names the appointment by its Subject, filled into the
                        ' resource text through String.Format.
                        strOLS = rmanStrings.GetString("QL_ADDING_NEW_CAL_ITEM")
                        strMsg = String.Format(strOLS, apSource.Subject)
                        Call QLWriteLog(strMsg)
                        ' The counter is raised first so each add gets a new temp file name. If
                        ' the counter stood at 4, this item goes to Cal5.XML and the earlier temp
                        ' files are not overwritten.
                        gintCalCounter = gintCalCounter + 1
                        strTempCal = gstrTempSyviTorDir & "\Cal" & gintCalCounter.ToString & ".XML"
                        ' With a Nothing encoding, the writer produces UTF-8 and leaves the
                        ' encoding attribute out of the XML declaration. A file of the same name
                        ' is overwritten.
                        xwXML = New XmlTextWriter(strTempCal, Nothing)
                        xwXML.Formatting = Formatting.Indented
                        xwXML.WriteStartDocument()

                        ' First write the CalendarData element:
                        xwXML.WriteStartElement("CalendarData")

                        ' Write out the User and Folder
                        xwXML.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                        ' Parent is late bound, so FolderPath is read at run time and CStr turns
                        ' it into the element's string value. The same path is passed to the item
                        ' writer below.
                        xwXML.WriteElementString("Folder", CStr(apSource.Parent.FolderPath))
                        ' The "s" format gives the sortable pattern: date and time joined by T,
                        ' with no time zone.
                        xwXML.WriteElementString("LastSaved", Now.ToString("s"))

                        ' Next write the Appointments element:
                        xwXML.WriteStartElement("Appointments")
                        ' The appointment element is written by QLWriteXMLAppointmentItem, which
                        ' the change handler also calls, so added and changed items share one
                        ' element layout.
                        Call QLWriteXMLAppointmentItem(xwXML, apSource, CStr(apSource.Parent.FolderPath))
                        xwXML.WriteEndElement()

                        ' End the CalendarData element:
                        xwXML.WriteEndElement()

                        ' End the document:
                        xwXML.WriteEndDocument()
                        xwXML.Flush()
                        ' Flush and Close must finish before the merge, so the whole temp file is
                        ' on disk and this writer no longer holds it open.
                        xwXML.Close()

                        ' Now let's merge!
                        Call QLMergeCalendarXML()

                        ' sort it!
                        trnXform.Load(gstrQLHomeDir & "\XSL\CalSort.xsl")
                        ' The sort reads CalMerge.XML and writes Calendar.XML, the same snapshot
                        ' the change handler opens.
                        trnXform.Transform(gstrTempSyviTorDir & "\CalMerge.XML", gstrTempSyviTorDir & "\Calendar.XML")

                        ' randomize
                        Call QLWriteXML(gblnUseEncryption, True, False, False)
                    End If
                End If
            End If
        Catch
            Call QLErrMsg()
            ' Any failure ends here, whether it comes from writing, merging, loading the
            ' stylesheet or the final write. Closing the writer releases the temp file if the
            ' error happened while it was open.
            If Not xwXML Is Nothing Then xwXML.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleConItemAddEvent
    '* Purpose   : This procedure does the heavy lifting for adds
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLContactItem, Merge.QLMergeContactsXML, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleConItemAddEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleConItemAddEvent")

        ' Declared before the Try so the Catch can still close the temp file after a failure.
        Dim xwXML As XmlTextWriter = Nothing

        Try
            Dim coSource As ContactItem
            Dim rmanStrings As ResourceManager
            Dim strMsg As String
            Dim strOLS As String
            Dim strTempCon As String
            Dim trnXform As New XslTransform

            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            ' Non-contact items fall through silently; the settings test that follows needs both
            ' the PIM bit and the contacts bit.
            If TypeOf objItem Is ContactItem Then
                coSource = CType(objItem, ContactItem)

                ' add if enabled
                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_CONTACTS_ENABLED)) Then
                    ' Contacts have no date window, so every ContactItem passes once the settings
                    ' bits allow it. The wait for the gather thread works the same way as for
                    ' appointments.
                    If gthrGatherThread IsNot Nothing Then
                        If gthrGatherThread.IsAlive = True Then
                            strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                            MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                            gthrGatherThread.Join()
                        End If
                    End If

                    strOLS = rmanStrings.GetString("QL_ADDING_NEW_CON_ITEM")
                    ' Contacts are logged by FullName rather than Subject.
                    strMsg = String.Format(strOLS, coSource.FullName)
                    Call QLWriteLog(strMsg)
                    ' Calendar, contact and task counters are separate, so contact file numbers
                    ' run on their own. For example, after Con2.XML comes Con3.XML whatever the
                    ' calendar count is.
                    gintConCounter = gintConCounter + 1
                    strTempCon = gstrTempSyviTorDir & "\Con" & gintConCounter.ToString & ".XML"
                    ' Opens the temp contact file as UTF-8 without an encoding attribute,
                    ' replacing any file of the same name.
                    xwXML = New XmlTextWriter(strTempCon, Nothing)
                    xwXML.Formatting = Formatting.Indented
                    xwXML.WriteStartDocument()

                    ' First write the ContactData element:
                    xwXML.WriteStartElement("ContactData")

                    ' Write out the User and Folder
                    xwXML.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                    ' The parent folder path is read late bound and converted with CStr, as in the
                    ' calendar handler.
                    xwXML.WriteElementString("Folder", CStr(coSource.Parent.FolderPath))
                    xwXML.WriteElementString("LastSaved", Now.ToString("s"))

                    ' Next write the Contacts element:
                    xwXML.WriteStartElement("Contacts")
                    ' QLWriteXMLContactItem writes the Contact element; the contact change handler
                    ' uses the same writer.
                    Call QLWriteXMLContactItem(xwXML, coSource, CStr(coSource.Parent.FolderPath))
                    xwXML.WriteEndElement()

                    ' End the ContactData element:
                    xwXML.WriteEndElement()

                    ' End the document:
                    xwXML.WriteEndDocument()
                    xwXML.Flush()
                    ' The temp file must be closed before QLMergeContactsXML runs.
                    xwXML.Close()

                    ' Now let's merge!
                    Call QLMergeContactsXML()

                    ' sort it!
                    trnXform.Load(gstrQLHomeDir & "\XSL\ConSort.xsl")
                    ' Sorts ConMerge.XML into Contacts.XML, which is the file the contact change
                    ' handler loads next.
                    trnXform.Transform(gstrTempSyviTorDir & "\ConMerge.XML", gstrTempSyviTorDir & "\Contacts.XML")

                    ' randomize
                    Call QLWriteXML(gblnUseEncryption, False, True, False)
                End If
            End If
        Catch
            Call QLErrMsg()
            ' Releases the temp contact file if the error came while it was still open.
            If Not xwXML Is Nothing Then xwXML.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleTskItemAddEvent
    '* Purpose   : This procedure does the heavy lifting for adds
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLTaskItem, Merge.QLMergeTasksXML, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleTskItemAddEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleTskItemAddEvent")

        ' Declared outside the Try so the Catch can close the temp task file on failure.
        Dim xwXML As XmlTextWriter = Nothing

        Try
            Dim dEndDate As Date
            Dim dStartDate As Date
            Dim tkSource As TaskItem
            Dim rmanStrings As ResourceManager
            Dim strMsg As String
            Dim strOLS As String
            Dim strTempTsk As String
            Dim trnXform As New XslTransform

            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            ' Only TaskItem objects are handled; the settings test that follows needs both the PIM
            ' bit and the tasks bit.
            If TypeOf objItem Is TaskItem Then
                tkSource = CType(objItem, TaskItem)

                ' add if enabled
                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_TASKS_ENABLED)) Then
                    ' The task window is counted in whole days from today's midnight. With 3 days
                    ' before and 7 after, it runs from midnight three days back to midnight seven
                    ' days ahead, and both ends count.
                    dStartDate = DateAdd(DateInterval.Day, (0 - gdwTasksDaysBefore), Today)
                    ' There is no +1 here, unlike the calendar window, so the end is the midnight
                    ' that starts the last day. A due time later than that midnight on the same
                    ' day fails the test.
                    dEndDate = DateAdd(DateInterval.Day, gdwTasksDaysAfter, Today)
                    ' A due date equal to the NULL_DATE constant passes no matter where the window
                    ' lies. Or and And here evaluate both of their sides.
                    If tkSource.DueDate = CDate(NULL_DATE) Or (tkSource.DueDate >= dStartDate And tkSource.DueDate <= dEndDate) Then
                        If gthrGatherThread IsNot Nothing Then
                            ' The wait for the gather thread works the same way as in the other
                            ' add handlers: a message box first, then Join.
                            If gthrGatherThread.IsAlive = True Then
                                strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                                MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                                gthrGatherThread.Join()
                            End If
                        End If

                        strOLS = rmanStrings.GetString("QL_ADDING_NEW_TSK_ITEM")
                        strMsg = String.Format(strOLS, tkSource.Subject)
                        Call QLWriteLog(strMsg)

                        ' Task temp files are numbered by their own counter. For example, if it
                        ' stood at 1, this item goes to Tsk2.XML.
                        gintTskCounter = gintTskCounter + 1
                        strTempTsk = gstrTempSyviTorDir & "\Tsk" & gintTskCounter.ToString & ".XML"
                        ' Creates or overwrites the temp task file, writing UTF-8 with no encoding
                        ' attribute.
                        xwXML = New XmlTextWriter(strTempTsk, Nothing)
                        xwXML.Formatting = Formatting.Indented
                        xwXML.WriteStartDocument()

                        ' First write the TaskData element:
                        xwXML.WriteStartElement("TaskData")

                        ' Write out the User and Folder
                        xwXML.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                        ' The folder path is read late bound and passed on to the task writer as
                        ' well.
                        xwXML.WriteElementString("Folder", CStr(tkSource.Parent.FolderPath))
                        xwXML.WriteElementString("LastSaved", Now.ToString("s"))

                        ' Next write the Tasks element:
                        xwXML.WriteStartElement("Tasks")
                        ' QLWriteXMLTaskItem writes the Task element; the task change handler uses
                        ' the same call.
                        Call QLWriteXMLTaskItem(xwXML, tkSource, CStr(tkSource.Parent.FolderPath))
                        xwXML.WriteEndElement()

                        ' End the TaskData element:
                        xwXML.WriteEndElement()

                        ' End the document:
                        xwXML.WriteEndDocument()
                        xwXML.Flush()
                        ' The file must be complete and closed before QLMergeTasksXML runs.
                        xwXML.Close()

                        ' Now let's merge!
                        Call QLMergeTasksXML()

                        ' Let's sort it
                        trnXform.Load(gstrQLHomeDir & "\XSL\TskSort.xsl")
                        ' TskMerge.XML is sorted into Tasks.XML, which the task change handler
                        ' reads.
                        trnXform.Transform(gstrTempSyviTorDir & "\TskMerge.XML", gstrTempSyviTorDir & "\Tasks.XML")

                        ' randomize
                        Call QLWriteXML(gblnUseEncryption, False, False, True)
                    End If
                End If
            End If
        Catch
            Call QLErrMsg()
            ' Releases the temp task file if the error occurred while it was open.
            If Not xwXML Is Nothing Then xwXML.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleCalItemChangeEvent
    '* Purpose   : This procedure does the heavy lifting for changes
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLAppointmentItem, Merge.QLWriteCalBrowserLabels, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleCalItemChangeEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleCalItemChangeEvent")

        Dim xwWriter As XmlTextWriter = Nothing

        Try
            Dim blnFound As Boolean
            Dim blnReadStatus As Boolean
            Dim dEndDate As Date
            Dim dStartDate As Date
            Dim apSource As AppointmentItem
            Dim xnReader As XmlNodeReader
            Dim rmanStrings As ResourceManager
            Dim strCalOutXML As String
            Dim strID As String
            Dim strMsg As String
            Dim strReadValue As String
            Dim strOLS As String
            Dim strCalXML As String
            ' xdDoc holds the whole current snapshot in memory, while the rebuilt file is streamed
            ' out through the writer.
            Dim xdDoc As New XmlDocument
            xnReader = Nothing
            Dim trnXform As New XslTransform

            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            ' Non-appointment items are ignored; the next test needs both the PIM and calendar
            ' settings bits, the same as the add handler.
            If TypeOf objItem Is AppointmentItem Then
                apSource = CType(objItem, AppointmentItem)

                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_CALENDAR_ENABLED)) Then
                    ' The window matches the add handler's. The item's new start is tested, so a
                    ' change that moves an appointment out of the window leaves Calendar.XML as it
                    ' was.
                    dStartDate = DateAdd(DateInterval.Day, (0 - gdwCalendarDaysBefore), Today)
                    dEndDate = DateAdd(DateInterval.Day, gdwCalendarDaysAfter + 1, Today)
                    If apSource.Start >= dStartDate And apSource.Start < dEndDate Then
                        If gthrGatherThread IsNot Nothing Then
                            ' The same wait as in the add handler, a message box and then Join, so
                            ' the snapshot is not read while the gather thread is alive.
                            If gthrGatherThread.IsAlive = True Then
                                strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                                MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                                gthrGatherThread.Join()
                            End If
                        End If

                        strOLS = rmanStrings.GetString("QL_UPDATING_CAL_ITEM")
                        strMsg = String.Format(strOLS, apSource.Subject)
                        Call QLWriteLog(strMsg)
                        ' The snapshot is read from Calendar.XML and the rebuilt copy is written
                        ' to CalNew.XML; the sort at the end writes the result back over
                        ' Calendar.XML.
                        strCalXML = gstrTempSyviTorDir & "\Calendar.XML"
                        strCalOutXML = gstrTempSyviTorDir & "\CalNew.XML"
                        ' Any existing CalNew.XML is overwritten by this writer.
                        xwWriter = New XmlTextWriter(strCalOutXML, Nothing)
                        xwWriter.Formatting = Formatting.Indented
                        xwWriter.WriteStartDocument()

                        ' First write the CalendarData element:
                        xwWriter.WriteStartElement("CalendarData")

                        ' Write out the User
                        xwWriter.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                        ' No Folder element is written at this level, only User, LastSaved and
                        ' then the labels.
                        xwWriter.WriteElementString("LastSaved", Now.ToString("s"))

                        ' Next write out the labels
                        Call QLWriteCalBrowserLabels(xwWriter)

                        ' Every copied or rewritten appointment goes under this single element,
                        ' whatever element held it in the old file.
                        xwWriter.WriteStartElement("Appointments")
                        ' With no resolver set, Load does not fetch any external DTD or entity the
                        ' file may point to.
                        xdDoc.XmlResolver = Nothing
                        xdDoc.Load(strCalXML)
                        ' XmlNodeReader walks the loaded tree node by node in document order, as a
                        ' forward-only reader.
                        xnReader = New XmlNodeReader(xdDoc)
                        blnFound = False
                        ' The first Read moves onto the first node; a False result at any point
                        ' ends the loop.
                        blnReadStatus = xnReader.Read()
                        ' Loop thru the original file looking for a change
                        Do While blnReadStatus
                            ' Go thru elements only for now
                            If xnReader.NodeType = XmlNodeType.Element Then
                                ' if it's an Appointment, check for our ID
                                If xnReader.Name = "Appointment" Then
                                    ' Matching is done by comparing the ID attribute with the
                                    ' item's EntryID.
                                    strID = xnReader.GetAttribute("ID")
                                    If strID = apSource.EntryID Then

                                        ' found it - update it
                                        Call QLWriteXMLAppointmentItem(xwWriter, apSource, CStr(apSource.Parent.FolderPath))

                                        blnFound = True
                                        ' Read steps into the old element instead of past it. Its
                                        ' descendants reach only the Read branches below unless
                                        ' one of them is itself an Appointment element, so the old
                                        ' copy is left out of the new file.
                                        blnReadStatus = xnReader.Read()
                                    Else
                                        ' ReadOuterXml returns the whole element as text and moves
                                        ' the reader past its end tag, so this branch needs no
                                        ' Read of its own. For example, with three appointments
                                        ' where the second matches, the first and third are copied
                                        ' raw and the second is rewritten in between them.
                                        strReadValue = xnReader.ReadOuterXml()
                                        xwWriter.WriteRaw(strReadValue)
                                    End If
                                Else
                                    ' Other elements, such as the old root and its header
                                    ' elements, are stepped into but not copied, so only
                                    ' Appointment elements reach the new file.
                                    blnReadStatus = xnReader.Read()
                                End If
                            Else
                                ' Non-element nodes such as text, whitespace, end tags and the
                                ' declaration are skipped.
                                blnReadStatus = xnReader.Read()
                            End If
                        Loop

                        ' If no Appointment matched, CalNew.XML is later deleted and Calendar.XML
                        ' stays untouched, so a changed appointment not already in the snapshot is
                        ' not added here.
                        xnReader.Close()
                        xwWriter.WriteEndElement() ' Appointments

                        ' close up shop
                        xwWriter.WriteEndElement() ' CalendarData
                        xwWriter.WriteEndDocument()
                        xwWriter.Flush()
                        ' The writer must be closed before the transform reads CalNew.XML.
                        xwWriter.Close()

                        ' At this point we have a new file.  If no change was made, kill it, otherwise,
                        ' go thru the mergy stuff
                        If blnFound = True Then
                            ' Let's sort the new file, and write it out
                            trnXform.Load(gstrQLHomeDir & "\XSL\CalSort.xsl")
                            ' The sorted output replaces Calendar.XML. CalNew.XML stays on disk
                            ' and is overwritten by the next change.
                            trnXform.Transform(strCalOutXML, strCalXML)

                            ' and randomize
                            Call QLWriteXML(gblnUseEncryption, True, False, False)
                        Else
                            ' delete the calnew.xml file
                            File.Delete(strCalOutXML)
                        End If
                    End If
                End If
            End If
        Catch
            ' Errors from loading, reading, sorting or the final write all end here.
            Call QLErrMsg()
            ' An error after CalNew.XML was opened would otherwise leave it open, and the next
            ' change could not create it again.
            If Not xwWriter Is Nothing Then xwWriter.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleConItemChangeEvent
    '* Purpose   : This procedure does the heavy lifting for changes
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLContactItem, Merge.QLWriteConBrowserLabels, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleConItemChangeEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleConItemChangeEvent")

        ' Declared before the Try so the Catch can close ConNew.XML on failure.
        Dim xwWriter As XmlTextWriter = Nothing

        Try
            ' There is no found flag among these locals; see the sort step below.
            Dim blnReadStatus As Boolean
            Dim coSource As ContactItem
            Dim xnReader As XmlNodeReader
            Dim rmanStrings As ResourceManager
            Dim strConOutXML As String
            Dim strID As String
            Dim strMsg As String
            Dim strReadValue As String
            Dim strOLS As String
            Dim strConXML As String
            Dim xdDoc As New XmlDocument
            xnReader = Nothing
            Dim trnXform As New XslTransform

            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            ' Only ContactItem objects are handled, and only when both the PIM and contacts bits
            ' are set; there is no date window.
            If TypeOf objItem Is ContactItem Then
                coSource = CType(objItem, ContactItem)

                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_CONTACTS_ENABLED)) Then
                    If gthrGatherThread IsNot Nothing Then
                        ' As in the other handlers, a live gather thread is waited for after the
                        ' user is told.
                        If gthrGatherThread.IsAlive = True Then
                            strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                            MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                            gthrGatherThread.Join()
                        End If
                    End If

                    strOLS = rmanStrings.GetString("QL_UPDATING_CON_ITEM")
                    strMsg = String.Format(strOLS, coSource.FullName)
                    Call QLWriteLog(strMsg)
                    ' Contacts.XML is the source and ConNew.XML the rebuilt copy, which is later
                    ' sorted back over Contacts.XML.
                    strConXML = gstrTempSyviTorDir & "\Contacts.XML"
                    strConOutXML = gstrTempSyviTorDir & "\ConNew.XML"
                    ' Any existing ConNew.XML is overwritten.
                    xwWriter = New XmlTextWriter(strConOutXML, Nothing)
                    xwWriter.Formatting = Formatting.Indented
                    xwWriter.WriteStartDocument()

                    ' First write the ContactData element:
                    xwWriter.WriteStartElement("ContactData")

                    ' Write out the User
                    xwWriter.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                    xwWriter.WriteElementString("LastSaved", Now.ToString("s"))

                    ' Write out the labels
                    Call QLWriteConBrowserLabels(xwWriter)

                    ' All Contact elements, copied or rewritten, go under this one element.
                    xwWriter.WriteStartElement("Contacts")
                    ' Loading without a resolver keeps external DTDs or entities from being
                    ' fetched.
                    xdDoc.XmlResolver = Nothing
                    xdDoc.Load(strConXML)
                    xnReader = New XmlNodeReader(xdDoc)
                    ' The loop below has the same shape as the calendar one, keyed on Contact
                    ' elements.
                    blnReadStatus = xnReader.Read()
                    ' Loop thru the original file looking for a change
                    Do While blnReadStatus
                        ' Go thru elements only for now
                        If xnReader.NodeType = XmlNodeType.Element Then
                            ' if it's a Contact, check for our ID
                            If xnReader.Name = "Contact" Then
                                ' A Contact matches when its ID attribute equals the item's
                                ' EntryID.
                                strID = xnReader.GetAttribute("ID")
                                If strID = coSource.EntryID Then

                                    ' found it - update it
                                    Call QLWriteXMLContactItem(xwWriter, coSource, CStr(coSource.Parent.FolderPath))

                                    ' Read steps into the old matched element, so its contents are
                                    ' skipped rather than copied; the freshly written element
                                    ' takes its place.
                                    blnReadStatus = xnReader.Read()
                                Else
                                    ' ReadOuterXml copies an unmatched Contact whole and already
                                    ' moves the reader past it.
                                    strReadValue = xnReader.ReadOuterXml()
                                    xwWriter.WriteRaw(strReadValue)
                                End If
                            Else
                                ' Elements other than Contact are entered but not written out.
                                blnReadStatus = xnReader.Read()
                            End If
                        Else
                            ' Text, whitespace and end tags are passed over.
                            blnReadStatus = xnReader.Read()
                        End If
                    Loop

                    xnReader.Close()
                    xwWriter.WriteEndElement() ' Contacts

                    ' close up shop
                    xwWriter.WriteEndElement() ' ContactData
                    xwWriter.WriteEndDocument()
                    xwWriter.Flush()
                    ' The output file must be closed before the XSL transform reads it.
                    xwWriter.Close()

                    ' Let's sort the new file, and write it out
                    trnXform.Load(gstrQLHomeDir & "\XSL\ConSort.xsl")
                    ' There is no found check here: ConNew.XML is sorted over Contacts.XML on
                    ' every change event that gets this far. When no Contact matched, the snapshot
                    ' is rewritten with the same contacts and a fresh header.
                    trnXform.Transform(strConOutXML, strConXML)

                    ' and randomize
                    Call QLWriteXML(gblnUseEncryption, False, True, False)
                End If
            End If
        Catch
            ' On any failure, the writer is closed so ConNew.XML is released.
            Call QLErrMsg()
            If Not xwWriter Is Nothing Then xwWriter.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleTskItemChangeEvent
    '* Purpose   : This procedure does the heavy lifting for changes
    '* Inputs    : objItem - the item in question
    '* Outputs   : (none)
    '* Calls     : Gather.QLWriteXMLTaskItem, Merge.QLWriteTskBrowserLabels, Write.QLWriteXML
    '****************************************************************************************
    Public Sub QLHandleTskItemChangeEvent(ByVal objItem As Object)
        Call QLTraceEnter("QLHandleTskItemChangeEvent")

        ' Declared outside the Try so the Catch can release TskNew.XML.
        Dim xwWriter As XmlTextWriter = Nothing

        Try
            Dim blnFound As Boolean
            Dim blnReadStatus As Boolean
            Dim dEndDate As Date
            Dim dStartDate As Date
            Dim tkSource As TaskItem
            Dim xnReader As XmlNodeReader
            Dim rmanStrings As ResourceManager
            Dim strTskOutXML As String
            Dim strID As String
            Dim strMsg As String
            Dim strReadValue As String
            Dim strOLS As String
            Dim strTskXML As String
            Dim xdDoc As New XmlDocument
            xnReader = Nothing
            Dim trnXform As New XslTransform

            rmanStrings = New ResourceManager("SyviTor.Strings", Assembly.GetExecutingAssembly())

            If TypeOf objItem Is TaskItem Then
                ' Non-task items were already filtered out; the next test needs both the PIM and
                ' tasks settings bits.
                tkSource = CType(objItem, TaskItem)
                If (((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And (gdwSettings And QL_SETTINGS_TASKS_ENABLED)) Then
                    ' The task window is the same as in the task add handler: from today's
                    ' midnight minus the before days to today's midnight plus the after days, both
                    ' ends inclusive.
                    dStartDate = DateAdd(DateInterval.Day, (0 - gdwTasksDaysBefore), Today)
                    dEndDate = DateAdd(DateInterval.Day, gdwTasksDaysAfter, Today)
                    ' A due date equal to NULL_DATE passes regardless of the window; the new due
                    ' date is what gets tested.
                    If tkSource.DueDate = CDate(NULL_DATE) Or (tkSource.DueDate >= dStartDate And tkSource.DueDate <= dEndDate) Then
                        If gthrGatherThread IsNot Nothing Then
                            ' Waits for a live gather thread after showing the wait message.
                            If gthrGatherThread.IsAlive = True Then
                                strMsg = rmanStrings.GetString("QL_WAIT_FOR_GATHER")
                                MsgBox(strMsg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                                gthrGatherThread.Join()
                            End If
                        End If

                        strOLS = rmanStrings.GetString("QL_UPDATING_TSK_ITEM")
                        strMsg = String.Format(strOLS, tkSource.Subject)
                        Call QLWriteLog(strMsg)
                        ' Tasks.XML is read and TskNew.XML is written; on a match, the sort writes
                        ' the result back over Tasks.XML.
                        strTskXML = gstrTempSyviTorDir & "\Tasks.XML"
                        strTskOutXML = gstrTempSyviTorDir & "\TskNew.XML"
                        ' Any existing TskNew.XML is overwritten.
                        xwWriter = New XmlTextWriter(strTskOutXML, Nothing)
                        xwWriter.Formatting = Formatting.Indented
                        xwWriter.WriteStartDocument()

                        ' First write the TaskData element:
                        xwWriter.WriteStartElement("TaskData")

                        ' Write out the User
                        xwWriter.WriteElementString("User", gnsOutlookNamespace.CurrentUser.Name)
                        ' Only User and LastSaved are written here, followed by the task labels.
                        xwWriter.WriteElementString("LastSaved", Now.ToString("s"))

                        ' Write out the labels
                        Call QLWriteTskBrowserLabels(xwWriter)

                        ' Every task kept or rewritten goes under this single element.
                        xwWriter.WriteStartElement("Tasks")
                        ' With no resolver, loading Tasks.XML fetches no external DTD or entity.
                        xdDoc.XmlResolver = Nothing
                        xdDoc.Load(strTskXML)
                        xnReader = New XmlNodeReader(xdDoc)
                        ' blnFound records whether any Task element had the changed item's ID,
                        ' which decides between sorting and deleting below.
                        blnFound = False
                        blnReadStatus = xnReader.Read()
                        ' Loop thru the original file looking for a change
                        Do While blnReadStatus
                            ' Go thru elements only for now
                            If xnReader.NodeType = XmlNodeType.Element Then
                                ' if it's a Task, check for our ID
                                If xnReader.Name = "Task" Then
                                    ' A Task matches when its ID attribute equals the item's
                                    ' EntryID.
                                    strID = xnReader.GetAttribute("ID")
                                    If strID = tkSource.EntryID Then

                                        ' found it - update it
                                        Call QLWriteXMLTaskItem(xwWriter, tkSource, CStr(tkSource.Parent.FolderPath))

                                        blnFound = True
                                        ' Read moves into the old matched element, so its children
                                        ' are skipped rather than copied.
                                        blnReadStatus = xnReader.Read()
                                    Else
                                        ' ReadOuterXml copies the unmatched Task whole and leaves
                                        ' the reader past its end.
                                        strReadValue = xnReader.ReadOuterXml()
                                        xwWriter.WriteRaw(strReadValue)
                                    End If
                                Else
                                    ' Other elements are entered but not copied, so only Task
                                    ' elements reach the new file.
                                    blnReadStatus = xnReader.Read()
                                End If
                            Else
                                ' Nodes that are not elements are skipped one Read at a time.
                                blnReadStatus = xnReader.Read()
                            End If
                        Loop

                        ' The whole document has been walked; closing the reader here comes before
                        ' the remaining end tags are written.
                        xnReader.Close()
                        xwWriter.WriteEndElement() ' Tasks

                        ' close up shop
                        xwWriter.WriteEndElement() ' TaskData
                        xwWriter.WriteEndDocument()
                        xwWriter.Flush()
                        ' The writer must be closed before the transform reads TskNew.XML.
                        xwWriter.Close()

                        ' At this point we have a new file.  If no change was made, kill it, otherwise,
                        ' go thru the mergy stuff
                        If blnFound = True Then
                            ' Let's sort the new file, and write it out
                            trnXform.Load(gstrQLHomeDir & "\XSL\TskSort.xsl")
                            ' The sorted tasks replace Tasks.XML; TskNew.XML stays until the next
                            ' change overwrites it.
                            trnXform.Transform(strTskOutXML, strTskXML)

                            ' and randomize
                            Call QLWriteXML(gblnUseEncryption, False, False, True)
                        Else
                            ' No Task matched, so the rebuilt copy is discarded and Tasks.XML
                            ' stays as it was; a changed task not already in the snapshot is not
                            ' added here.
                            File.Delete(strTskOutXML)
                        End If
                    End If
                End If
            End If
        Catch
            ' On failure, the writer is closed so TskNew.XML is released.
            Call QLErrMsg()
            If Not xwWriter Is Nothing Then xwWriter.Close()
        End Try

        Call QLTraceExit()
    End Sub

    '* Procedure : QLHandleItemRemoveEvent
    '* Purpose   : Placeholder for removes
    '* Inputs    : (none)
    '* Outputs   : (none)
    '* Calls     : (none)
    '* Note      : Not implemented
    '****************************************************************************************
    Public Sub QLHandleItemRemoveEvent()

        ' Only the trace calls run here; no snapshot file is read or written when an item is
        ' removed.
        Call QLTraceEnter("QLHandleItemRemoveEvent")

        Try
        Catch
            Call QLErrMsg()
        End Try

        Call QLTraceExit()
    End Sub

End Module
