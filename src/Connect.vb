Option Explicit On 

Imports Microsoft.Office.Core
Imports Extensibility
Imports System.Runtime.InteropServices
Imports System.Resources
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Microsoft.Office
Imports Microsoft.Office.Interop.Outlook

'*******************************************************************************
'*
'* Description:     This class is the start-up module for the IXVEVO QuickLook
'*                  Outlook data agent.  It contains event-handlers that
'*                  are called at Outlook start-up and other stages.
'*
'*******************************************************************************

<GuidAttribute("47BB4BE8-5335-46D7-805C-41573FE284F0"), ProgIdAttribute("SyviTor.Connect")> _
Public Class Connect
    Implements IDTExtensibility2

    '*
    '* Declaration of variables
    '*

    Private applicationObject As Object
    Private addInInstance As Object

    '*
    '* Description:     This event is called when Outlook is started.
    '*
    '* Inputs:          application: Outlook Application object
    '*                  connectMode: Identifier of mode Outlook started in
    '*                  addInInst:   COM add-in instance of add-in
    '*                  custom:      Array of additional information
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub OnConnection( _
                             ByVal application As Object, _
                             ByVal connectMode As Extensibility.ext_ConnectMode, _
                             ByVal addInInst As Object, _
                             ByRef custom As System.Array _
                           ) Implements Extensibility.IDTExtensibility2.OnConnection

        Dim rmResourceManager As ResourceManager
        Dim rkQLRegistryKey As RegistryKey
        Dim strRegistryPath As String
        Dim strLogMessage As String

        '*
        '* Instantiate resource manager
        '*

        rmResourceManager = New ResourceManager( _
                                                 "SyviTor.Strings", _
                                                 Assembly.GetExecutingAssembly() _
                                               )
        Try

            '*
            '* Read QuickLook trace switch value from local machine registry
            '* hive and set trace level.
            '*

            strRegistryPath = "Software\CYNOTRO\QuickLook"

            ' This opens the machine-wide key read-only. If the key is missing, OpenSubKey
            ' returns Nothing, the next line throws into the Catch, and setup stops before any
            ' Outlook object is stored.
            rkQLRegistryKey = Registry.LocalMachine.OpenSubKey(strRegistryPath)

            ' The registry value is converted implicitly. A missing or unconvertible
            ' TraceSwitch value ends OnConnection here, just like a missing key.
            gQLTraceSwitch.Level = rkQLRegistryKey.GetValue("TraceSwitch")
            rkQLRegistryKey.Close()

            ' Tracing starts only after the level is set, so this entry is filtered by the
            ' configured level. QLTraceExit in the Finally still runs if the failure happens
            ' before this point.
            QLTraceEnter("OnConnection")

            '*
            '* Get home directory for IXVEVO QuickLook
            '*

            gstrQLHomeDir = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & _
                            "\CYNOTRO\QuickLook"

            '*
            '* Get string from resource and log message that QuickLook started
            '*

            strLogMessage = rmResourceManager.GetString("QL_STARTING_WITH_OUTLOOK")

            QLWriteLog(strLogMessage)

            '*
            '* Check whether CU value exists in Registry for current user
            '*

            QLCheckRegistryForCurrentUser()

            '*
            '* Initialize module-level variables
            '*

            golOutlookApp = application
            ' The namespace must be assigned before QLPresetDefaultFolderLists below, which
            ' reads every default folder through gnsOutlookNamespace.
            gnsOutlookNamespace = golOutlookApp.GetNamespace("MAPI")

            '*
            '* Find Explorer object of Outlook user interface
            '*

            golExplorers = golOutlookApp.Explorers
            ' ActiveExplorer is Nothing when Outlook starts without a visible window. In that
            ' case the toolbar lookup in QLAddCommandBarButton throws and no button is added.
            golExplorer = golOutlookApp.ActiveExplorer

            gblnStarted = True

            ' These counters and flags are module-level and outlive a disconnect, so they are
            ' reset on every connection.
            gintCalendarFolderHandlerCount = 0
            gintContactsFolderHandlerCount = 0
            gintTasksFolderHandlerCount = 0

            gintCalCounter = 0
            gintConCounter = 0
            gintTskCounter = 0

            gblnGlobalErrorFlag = False

            gblnRunUnInitHandler = False

            '*
            '* Set value of Registry entries pointing to Outlook default
            '* folders (Mailbox).
            '*

            QLPresetDefaultFolderLists()

            '*
            '* Get QuickLook settings from Registry
            '*

            QLGetRegistrySettings()

            '*
            '* Assign directory paths to global variables
            '*

            gstrTempSyviTorDir = gstrQLHomeDir & "\XML"
            ' Derived from the home directory. With ProgramFiles "C:\Program Files" this gives
            ' "C:\Program Files\CYNOTRO\QuickLook\XMLSave".
            gstrTempSyviTorDirSave = gstrQLHomeDir & "\XMLSave"

            '*
            '* Assign strings to global variables
            '*

            QLGetBrowserLabelsAndMiscStrings()

        Catch
            ' This single Catch covers every step above. A failure skips all later steps, so
            ' the settings, folder defaults and labels stay unset for this session.
            QLErrMsg()
        Finally
            QLTraceExit()
        End Try

    End Sub

    '*
    '* Description:     This event is called when COM add-ins are updated.
    '*
    '* Inputs:          custom: Array of additional information
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub OnAddInsUpdate( _
                               ByRef custom As System.Array _
                             ) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

        QLTraceEnter("OnAddInsUpdate")

        Try

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '*
    '* Description:     This event is called when Outlook has finished determining
    '*                  which COM add-ins to load. This is less than or equal
    '*                  to the number of COM add-ins that requested to be loaded
    '*                  at startup.
    '*
    '* Inputs:          custom: Array of additional information
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub OnStartupComplete( _
                                  ByRef custom As System.Array _
                                ) Implements Extensibility.IDTExtensibility2.OnStartupComplete

        Dim osdSynchronizeStartDelegate As ThreadStart

        QLTraceEnter("OnStartupComplete")

        ' Bit 1 of gdwSettings enables the agent, and the mask 48 selects the mode. For
        ' example, 17 (1+16) starts gathering and sets event handlers, 33 (1+32) only gathers,
        ' and 49 or 1 does neither, because the masked value is 48 or 0.
        Try

            '*
            '* Call subroutine to add button to Outlook CommandBar
            '*

            QLAddCommandBarButton()

            '*
            '* Check if IXVEVO QuickLook is enabled
            '*

            If ((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And _
               ((gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_STARTUP Or _
                (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS) Then

                '*
                '* Set progress indicator display flag
                '*

                gblnShowProgress = True

                '*
                '* Start data gathering thread
                '*

                osdSynchronizeStartDelegate = New ThreadStart( _
                                                               AddressOf QLStartGatherThreads _
                                                             )

                ' New threads are foreground by default, so this thread is not abandoned when
                ' the caller returns.
                gthrGatherAndProgressThread = New Thread(osdSynchronizeStartDelegate)

                gthrGatherAndProgressThread.Start()

            End If

            '*
            '* Check if IXVEVO QuickLook is enabled and if events is selected
            '*

            If ((gdwSettings And QL_SETTINGS_PIM_ENABLED) = QL_SETTINGS_PIM_ENABLED) And _
               ((gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS) Then
                ' Handlers are attached only for mode 16. This happens after the gather thread
                ' has started and before the Join below, so both may run at once.
                QLSetAllEventHandlers()
            End If

            '*
            '* Wait for data gathering thread to exit
            '*

            If Not (gthrGatherAndProgressThread Is Nothing) Then
                ' Join blocks the thread that called OnStartupComplete until gathering ends,
                ' so this method does not return before the data is gathered. A thread left
                ' from an earlier start returns from Join at once if it has already finished.
                gthrGatherAndProgressThread.Join()
            End If

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '*
    '* Description:     This event is called when Outlook begins shutting down.
    '*
    '* Inputs:          custom: Array of additional information
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub OnBeginShutdown( _
                                ByRef custom As System.Array _
                              ) Implements Extensibility.IDTExtensibility2.OnBeginShutdown

        Dim blnThreadIsAlive As Boolean = True
        Dim rmResourceManager As ResourceManager
        Dim strMessage As String
        Dim strTitle As String

        QLTraceEnter("OnBeginShutdown")

        Try

            ' This checks gthrGatherThread, not gthrGatherAndProgressThread started in
            ' OnStartupComplete. If that thread was never assigned, shutdown gives no warning.
            If Not (gthrGatherThread Is Nothing) Then

                blnThreadIsAlive = gthrGatherThread.IsAlive

                If (blnThreadIsAlive = True) Then

                    ' Me.GetType().Assembly is this add-in's assembly, the same one
                    ' GetExecutingAssembly returns in OnConnection.
                    rmResourceManager = New ResourceManager( _
                                        "SyviTor.Strings", _
                                        Me.GetType().Assembly _
                                        )

                    strMessage = rmResourceManager.GetString("QL_COLLECTION_NOT_FINISHED")
                    strTitle = rmResourceManager.GetString("QL_SET_TITLE")

                    '*
                    '* Signal that gathering was aborted
                    '*

                    gblnGatherAborted = True

                    ' MsgBox is modal and holds up shutdown until it is dismissed.
                    ' gblnGatherAborted is already raised before the box appears.
                    MsgBox(strMessage, MsgBoxStyle.Exclamation, strTitle)

                End If

            End If


        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '*
    '* Description:     This event is called when the COM add-in is being
    '*                  unloaded.
    '*
    '* Inputs:          RemoveMode: Identifier of disconnect type
    '*                  custom:     Array of additional information
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub OnDisconnection( _
                                ByVal RemoveMode As Extensibility.ext_DisconnectMode, _
                                ByRef custom As System.Array _
                              ) Implements Extensibility.IDTExtensibility2.OnDisconnection

        QLTraceEnter("OnDisconnection")

        Try

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '*
    '* Description:     This subroutine sets the Registry strings that point
    '*                  to folders in Outlook.
    '*
    '* Inputs:          None.
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub QLPresetDefaultFolderLists()

        ' The HKCU key must already exist. Otherwise OpenSubKey returns Nothing, GetValue
        ' throws into the Catch, and nothing is written.
        Dim rkCURegistryKey As RegistryKey
        Dim intDefaultsSet As Integer
        ' These are one-element String arrays, so SetValue stores each entry as a multi-string
        ' value rather than a plain string.
        Dim strDefaultCalendarFolderPath(0) As String
        Dim strDefaultContactsFolderPath(0) As String
        Dim strDefaultTasksFolderPath(0) As String
        Dim strDefaultCalendarFolderID(0) As String
        Dim strDefaultContactsFolderID(0) As String
        Dim strDefaultTasksFolderID(0) As String
        Dim strRegistryPath As String

        QLTraceEnter("QLPresetDefaultFolderLists")

        Try

            '*
            '* Open key for IXVEVO QuickLook for write access
            '*

            strRegistryPath = "Software\CYNOTRO\QuickLook"

            rkCURegistryKey = _
                                Registry.CurrentUser.OpenSubKey( _
                                                                 strRegistryPath, _
                                                                 True _
                                                               )

            '*
            '* Read DefaultsSet value
            '*

            intDefaultsSet = rkCURegistryKey.GetValue("DefaultsSet")

            ' A missing DefaultsSet value reads as Nothing, which converts to 0, so a first
            ' run writes the defaults. DefaultsSet is written as 1 only after all six folder
            ' values. If any earlier step throws, it stays 0 and the whole set is written
            ' again on the next start, while later starts leave the user's lists alone. Each
            ' ID value is the folder EntryID, a backslash, and then the StoreID, as in
            ' "<EntryID>\<StoreID>".
            If intDefaultsSet = 0 Then

                '*
                '* Get default calendar folder path
                '*

                strDefaultCalendarFolderPath(0) = _
                                  gnsOutlookNamespace.GetDefaultFolder( _
                                                                         OlDefaultFolders.olFolderCalendar _
                                                                      ).FolderPath

                '*
                '* Set value for CalendarFolders in Registry
                '*

                rkCURegistryKey.SetValue("CalendarFolders", strDefaultCalendarFolderPath)

                '*
                '* Get default calendar folder entry ID
                '*

                strDefaultCalendarFolderID(0) = _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderCalendar _
                                                                                    ).EntryID & _
                                                "\" & _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderCalendar _
                                                                                    ).StoreID

                '*
                '* Set value of for CalendarFolderIDs
                '*

                rkCURegistryKey.SetValue("CalendarFolderIDs", strDefaultCalendarFolderID)

                '*
                '* Get default contacts folder path
                '*

                strDefaultContactsFolderPath(0) = _
                                  gnsOutlookNamespace.GetDefaultFolder( _
                                                                         OlDefaultFolders.olFolderContacts _
                                                                      ).FolderPath

                '*
                '* Set value for ContactsFolders in Registry
                '*

                rkCURegistryKey.SetValue("ContactsFolders", strDefaultContactsFolderPath)

                '*
                '* Get default contacts folder entry ID
                '*

                strDefaultContactsFolderID(0) = _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderContacts _
                                                                                    ).EntryID & _
                                                "\" & _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderContacts _
                                                                                    ).StoreID

                '*
                '* Set value of for ContactsFolderIDs
                '*

                rkCURegistryKey.SetValue("ContactsFolderIDs", strDefaultContactsFolderID)

                '*
                '* Get default tasks folder path
                '*

                strDefaultTasksFolderPath(0) = _
                                  gnsOutlookNamespace.GetDefaultFolder( _
                                                                         OlDefaultFolders.olFolderTasks _
                                                                      ).FolderPath

                '*
                '* Set value for TasksFolders in Registry
                '*

                rkCURegistryKey.SetValue("TasksFolders", strDefaultTasksFolderPath)

                '*
                '* Get default tasks folder entry ID
                '*

                strDefaultTasksFolderID(0) = _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderTasks _
                                                                                    ).EntryID & _
                                                "\" & _
                                                gnsOutlookNamespace.GetDefaultFolder( _
                                                                                      OlDefaultFolders.olFolderTasks _
                                                                                    ).StoreID

                '*
                '* Set value of for TasksFolderIDs
                '*

                rkCURegistryKey.SetValue("TasksFolderIDs", strDefaultTasksFolderID)

                '*
                '* Set value for DafaultsSet in Registry
                '*

                rkCURegistryKey.SetValue("DefaultsSet", 1)

            End If

        Catch
            ' A failure part way leaves the values written so far, but DefaultsSet stays
            ' unset, so they are rewritten next time.
            QLErrMsg()
        End Try
        If Not rkCURegistryKey Is Nothing Then rkCURegistryKey.Close()

        QLTraceExit()

    End Sub

    '*
    '* Description:     This subroutine adds a button to the Outlook CommandBar.
    '*
    '* Inputs:          None.
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub QLAddCommandBarButton()

        Dim tbbQLToolBar As CommandBar
        Dim bmpQLButtonBitmap As Drawing.Bitmap
        Dim strResourceName As String
        Dim strQLCommandBarButtonTag As String
        Dim smStream As System.IO.Stream

        QLTraceEnter("QLAddCommandBarButton")

        Try

            ' FindControl finds an existing button only by this tag. If the text changes,
            ' buttons left from an earlier run are not found and a second one is added.
            strQLCommandBarButtonTag = "IXVEVO QuickLook CommandBarButton"

            '*
            '* Assign CommandBar for Outlook main interface and Explorer
            '* object of Outlook user interface into object variables
            '*

            tbbQLToolBar = golExplorer.CommandBars.Item("Standard")

            '*
            '* Check if QuickLook button already exists on the toolbar (i.e.
            '* QuickLook was not shut down properly the last time which did not
            '* remove the added button)
            '*

            gcbbQLButton = _
                        tbbQLToolBar.FindControl( _
                                                  Type.Missing, _
                                                  Type.Missing, _
                                                  strQLCommandBarButtonTag, _
                                                  Type.Missing, _
                                                  Type.Missing _
                                                )

            '*
            '* If QL command bar button does not exist, create it.
            '* Add new button to the Explorer's toolbar
            '*

            If gcbbQLButton Is Nothing Then

                ' The fifth argument, Temporary True, makes Outlook drop the button when it
                ' closes. The FindControl above covers a button left behind after an unclean
                ' exit.
                gcbbQLButton = _
                            tbbQLToolBar.Controls.Add(MsoControlType.msoControlButton, Type.Missing, _
                                    Type.Missing, Type.Missing, True)

                ' The tag is set right after adding the button, so later lookups by tag find
                ' it even if a following step throws.
                gcbbQLButton.Tag = strQLCommandBarButtonTag

                '*
                '* Set Style property of button to Picture
                '*

                gcbbQLButton.Style = MsoButtonStyle.msoButtonIcon

                '*
                '* Set Tooltip Text property equal to toolbar button text
                '*

                Dim resResourceManager As ResourceManager = _
                                                            New ResourceManager( _
                                                                           "SyviTor.Strings", _
                                                                           Me.GetType().Assembly() _
                                                                           )

                gcbbQLButton.TooltipText = resResourceManager.GetString("QL_SET_TITLE")

                '*
                '* Set BeginGroup property to false
                '*

                gcbbQLButton.BeginGroup = False

                '*
                '* Get IXVEVO quicklook logo stored as an resource in the application
                '* and load it into the toolbar
                '*

                '*
                '* Go find picture of the toolbar button
                '*

                strResourceName = "SyviTor.Button.bmp"

                ' The manifest name is the default namespace plus the file name. If no
                ' resource matches, Nothing is returned and the Bitmap constructor throws,
                ' leaving the button added without a face.
                smStream = _
                         Assembly.GetExecutingAssembly(). _
                                    GetManifestResourceStream(strResourceName)

                ' A Bitmap built from a stream needs that stream to stay open for as long as
                ' the Bitmap is used.
                bmpQLButtonBitmap = New Drawing.Bitmap(smStream)


                '*
                '* Paste the icon for use as the button face
                '*

                System.Windows.Forms.Clipboard.SetDataObject(bmpQLButtonBitmap)

                ' PasteFace takes the image from the clipboard, so the SetDataObject above
                ' replaces whatever the user had copied. Clipboard calls need an STA thread,
                ' so this must stay on the thread Outlook calls the add-in on, not on the
                ' gather thread.
                gcbbQLButton.PasteFace()
                ' The bitmap is disposed only after PasteFace has read the image from the
                ' clipboard.
                bmpQLButtonBitmap.Dispose()
                smStream.Dispose()


                '*
                '* Implement display of button
                '*

                gcbbQLButton.Visible = True

            End If

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '*
    '* Description:     This subroutine gets category names from the add-in's
    '*                  resource file, as well as other misc strings.
    '*
    '* Inputs:          None.
    '*
    '* Returns:         None.
    '*
    '* Calls:           None.
    '*

    Public Sub QLGetBrowserLabelsAndMiscStrings()

        ' GetString returns Nothing for a missing key, so a missing label leaves its global as
        ' Nothing without raising an error.
        Dim rmResourceManager As ResourceManager

        QLTraceEnter("QLGetBrowserLabelsAndMiscStrings")

        ' If the SyviTor.Strings resource set itself cannot be found, the first GetString
        ' throws. The Catch then leaves this label and every later one unassigned.
        Try

            '*
            '* Instantiate resource manager
            '*

            rmResourceManager = New ResourceManager( _
                                                 "SyviTor.Strings", _
                                                 Me.GetType().Assembly() _
                                               )

            '*
            '* Assign value to Start Time label in Calendar category
            '*

            gstrStartTimeString = rmResourceManager.GetString("QL_BROWSER_START_TIME_STRING")

            '*
            '* Assign value to Subject label in Calendar category
            '*

            gstrSubjectString = rmResourceManager.GetString("QL_BROWSER_SUBJECT_STRING")

            '*
            '* Assign value to Location label in Calendar category
            '*

            gstrLocationString = rmResourceManager.GetString("QL_BROWSER_LOCATION_STRING")

            '*
            '* Assign value to End Time label in Calendar category
            '*

            gstrEndTimeString = rmResourceManager.GetString("QL_BROWSER_END_TIME_STRING")

            '*
            '* Assign value to Organizer label in Calendar category
            '*

            gstrOrganizerString = rmResourceManager.GetString("QL_BROWSER_ORGANIZER_STRING")

            '*
            '* Assign value to Required Attendee label in Calendar category
            '*

            gstrReqAttendeesString = _
                        rmResourceManager.GetString("QL_BROWSER_REQUIRED_ATTENDEES_STRING")

            '*
            '* Assign value to Optional Attendee label in Calendar category
            '*

            gstrOptAttendeesString = _
                        rmResourceManager.GetString("QL_BROWSER_OPTIONAL_ATTENDEES_STRING")

            '*
            '* Assign value to Recurring Event label in Calendar category
            '*

            gstrRecurringString = rmResourceManager.GetString("QL_BROWSER_RECURRING_STRING")

            '*
            '* Assign value to Busy Status label in Calendar category
            '*

            gstrBusyStatusString = rmResourceManager.GetString("QL_BROWSER_BUSY_STATUS_STRING")

            '*
            '* Assign value to Body label in Calendar category
            '*

            gstrBodyString = rmResourceManager.GetString("QL_BROWSER_BODY_STRING")

            '*
            '* Assign value to All Day Event label in Calendar category
            '*

            gstrAllDayEventString = _
                        rmResourceManager.GetString("QL_BROWSER_ALL_DAY_EVENT_STRING")

            '*
            '* Assign value to Full Name label in Contacts category
            '*

            gstrFullNameString = rmResourceManager.GetString("QL_BROWSER_FULL_NAME_STRING")

            '*
            '* Assign value to Business Phone Number label in Contacts category
            '*

            gstrBusinessPhoneNumString = _
                        rmResourceManager.GetString("QL_BROWSER_BUSINESS_PHONE_NUM_STRING")

            '*
            '* Assign value to E-Mail Address label in Contacts category
            '*

            gstrEmailAddressString = _
                        rmResourceManager.GetString("QL_BROWSER_EMAIL_ADDRESS_STRING")

            '*
            '* Assign value to Mobile Phone Number label in Contacts category
            '*

            gstrMobilePhoneNumString = _
                        rmResourceManager.GetString("QL_BROWSER_MOBILE_PHONE_NUM_STRING")

            '*
            '* Assign value to Pager Number label in Contacts category
            '*

            gstrPagerNumString = rmResourceManager.GetString("QL_BROWSER_PAGER_NUM_STRING")

            '*
            '* Assign value to Home Phone Number label in Contacts category
            '*

            gstrHomePhoneNumString = _
                        rmResourceManager.GetString("QL_BROWSER_HOME_PHONE_NUM_STRING")

            '*
            '* Assign value to Company Name label in Contacts category
            '*

            gstrCompanyNameString = rmResourceManager.GetString("QL_BROWSER_COMPANY_NAME_STRING")

            '*
            '* Assign value to Business Address label in Contacts category
            '*

            gstrBusinessAddressString = _
                        rmResourceManager.GetString("QL_BROWSER_BUSINESS_ADDRESS_STRING")

            '*
            '* Assign value to Business Fax Number label in Contacts category
            '*

            gstrBusinessFaxNumString = _
                        rmResourceManager.GetString("QL_BROWSER_BUSINESS_FAX_NUM_STRING")

            '*
            '* Assign value to Home Address label in Contacts category
            '*

            gstrHomeAddressString = rmResourceManager.GetString("QL_BROWSER_HOME_ADDRESS_STRING")

            '*
            '* Assign value to Home Fax Number label in Contacts category
            '*

            gstrHomeFaxNumString = rmResourceManager.GetString("QL_BROWSER_HOME_FAX_NUM_STRING")

            '*
            '* Assign value to Due Date label in Tasks category
            '*

            gstrDueDateString = rmResourceManager.GetString("QL_BROWSER_DUE_DATE_STRING")

            '*
            '* Assign value to Status label in Tasks category
            '*

            gstrStatusString = rmResourceManager.GetString("QL_BROWSER_STATUS_STRING")

            '*
            '* Assign value to Priority label in Tasks category
            '*

            gstrPriorityString = rmResourceManager.GetString("QL_BROWSER_PRIORITY_STRING")

            '*
            '* Assign strings to global variables corresponding to names of
            '* store folders
            '*

            gstrPublicFolders = rmResourceManager.GetString("QL_PUBLIC_FOLDERS")
            ' These names are kept as globals next to the browser labels. They come from the
            ' same resource set, so they follow the user's UI language.
            gstrDeletedItems = rmResourceManager.GetString("QL_DELETED_ITEMS")


            '*
            '* Assign strings to global variables corresponding to type of
            '* busy status on calendar events
            '*

            gstrBSBusy = rmResourceManager.GetString("QL_BS_BUSY")
            ' The busy-status names are loaded here, once at connection time. Changing the UI
            ' language while Outlook runs does not update them.
            gstrBSFree = rmResourceManager.GetString("QL_BS_FREE")
            gstrBSOutOfOffice = rmResourceManager.GetString("QL_BS_OUT_OF_OFFICE")
            gstrBSTentative = rmResourceManager.GetString("QL_BS_TENTATIVE")
            gstrBSUnknown = rmResourceManager.GetString("QL_BS_UNKNOWN")

            '*
            '* Assign strings to global variables corresponding to status of
            '* tasks
            '*

            gstrTSComplete = rmResourceManager.GetString("QL_TS_COMPLETE")
            ' The task-status names are loaded here in the same way, including an Unknown
            ' entry next to the named statuses.
            gstrTSDeferred = rmResourceManager.GetString("QL_TS_DEFERRED")
            gstrTSInProgress = rmResourceManager.GetString("QL_TS_IN_PROGRESS")
            gstrTSNotStarted = rmResourceManager.GetString("QL_TS_NOT_STARTED")
            gstrTSWaiting = rmResourceManager.GetString("QL_TS_WAITING")
            gstrTSUnknown = rmResourceManager.GetString("QL_TS_UNKNOWN")

            '*
            '* Assign strings to global variables corresponding to priority
            '* of items.
            '*

            gstrISHigh = rmResourceManager.GetString("QL_IS_HIGH")
            ' The priority names are loaded here in the same way, including an Unknown entry
            ' next to High, Low and Normal.
            gstrISLow = rmResourceManager.GetString("QL_IS_LOW")
            gstrISNormal = rmResourceManager.GetString("QL_IS_NORMAL")
            gstrISUnknown = rmResourceManager.GetString("QL_IS_UNKNOWN")

            '*
            '* Assign strings to global variable corresponding to reminder
            '* days.
            '*

            gstrDDNone = rmResourceManager.GetString("QL_DD_NONE")

            '*
            '* Assign strings to global variables corresponding to Yes and
            '* No.
            '*

            gstrTrue = rmResourceManager.GetString("QL_TRUE")
            ' Yes and No are loaded from resources as well, so these globals hold localized
            ' text rather than fixed words.
            gstrFalse = rmResourceManager.GetString("QL_FALSE")

            '*
            '* Assign 'Conflicting item' string
            '*

            gstrConflictingItem = rmResourceManager.GetString("QL_BROWSER_CONFLICTING_ITEM")


        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

End Class
