Option Strict On
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Office = Microsoft.Office.Core

Module Globals
    '*****   CHANGE this release history whenever we ship something   *****
    '2.0.1.3    001126
    '2.0.1.2    001028
    '2.0.1.1    001003
    '2.0.1.0    000929
    '2.0.0.9    000914
    '2.0.0.6    000829
    '*****   CHANGE this release history whenever we ship something   *****

    ' special names for need registration TrayApp
    Public Const QL_APP_NAME As String = "QuickLook"

    Public Const XML_IDENTIFIER_STRING As String = "<?xml version=""1.0""?>"

    ' where we keep our preferences
    Public Const QL_REG_HOME_KEY As String = "Software\CYNOTRO\QuickLook"

    ' where we put our application specific files
    Public Const QL_APP_HOME_DIR As String = "CYNOTRO\QuickLook"

    ' where we put our log file
    Public Const QL_LOG_FILE As String = "QLook.log"

    ' where we put collected log rules
    Public Const QL_DATA_HOME_DIR As String = "QLook"

    ' what we put in a CommandBarButton's tag property
    ' so we know the user created this item in the Outlook CommandBar - in case
    ' they change the Caption.  :)
    Public Const QL_CBB_TAG As String = "IXVEVO QuickLook CommandBarButton"

    Public Const FOLDER_ID_SEPARATOR As String = "\"

    ' indicate new folder in a list of folder ID strings
    Public Const QL_NEW_FOLDER_LIST As String = "None"

    ' define null date if empty or invalid value is stored in a date variable
    Public Const NULL_DATE As String = "1/1/4501"

    ' define constants used by QLSettings class as a DWORD to indicate which
    ' settings have been enabled
    Public Const QL_SETTINGS_PIM_ENABLED As Integer = &H1
    ''' <summary>
    ''' The settings word is a set of bits. Bits 0-3 are the enable flags, bits 4-5 are a two-bit
    ''' collection mode, and bit 6 is encryption. For example, &amp;H35 And QL_SETTINGS_COLLECTION
    ''' gives &amp;H30, which is manual; PIM and contacts are also enabled. Test the mode by
    ''' comparing the masked value, not single bits, because MANUAL (&amp;H30) equals CONTINUOUS Or
    ''' STARTUP.
    ''' </summary>
    Public Const QL_SETTINGS_CALENDAR_ENABLED As Integer = &H2
    Public Const QL_SETTINGS_CONTACTS_ENABLED As Integer = &H4
    Public Const QL_SETTINGS_TASKS_ENABLED As Integer = &H8

    ' mask for collection frequency bits      11 00 00
    ' enumeration for algorithm frequency     43 21 00
    Public Const QL_SETTINGS_COLLECTION As Integer = &H30

    ' indicates collect data never
    Public Const QL_SETTINGS_COLLECTION_NEVER As Integer = &H0

    ' indicates collect data continuously
    Public Const QL_SETTINGS_COLLECTION_CONTINUOUS As Integer = &H10

    ' indicates collect data at startup
    Public Const QL_SETTINGS_COLLECTION_STARTUP As Integer = &H20

    ' indicates collect data manually
    Public Const QL_SETTINGS_COLLECTION_MANUAL As Integer = &H30

    ' indicates that encryption is in effect
    Public Const QL_SETTINGS_USE_ENCRYPTION As Integer = &H40

    ' define constants used by QLSettings as DWORDS to indicate which data
    ' types have been enabled for a particular collection of data
    Public Const QL_CALDATA_START_TIME As Integer = &H1
    ''' <summary>
    ''' Each calendar field is one bit, and a selection is the Or of those bits. For example, start
    ''' time, subject and location give &amp;H7, and all ten fields give &amp;H3FF.
    ''' </summary>
    Public Const QL_CALDATA_SUBJECT As Integer = &H2
    Public Const QL_CALDATA_LOCATION As Integer = &H4
    Public Const QL_CALDATA_END_TIME As Integer = &H8
    Public Const QL_CALDATA_ORGANIZER As Integer = &H10
    Public Const QL_CALDATA_REQ_ATTENDEES As Integer = &H20
    Public Const QL_CALDATA_OPT_ATTENDEES As Integer = &H40
    Public Const QL_CALDATA_RECURRING As Integer = &H80
    Public Const QL_CALDATA_BUSY_STATUS As Integer = &H100
    Public Const QL_CALDATA_BODY As Integer = &H200

    ''' <summary>
    ''' The contact fields use their own bit values, which overlap the calendar and task values.
    ''' Combine them only into the contacts data word. All eleven fields give &amp;H7FF.
    ''' </summary>
    Public Const QL_CONDATA_FULL_NAME As Integer = &H1
    Public Const QL_CONDATA_BUS_PHONE As Integer = &H2
    Public Const QL_CONDATA_EMAIL As Integer = &H4
    Public Const QL_CONDATA_MOB_PHONE As Integer = &H8
    Public Const QL_CONDATA_PAGER As Integer = &H10
    Public Const QL_CONDATA_HOME_PHONE As Integer = &H20
    Public Const QL_CONDATA_COMPANY As Integer = &H40
    Public Const QL_CONDATA_BUS_ADDR As Integer = &H80
    Public Const QL_CONDATA_BUS_FAX As Integer = &H100
    Public Const QL_CONDATA_HOME_ADDR As Integer = &H200
    Public Const QL_CONDATA_HOME_FAX As Integer = &H400

    ''' <summary>
    ''' The task fields are bits 0-4, so all five together give &amp;H1F.
    ''' </summary>
    Public Const QL_TSKDATA_SUBJECT As Integer = &H1
    Public Const QL_TSKDATA_DUE_DATE As Integer = &H2
    Public Const QL_TSKDATA_STATUS As Integer = &H4
    Public Const QL_TSKDATA_PRIORITY As Integer = &H8
    Public Const QL_TSKDATA_BODY As Integer = &H10

    Public gblnStarted As Boolean
    Public gstrQLHomeDir As String
    Public gstrTempSyviTorDir As String
    Public gstrTempSyviTorDirSave As String
    Public gstrCFDriveLetter As String
    Public gstrSyviTorDir As String
    ' reset this each time consolidation completes (successfully or not)
    Public gintLogFileNumber As Integer

    Public gthrGatherAndProgressThread As Threading.Thread
    Public gthrGatherThread As Threading.Thread
    Public gthrWaitThread As Threading.Thread
    Public gthrProgressThread As Threading.Thread

    ' Great and Glorious Error Flag
    Public gblnGlobalErrorFlag As Boolean
    Public gblnGatherAborted As Boolean

    ' use to display a modeless progress form,
    ' so we can check to see if it has been cancelled
    Public gdlgProgress As QLProgress
    Public gblnShowProgress As Boolean

    ' Encryption Toggle
    Public gblnUseEncryption As Boolean

    Public gblnRunUnInitHandler As Boolean

    ' we can set these counters without fear of thread cross-talk, since
    ' they are used by only one thread during each process
    ' gintCalCounter counts calendar items written + calendar items consolidated
    ' during each consolidation; reset to zero before each pass
    Public gintCalCounter As Integer
    ' gintConCounter counts contacts items written + contacts items consolidated
    ' during each consolidation; reset to zero before each pass
    Public gintConCounter As Integer
    ' gintTskCounter counts tasks items written + tasks items consolidated
    ' during each consolidation; reset to zero before each pass
    Public gintTskCounter As Integer

    ' application data saved via QLSettings class
    Public gdwSettings As Integer
    Public gdwCalendarDaysBefore As Integer
    Public gdwCalendarDaysAfter As Integer
    Public gdwTasksDaysBefore As Integer
    Public gdwTasksDaysAfter As Integer

    ' collected data selected via QLSettings class
    Public gastrCalendarFolders() As String
    Public gastrCalendarFolderIDs() As String
    Public gastrContactsFolders() As String
    Public gastrContactsFolderIDs() As String
    Public gastrTasksFolders() As String
    Public gastrTasksFolderIDs() As String
    Public gdwCalendarData As Integer
    Public gdwContactsData As Integer
    Public gdwTasksData As Integer
    ' gdwDefaultsSet allows user to modify and save current settings
    Public gdwDefaultsSet As Integer

    ' modified settings flag - user may cancel changes
    Public gdwPendingSettings As Integer

    ''' <summary>
    ''' The pending copies hold the dialog's edits apart from the values in use. The user can cancel
    ''' without touching the current settings.
    ''' </summary>
    Public gastrPendingCalendarFolders() As String
    Public gastrPendingCalendarFolderIDs() As String
    Public gastrPendingContactsFolders() As String
    Public gastrPendingContactsFolderIDs() As String
    Public gastrPendingTasksFolders() As String
    Public gastrPendingTasksFolderIDs() As String
    Public gdwPendingCalendarData As Integer
    Public gdwPendingContactsData As Integer
    Public gdwPendingTasksData As Integer

    ' we really want them to have the best default experience, so once
    ' they've collected calendar data at least once, alert them that
    ' we've reset everything back to default values
    ' set threshold for preserving last settings edits: user must at least view
    ' settings panels at least once to preserve previous folder and data choices
    Public gblnSelCalFoldersVisited As Boolean
    Public gblnSelConFoldersVisited As Boolean
    Public gblnSelTskFoldersVisited As Boolean
    Public gblnSelCalDataVisited As Boolean
    Public gblnSelConDataVisited As Boolean
    Public gblnSelTskDataVisited As Boolean

    Public gblnAdvancedVisited As Boolean

    ''' <summary>
    ''' UnInitHandler releases these Outlook objects, together with the toolbar button, only once.
    ''' </summary>
    Public WithEvents golOutlookApp As Outlook.Application
    Public WithEvents golExplorer As Outlook.ExplorerClass
    Public golExplorers As Outlook.Explorers
    Public WithEvents gnsOutlookNamespace As Outlook.NameSpace


    ' used in SyviTor.dll
    Public gstrStartTimeString As String
    Public gstrSubjectString As String
    Public gstrLocationString As String
    Public gstrEndTimeString As String
    Public gstrOrganizerString As String
    Public gstrReqAttendeesString As String
    Public gstrOptAttendeesString As String
    Public gstrRecurringString As String
    Public gstrBusyStatusString As String
    Public gstrBodyString As String
    Public gstrAllDayEventString As String
    Public gstrFullNameString As String
    Public gstrBusinessPhoneNumString As String
    Public gstrEmailAddressString As String
    Public gstrMobilePhoneNumString As String
    Public gstrPagerNumString As String
    Public gstrHomePhoneNumString As String
    Public gstrCompanyNameString As String
    Public gstrBusinessAddressString As String
    Public gstrBusinessFaxNumString As String
    Public gstrHomeAddressString As String
    Public gstrHomeFaxNumString As String
    Public gstrDueDateString As String
    Public gstrStatusString As String
    Public gstrPriorityString As String
    Public gstrPublicFolders As String
    Public gstrDeletedItems As String

    Public gstrBSBusy As String                 ' "Busy"
    Public gstrBSFree As String                 ' "Free"
    Public gstrBSOutOfOffice As String          ' "Out Of Office"
    Public gstrBSTentative As String            ' "Tentative"
    Public gstrBSUnknown As String              ' ""

    Public gstrTSComplete As String             ' "Complete"
    Public gstrTSDeferred As String             ' "Deferred"
    Public gstrTSInProgress As String           ' "In Progress"
    Public gstrTSNotStarted As String           ' "Not Started"
    Public gstrTSWaiting As String              ' "Waiting"
    Public gstrTSUnknown As String              ' ""

    Public gstrISHigh As String                 ' "High"
    Public gstrISLow As String                  '   "Low"
    Public gstrISNormal As String               '   "Normal"
    Public gstrISUnknown As String              ' ""

    Public gstrDDNone As String                 ' "None"

    ' this key doesn't correspond to foldername - so it is not
    ' necessary to make it locale-dependent
    Public gstrConflictingItem As String        ' "Conflicting Item(s)"

    Public gstrTrue As String                   ' "True"
    Public gstrFalse As String
    
    ' TraceSwitch for all of QuickLook
    Public gQLTraceSwitch As TraceSwitch = New TraceSwitch("QLTraceSwitch", "Entire QuickLook Application")

    ' stack for entry/exit of functions; allows indentation when writing
    ' trace data to output
    Public gQLTraceStack As Stack = New Stack

    ' adjacent, coupled items -- to clean up, these should probably go together
    Public WithEvents gcbbQLButton As Office.CommandBarButton

    ''' <summary>
    ''' Toolbar button click. It opens the settings dialog modally and reports any error through
    ''' QLErrMsg, so the exception does not reach Outlook.
    ''' </summary>
    Public Sub gcbbQLButton_Click( _
      ByVal Ctrl As Office.CommandBarButton, ByRef CancelDefault As Boolean) Handles gcbbQLButton.Click

        Dim oQLSettings As QLSettings = New QLSettings

        QLTraceEnter("gcbbQLButton_Click")

        Try

            oQLSettings.ShowDialog()

            oQLSettings.Dispose()

        Catch pException As Exception
            ' If there is an error display it and then continue.
            QLErrMsg()
        End Try

        QLTraceExit()


    End Sub

    ''' <summary>
    ''' Handles an explorer closing. Outlook objects are released only when no explorer or inspector
    ''' window remains, and UnInitHandler's own flag stops a second release.
    ''' </summary>
    Private Sub golExplorer_Close() Handles golExplorer.Close
        QLTraceEnter("golExplorer_Close")

        Try
            ' ActiveExplorer returns Nothing when no explorer window is left. Together with a zero
            ' inspector count, this means the last Outlook window is closing.
            golExplorer = CType(golOutlookApp.ActiveExplorer(), Outlook.ExplorerClass)

            ' this statement should never be executed twice
            If (golExplorer Is Nothing And golOutlookApp.Inspectors.Count = 0) Then
                ' Because the test uses And rather than AndAlso, Inspectors.Count is read even
                ' while an explorer is still open.
                UnInitHandler()
            End If

        Catch pException As Exception
            ' If there is an error display it and then continue.
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    'also don't understand this
    Public Sub UnInitHandler()
        QLTraceEnter("UnInitHandler")

        Try
            ' Once the flag is set, any later call leaves at once. The Finally block still runs on
            ' that path, so every call forces a garbage collection.
            If gblnRunUnInitHandler Then

                ' run this method only once
                QLTraceExit()
                Exit Sub

            Else

                ' The flag is set before any release, so even a partly failed run is never
                ' repeated.
                gblnRunUnInitHandler = True

                ' adjacent items
                DisposeObject(gcbbQLButton)
                ' The Application object is released last, after the button, explorer, explorers
                ' and namespace taken from it.
                DisposeObject(golExplorer)
                DisposeObject(golExplorers)
                DisposeObject(gnsOutlookNamespace)
                DisposeObject(golOutlookApp)

                ' in EventGlobals module
                DisposeObject(gcolCalendarItems1)
                ' Each collection is released on its own line, so a collection that was never
                ' assigned, or one that fails, does not stop the rest from being released.
                DisposeObject(gcolCalendarItems2)
                DisposeObject(gcolCalendarItems3)
                DisposeObject(gcolCalendarItems4)
                DisposeObject(gcolCalendarItems5)
                DisposeObject(gcolCalendarItems6)
                DisposeObject(gcolCalendarItems7)
                DisposeObject(gcolCalendarItems8)
                DisposeObject(gcolCalendarItems9)
                DisposeObject(gcolCalendarItems10)
                DisposeObject(gcolCalendarItems11)
                DisposeObject(gcolCalendarItems12)
                DisposeObject(gcolCalendarItems13)
                DisposeObject(gcolCalendarItems14)
                DisposeObject(gcolCalendarItems15)
                DisposeObject(gcolCalendarItems16)
                DisposeObject(gcolCalendarItems17)
                DisposeObject(gcolCalendarItems18)
                DisposeObject(gcolCalendarItems19)
                DisposeObject(gcolCalendarItems20)

                DisposeObject(gcolContactsItems1)
                DisposeObject(gcolContactsItems2)
                DisposeObject(gcolContactsItems3)
                DisposeObject(gcolContactsItems4)
                DisposeObject(gcolContactsItems5)
                DisposeObject(gcolContactsItems6)
                DisposeObject(gcolContactsItems7)
                DisposeObject(gcolContactsItems8)
                DisposeObject(gcolContactsItems9)
                DisposeObject(gcolContactsItems10)
                DisposeObject(gcolContactsItems11)
                DisposeObject(gcolContactsItems12)
                DisposeObject(gcolContactsItems13)
                DisposeObject(gcolContactsItems14)
                DisposeObject(gcolContactsItems15)
                DisposeObject(gcolContactsItems16)
                DisposeObject(gcolContactsItems17)
                DisposeObject(gcolContactsItems18)
                DisposeObject(gcolContactsItems19)
                DisposeObject(gcolContactsItems20)

                DisposeObject(gcolTasksItems1)
                DisposeObject(gcolTasksItems2)
                DisposeObject(gcolTasksItems3)
                DisposeObject(gcolTasksItems4)
                DisposeObject(gcolTasksItems5)
                DisposeObject(gcolTasksItems6)
                DisposeObject(gcolTasksItems7)
                DisposeObject(gcolTasksItems8)
                DisposeObject(gcolTasksItems9)
                DisposeObject(gcolTasksItems10)
                DisposeObject(gcolTasksItems11)
                DisposeObject(gcolTasksItems12)
                DisposeObject(gcolTasksItems13)
                DisposeObject(gcolTasksItems14)
                DisposeObject(gcolTasksItems15)
                DisposeObject(gcolTasksItems16)
                DisposeObject(gcolTasksItems17)
                DisposeObject(gcolTasksItems18)
                DisposeObject(gcolTasksItems19)
                DisposeObject(gcolTasksItems20)

            End If


        Catch oException As SystemException
            ' Errors are thrown if the object is not valid.  We will just
            ' ignore the error so the next object can be processed.
            ' do nothing
        Finally
            ' A collection followed by waiting for finalizers lets the released wrappers be
            ' cleaned up before this call returns.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Releases every runtime reference held on one COM object. Nothing is accepted and does
    ''' nothing. A SystemException is swallowed here so the caller goes on to the next object.
    ''' </summary>
    Private Sub DisposeObject(ByVal obj As Object)

        Dim i As Integer

        QLTraceEnter("DisposeObject")

        Try

            ' Check to see if the object exists
            If Not obj Is Nothing Then
                ' If the object exists, release each reference to it until
                ' no memory is left.  Typically this will result in one
                ' call being sufficient, however, it is possible to create
                ' additional references to COM objects internally that can
                ' also be referenced from the variable existing in the code,
                ' so there may be more than one reference that needs to be
                ' released for the object to be released from memory.
                i = System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
                ' ReleaseComObject returns the runtime wrapper's remaining reference count, so the
                ' loop repeats until it reaches zero. For example, a count of 3 after the first
                ' call means three more calls, with the last returning 0.
                While i > 0
                    i = System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
                End While
            End If


        Catch oException As SystemException
            ' Errors are thrown if the object is not valid.  We will just
            ' ignore the error so the next object can be processed.
            ' do nothing
        Finally
            ' Assign a null to the object to make sure it won't be
            ' used anymore.
            obj = Nothing
        End Try

        QLTraceExit()

    End Sub  'DisposeObject


End Module
