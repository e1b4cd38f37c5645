' Windows Forms dialog for enabling calendar, contacts and tasks collection, setting day ranges,
' opening the folder, data and advanced sub-dialogs, and starting a collection or erasing
' collected files, all through shared globals. On load it copies the committed globals into the
' controls and resets the pending globals and visited flags. Apply later copies those pending
' values into the committed globals, but only where a visited flag is True, writes the registry
' through Utils.QLSetRegistrySettings, and resets the pending state again. While Load fills the
' checkboxes, m_blnLoading keeps the CheckedChanged handlers from acting. The three section
' checkboxes also change gdwSettings bits at once and, in continuous collection mode, clear or set
' event handlers for type 1, 2 or 3, the same codes their folder buttons pass to QLSelFolders.
Option Strict On
Option Explicit On 

Imports System.Text
Imports Microsoft.Win32
Imports Microsoft.Office.Interop


''' <summary>
''' Apart from m_blnLoading the form keeps no state of its own; everything it edits lives in
''' module-level globals such as gdwSettings, the day counts and the pending folder arrays.
''' </summary>
Public Class QLSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from construction until the end of QLSettings_Load, so CheckedChanged events raised
    ''' while Load sets checkbox states do not write gdwSettings, touch event handlers or change
    ''' which controls are enabled. It is set False after the Try block, so a failure during Load
    ''' still leaves the handlers active.
    ''' </summary>
    Private m_blnLoading As Boolean = True

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls; their captions, checked
    ''' states and texts are filled in later by QLSettings_Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Reads the trace level from the registry, localizes every caption and tooltip from the string
    ''' resources, resets the pending state, then mirrors gdwSettings and the four day counts into
    ''' the controls. All of this except opening the key depends on the registry key being present.
    ''' </summary>
    Private Sub QLSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Open the QL node in the registry
        Dim strKeyName As String
        Dim colSettings As Microsoft.Win32.RegistryKey
        Dim resQLStrings As System.Resources.ResourceManager

        Utils.QLTraceEnter("QLSettings_Load")
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            strKeyName = "Software\CYNOTRO\QuickLook"
            'Open as readonly in case we are not admin
            colSettings = Registry.LocalMachine.OpenSubKey(strKeyName)

            ' Nothing here means the key is absent; the controls then keep their designer texts
            ' and states, and only the cursor reset below runs.
            If colSettings Is Nothing Then
                'should never happen as the DataAvailable function checks
                'if the registry key exists
            Else
                ' A missing TraceSwitch value makes GetValue return Nothing, CInt turns that into
                ' 0, and 0 is TraceLevel.Off. A value CInt cannot convert throws, which skips all
                ' remaining setup and goes to QLErrMsg. The key is closed at once because this is
                ' the only value read from it here.
                gQLTraceSwitch.Level = CType(CInt(colSettings.GetValue("TraceSwitch")), TraceLevel)
                colSettings.Close()

                ' Each string is looked up by name in this assembly's resources; a name with no
                ' entry makes GetString return Nothing, which leaves that caption empty.
                resQLStrings = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType().Assembly)

                'load resource strings
                Me.Text = resQLStrings.GetString("QL_SET_TITLE")

                ckbEnableQL.Text = resQLStrings.GetString("QL_SET_ENABLE")

                lblCalendar.Text = resQLStrings.GetString("QL_SET_CAL")
                ckbEnableCalendar.Text = resQLStrings.GetString("QL_SET_ENABLE_CAL")
                lblCalDaysBefore.Text = resQLStrings.GetString("QL_SET_DAYS_BEFORE")
                lblCalDaysAfter.Text = resQLStrings.GetString("QL_SET_DAYS_AFTER")
                btnCalSelFolders.Text = resQLStrings.GetString("QL_SET_SEL_FOLDERS")
                btnCalSelData.Text = resQLStrings.GetString("QL_SET_SEL_DATA")

                lblContacts.Text = resQLStrings.GetString("QL_SET_CON")
                ckbEnableContacts.Text = resQLStrings.GetString("QL_SET_ENABLE_CON")
                btnConSelFolders.Text = resQLStrings.GetString("QL_SET_SEL_FOLDERS")
                btnConSelData.Text = resQLStrings.GetString("QL_SET_SEL_DATA")


                lblTasks.Text = resQLStrings.GetString("QL_SET_TSK")
                ckbEnableTasks.Text = resQLStrings.GetString("QL_SET_ENABLE_TSK")
                ' Calendar and tasks share the same day-label and button caption strings; only
                ' their tooltips differ per section.
                lblTskDaysBefore.Text = resQLStrings.GetString("QL_SET_DAYS_BEFORE")
                lblTskDaysAfter.Text = resQLStrings.GetString("QL_SET_DAYS_AFTER")
                btnTskSelFolders.Text = resQLStrings.GetString("QL_SET_SEL_FOLDERS")
                btnTskSelData.Text = resQLStrings.GetString("QL_SET_SEL_DATA")

                btnCollectNow.Text = resQLStrings.GetString("QL_SET_COLLECT_NOW")
                btnEraseNow.Text = resQLStrings.GetString("QL_SET_ERASE_NOW")
                btnAdvanced.Text = resQLStrings.GetString("QL_SET_ADVANCED")

                btnHelp.Text = resQLStrings.GetString("QL_HELP_BTN")
                btnAbout.Text = resQLStrings.GetString("QL_ABOUT_BTN")
                btnOK.Text = resQLStrings.GetString("QL_OK_BTN")
                btnCancel.Text = resQLStrings.GetString("QL_CANCEL_BTN")

                ' Each day tooltip is attached to both the text box and its label, so hovering
                ' either one shows the same hint.
                ttQLConfig.SetToolTip(txbCalDaysBefore, resQLStrings.GetString("QL_SET_TT_CAL_DAYS_BEFORE"))
                ttQLConfig.SetToolTip(lblCalDaysBefore, resQLStrings.GetString("QL_SET_TT_CAL_DAYS_BEFORE"))
                ttQLConfig.SetToolTip(txbCalDaysAfter, resQLStrings.GetString("QL_SET_TT_CAL_DAYS_AFTER"))
                ttQLConfig.SetToolTip(lblCalDaysAfter, resQLStrings.GetString("QL_SET_TT_CAL_DAYS_AFTER"))
                ttQLConfig.SetToolTip(btnCalSelFolders, resQLStrings.GetString("QL_SET_TT_CAL_SEL_FOLDERS"))
                ttQLConfig.SetToolTip(btnCalSelData, resQLStrings.GetString("QL_SET_TT_CAL_SEL_DATA"))
                ttQLConfig.SetToolTip(btnConSelFolders, resQLStrings.GetString("QL_SET_TT_CON_SEL_FOLDERS"))
                ttQLConfig.SetToolTip(btnConSelData, resQLStrings.GetString("QL_SET_TT_CON_SEL_DATA"))
                ttQLConfig.SetToolTip(txbTskDaysBefore, resQLStrings.GetString("QL_SET_TT_TSK_DAYS_BEFORE"))
                ttQLConfig.SetToolTip(lblTskDaysBefore, resQLStrings.GetString("QL_SET_TT_TSK_DAYS_BEFORE"))
                ttQLConfig.SetToolTip(txbTskDaysAfter, resQLStrings.GetString("QL_SET_TT_TSK_DAYS_AFTER"))
                ttQLConfig.SetToolTip(lblTskDaysAfter, resQLStrings.GetString("QL_SET_TT_TSK_DAYS_AFTER"))
                ttQLConfig.SetToolTip(btnTskSelFolders, resQLStrings.GetString("QL_SET_TT_TSK_SEL_FOLDERS"))
                ttQLConfig.SetToolTip(btnTskSelData, resQLStrings.GetString("QL_SET_TT_TSK_SEL_DATA"))

                ttQLConfig.SetToolTip(btnCollectNow, resQLStrings.GetString("QL_SET_TT_COLLECT_NOW"))
                ttQLConfig.SetToolTip(btnEraseNow, resQLStrings.GetString("QL_SET_TT_ERASE_NOW"))
                ttQLConfig.SetToolTip(btnAdvanced, resQLStrings.GetString("QL_SET_TT_ADVANCED"))


                ' Frees the cached resource sets once the last string has been read; the manager
                ' is not used again in this method.
                resQLStrings.ReleaseAllResources()

                'in case the dialog is called for the first time we must initialize the pending settings to the
                'settings in the registry
                gdwPendingSettings = gdwSettings And (Not QL_SETTINGS_COLLECTION)
                ' The line above copies gdwSettings without the collection bits, so the pending
                ' collection bits start at zero and Apply reads them only when gblnAdvancedVisited
                ' is True. ReDim to (0) leaves each pending array with one empty slot rather than
                ' Nothing. All visited flags are cleared so that Apply does not copy these
                ' placeholders over the committed folders and data unless a flag is set True
                ' again.
                ReDim gastrPendingCalendarFolders(0)
                ReDim gastrPendingCalendarFolderIDs(0)
                ReDim gastrPendingContactsFolders(0)
                ReDim gastrPendingContactsFolderIDs(0)
                ReDim gastrPendingTasksFolders(0)
                ReDim gastrPendingTasksFolderIDs(0)
                gdwPendingCalendarData = 0
                gdwPendingContactsData = 0
                gdwPendingTasksData = 0
                gblnSelCalFoldersVisited = False
                gblnSelConFoldersVisited = False
                gblnSelTskFoldersVisited = False
                gblnSelCalDataVisited = False
                gblnSelConDataVisited = False
                gblnSelTskDataVisited = False
                gblnAdvancedVisited = False

                ' Set again here so that the checkbox assignments below, which raise
                ' CheckedChanged, are ignored by those handlers.
                m_blnLoading = True

                ' With QL enabled, each section checkbox mirrors its bit and its dependent
                ' controls follow it. Example: calendar bit set, contacts and tasks bits clear
                ' gives enabled calendar day boxes and buttons, disabled contacts and tasks
                ' buttons, and Collect Now left enabled because one section is on.
                If (gdwSettings And QL_SETTINGS_PIM_ENABLED) <> 0 Then 'is QL enabled
                    ckbEnableQL.Checked = True
                    If (gdwSettings And QL_SETTINGS_CALENDAR_ENABLED) <> 0 Then 'is QL Calendar enabled
                        ckbEnableCalendar.Checked = True
                        QLCEnableDisableCalendar(True)
                    Else
                        ckbEnableCalendar.Checked = False
                        QLCEnableDisableCalendar(False)
                    End If
                    If (gdwSettings And QL_SETTINGS_CONTACTS_ENABLED) <> 0 Then 'is QL Contacts enabled
                        ckbEnableContacts.Checked = True
                        QLCEnableDisableContacts(True)
                    Else
                        ckbEnableContacts.Checked = False
                        QLCEnableDisableContacts(False)
                    End If
                    If (gdwSettings And QL_SETTINGS_TASKS_ENABLED) <> 0 Then 'is QL Tasks enabled
                        ckbEnableTasks.Checked = True
                        QLCEnableDisableTasks(True)
                    Else
                        ckbEnableTasks.Checked = False
                        QLCEnableDisableTasks(False)
                    End If
                    ' Collect Now is disabled only when no section is checked; otherwise its state
                    ' is left as it is.
                    If ckbEnableCalendar.Checked = False And _
                        ckbEnableContacts.Checked = False And _
                        ckbEnableTasks.Checked = False Then
                        btnCollectNow.Enabled = False
                    End If
                Else
                    ' With QL disabled, the section checkboxes still show their stored bits but
                    ' are greyed out. Turning QL back on later restores each section from these
                    ' Checked values through ckbEnableQL_CheckedChanged.
                    ckbEnableQL.Checked = False
                    If (gdwSettings And QL_SETTINGS_CALENDAR_ENABLED) <> 0 Then 'is QL Calendar enabled
                        ckbEnableCalendar.Checked = True
                    Else
                        ckbEnableCalendar.Checked = False
                    End If
                    ckbEnableCalendar.Enabled = False
                    QLCEnableDisableCalendar(False)
                    If (gdwSettings And QL_SETTINGS_CONTACTS_ENABLED) <> 0 Then 'is QL Contacts enabled
                        ckbEnableContacts.Checked = True
                    Else
                        ckbEnableContacts.Checked = False
                    End If
                    ckbEnableContacts.Enabled = False
                    QLCEnableDisableContacts(False)
                    If (gdwSettings And QL_SETTINGS_TASKS_ENABLED) <> 0 Then 'is QL Tasks enabled
                        ckbEnableTasks.Checked = True
                    Else
                        ckbEnableTasks.Checked = False
                    End If
                    ckbEnableTasks.Enabled = False
                    QLCEnableDisableTasks(False)

                    btnCollectNow.Enabled = False
                    btnEraseNow.Enabled = True
                    btnAdvanced.Enabled = False

                End If

                ' The day counts are shown whatever the enable state; a disabled box still holds
                ' the stored value that Apply parses back.
                txbCalDaysBefore.Text = CStr(gdwCalendarDaysBefore)
                txbCalDaysAfter.Text = CStr(gdwCalendarDaysAfter)
                txbTskDaysBefore.Text = CStr(gdwTasksDaysBefore)
                txbTskDaysAfter.Text = CStr(gdwTasksDaysAfter)
            End If
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch
            QLErrMsg()
        End Try
        m_blnLoading = False
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Commits the dialog. It rebuilds the four enable bits from the checkboxes, parses the four
    ''' day boxes, copies pending values guarded by their visited flags, writes everything with
    ''' Utils.QLSetRegistrySettings, and resets the pending state as Load does. If a day box holds
    ''' text CInt cannot convert, the exception reaches the Catch before the registry write, so
    ''' nothing is saved and the pending state is kept.
    ''' </summary>
    Public Sub Apply()
        ' Compared against each visited flag below; comparing a Boolean with True gives the same
        ' result as testing the flag directly.
        Const kblnTrue As Boolean = True
        Utils.QLTraceEnter("Apply")
        Try
            'Save current settings to registry

            'which data is enabled
            If ckbEnableQL.Checked Then
                ' Each bit is set with Or and cleared with And Not, so other bits in gdwSettings,
                ' such as the collection bits, keep their values.
                gdwSettings = gdwSettings Or QL_SETTINGS_PIM_ENABLED
            Else
                gdwSettings = gdwSettings And (Not QL_SETTINGS_PIM_ENABLED)
            End If

            If ckbEnableCalendar.Checked Then
                gdwSettings = gdwSettings Or QL_SETTINGS_CALENDAR_ENABLED
            Else
                gdwSettings = gdwSettings And (Not QL_SETTINGS_CALENDAR_ENABLED)
            End If

            If ckbEnableContacts.Checked Then
                gdwSettings = gdwSettings Or QL_SETTINGS_CONTACTS_ENABLED
            Else
                gdwSettings = gdwSettings And (Not QL_SETTINGS_CONTACTS_ENABLED)
            End If

            If ckbEnableTasks.Checked Then
                gdwSettings = gdwSettings Or QL_SETTINGS_TASKS_ENABLED
            Else
                gdwSettings = gdwSettings And (Not QL_SETTINGS_TASKS_ENABLED)
            End If

            'Calendar days before/after
            gdwCalendarDaysBefore = CInt(txbCalDaysBefore.Text)
            gdwCalendarDaysAfter = CInt(txbCalDaysAfter.Text)
            'Tasks days before/after
            gdwTasksDaysBefore = CInt(txbTskDaysBefore.Text)
            gdwTasksDaysAfter = CInt(txbTskDaysAfter.Text)

            ' The collection bits are replaced as a group: first cleared, then filled from
            ' gdwPendingSettings. If the advanced dialog was not visited, the stored bits stay as
            ' they are. If it was visited but the pending collection bits are still zero, the
            ' stored collection bits become zero.
            If gblnAdvancedVisited = kblnTrue Then
                'which data is displayed in the Owner field
                gdwSettings = gdwSettings And (Not QL_SETTINGS_COLLECTION)
                gdwSettings = gdwSettings Or (gdwPendingSettings And QL_SETTINGS_COLLECTION)
            End If

            ' Assignment shares the array reference. The committed variable keeps this array after
            ' the ReDim calls below, because ReDim without Preserve gives the pending variable a
            ' new array.
            If gblnSelCalFoldersVisited = kblnTrue Then
                'Calendar folders
                gastrCalendarFolders = gastrPendingCalendarFolders
                gastrCalendarFolderIDs = gastrPendingCalendarFolderIDs
            End If
            If gblnSelCalDataVisited = kblnTrue Then
                'Calendar data
                gdwCalendarData = gdwPendingCalendarData
            End If

            If gblnSelConFoldersVisited = kblnTrue Then
                'Contacts folders
                gastrContactsFolders = gastrPendingContactsFolders
                gastrContactsFolderIDs = gastrPendingContactsFolderIDs
            End If
            If gblnSelConDataVisited = kblnTrue Then
                'Contacts data
                gdwContactsData = gdwPendingContactsData
            End If

            If gblnSelTskFoldersVisited = kblnTrue Then
                'Tasks folders
                gastrTasksFolders = gastrPendingTasksFolders
                gastrTasksFolderIDs = gastrPendingTasksFolderIDs
            End If
            If gblnSelTskDataVisited = kblnTrue Then
                'Tasks data
                gdwTasksData = gdwPendingTasksData
            End If

            ' If this write throws, the Catch skips the reset below, so pending values and visited
            ' flags stay as they were.
            Utils.QLSetRegistrySettings()

            ' Same reset as in QLSettings_Load: pending settings mirror the committed ones minus
            ' the collection bits, and every pending array and visited flag starts over.
            gdwPendingSettings = gdwSettings
            gdwPendingSettings = gdwPendingSettings And (Not QL_SETTINGS_COLLECTION)
            ReDim gastrPendingCalendarFolders(0)
            ReDim gastrPendingCalendarFolderIDs(0)
            ReDim gastrPendingContactsFolders(0)
            ReDim gastrPendingContactsFolderIDs(0)
            ReDim gastrPendingTasksFolders(0)
            ReDim gastrPendingTasksFolderIDs(0)
            gdwPendingCalendarData = 0
            gdwPendingContactsData = 0
            gdwPendingTasksData = 0
            gblnSelCalFoldersVisited = False
            gblnSelConFoldersVisited = False
            gblnSelTskFoldersVisited = False
            gblnSelCalDataVisited = False
            gblnSelConDataVisited = False
            gblnSelTskDataVisited = False
            gblnAdvancedVisited = False
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Turning QL on re-enables the three section checkboxes and restores each section's controls
    ''' from its own Checked state. Collect Now is enabled only if at least one section is checked.
    ''' Turning it off disables the sections, Collect Now and Advanced, but leaves Erase Now enabled
    ''' and leaves the section Checked values untouched. The PIM bit itself is written only by
    ''' Apply.
    ''' </summary>
    Private Sub ckbEnableQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbEnableQL.CheckedChanged
        Utils.QLTraceEnter("ckbEnableQL_CheckedChanged")

        Try

            If m_blnLoading = False Then
                If ckbEnableQL.Checked Then
                    ckbEnableCalendar.Enabled = True
                    QLCEnableDisableCalendar(ckbEnableCalendar.Checked)
                    ckbEnableContacts.Enabled = True
                    QLCEnableDisableContacts(ckbEnableContacts.Checked)
                    ckbEnableTasks.Enabled = True
                    QLCEnableDisableTasks(ckbEnableTasks.Checked)

                    btnCollectNow.Enabled = ckbEnableCalendar.Checked Or ckbEnableContacts.Checked Or ckbEnableTasks.Checked
                    btnEraseNow.Enabled = True
                    btnAdvanced.Enabled = True

                Else
                    ckbEnableCalendar.Enabled = False
                    QLCEnableDisableCalendar(False)
                    ckbEnableContacts.Enabled = False
                    QLCEnableDisableContacts(False)
                    ckbEnableTasks.Enabled = False
                    QLCEnableDisableTasks(False)

                    btnCollectNow.Enabled = False
                    btnAdvanced.Enabled = False
                End If
            End If

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Enables or disables the calendar day boxes, their labels and the two calendar buttons; the
    ''' section checkbox is left to the callers.
    ''' </summary>
    Private Sub QLCEnableDisableCalendar(ByVal blnEnable As Boolean)
        Utils.QLTraceEnter("QLCEnableDisableCalendar")
        Try
            txbCalDaysBefore.Enabled = blnEnable
            txbCalDaysAfter.Enabled = blnEnable
            lblCalDaysBefore.Enabled = blnEnable
            lblCalDaysAfter.Enabled = blnEnable
            btnCalSelFolders.Enabled = blnEnable
            btnCalSelData.Enabled = blnEnable

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Contacts have no day range, so only the folder and data buttons follow the flag.
    ''' </summary>
    Private Sub QLCEnableDisableContacts(ByVal blnEnable As Boolean)
        Utils.QLTraceEnter("QLCEnableDisableContacts")
        Try
            btnConSelFolders.Enabled = blnEnable
            btnConSelData.Enabled = blnEnable
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Tasks counterpart of QLCEnableDisableCalendar, covering the day boxes, their labels and the
    ''' two task buttons.
    ''' </summary>
    Private Sub QLCEnableDisableTasks(ByVal blnEnable As Boolean)
        Utils.QLTraceEnter("QLCEnableDisableTasks")
        Try
            txbTskDaysBefore.Enabled = blnEnable
            txbTskDaysAfter.Enabled = blnEnable
            lblTskDaysBefore.Enabled = blnEnable
            lblTskDaysAfter.Enabled = blnEnable
            btnTskSelFolders.Enabled = blnEnable
            btnTskSelData.Enabled = blnEnable
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Unlike ckbEnableQL, this writes the calendar bit of gdwSettings immediately instead of
    ''' leaving it to Apply, so the bit stays changed even if Apply is never called. In continuous
    ''' collection mode, checking the box first clears and then sets the type 1 event handlers;
    ''' unchecking only clears them.
    ''' </summary>
    Private Sub ckbEnableCalendar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbEnableCalendar.CheckedChanged
        Utils.QLTraceEnter("ckbEnableCalendar_CheckedChanged")

        Try


            If m_blnLoading = False Then
                QLCEnableDisableCalendar(ckbEnableCalendar.Checked)
                If ckbEnableCalendar.Checked Then
                    gdwSettings = gdwSettings Or QL_SETTINGS_CALENDAR_ENABLED
                    btnCollectNow.Enabled = True
                    ' The masked collection field must equal QL_SETTINGS_COLLECTION_CONTINUOUS
                    ' exactly for the handlers to be touched.
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(1)
                        QLSetAllEventHandlersByType(1)
                    End If
                Else
                    ' Collect Now goes off only when the other two sections are also unchecked.
                    gdwSettings = gdwSettings And (Not QL_SETTINGS_CALENDAR_ENABLED)
                    If ckbEnableContacts.Checked = False And _
                       ckbEnableTasks.Checked = False Then
                        btnCollectNow.Enabled = False
                    End If
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(1)
                    End If
                End If
            End If

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Type 1 selects the calendar, the same code used for the calendar event handlers above.
    ''' ShowDialog blocks until the folder dialog closes, and the dialog is disposed afterwards.
    ''' </summary>
    Private Sub btnCalSelFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalSelFolders.Click

        Dim dlgSelFolders As QLSelFolders = New QLSelFolders(1)
        Utils.QLTraceEnter("btnCalSelFolders_Click")
        Try
            dlgSelFolders.ShowDialog()
            dlgSelFolders.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Shows the calendar data dialog modally and disposes it once it closes; this form reads
    ''' nothing back from it directly.
    ''' </summary>
    Private Sub btnCalSelData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalSelData.Click

        Dim dlgSelCalData As QLSelCalData = New QLSelCalData
        Utils.QLTraceEnter("btnCalSelData_Click")
        Try
            dlgSelCalData.ShowDialog()
            dlgSelCalData.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    Private Sub txbCalDaysBefore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCalDaysBefore.TextChanged
        Utils.QLTraceEnter("txbCalDaysBefore_TextChanged")
        Try
            If m_blnLoading = False Then
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Accepts whole numbers from 0 to 30 inclusive and shows a localized message box on failure;
    ''' the caller decides whether to cancel. The inner Try catches text CInt cannot convert, such
    ''' as an empty box or letters, and AndAlso then skips the range test. Examples: 0 and 30 pass,
    ''' while 31 and -1 fail the range test. CInt rounds, so 30.4 becomes 30 and passes.
    ''' </summary>
    Private Function QLCValidateDaysBeforeAfter(ByVal strValue As String) As Boolean
        Dim vbRet As Boolean
        Utils.QLTraceEnter("QLCValidateDaysBeforeAfter")

        Try
            vbRet = True
            Try
                Dim dwTmp As Object
                dwTmp = CInt(strValue)
            Catch
                vbRet = False
            End Try
            If vbRet AndAlso ((CInt(strValue) < 0) Or (CInt(strValue) > 30)) Then
                vbRet = False
            End If
            ' The message and the dialog title come from the same resources as the form's own
            ' captions.
            If vbRet = False Then 'Error msg
                Dim resQLStrings As System.Resources.ResourceManager = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType().Assembly)
                Dim strErrMsg As String = resQLStrings.GetString("QL_DAYS_BEFORE_AFTER_LIMIT")
                Dim strErrTitle As String = resQLStrings.GetString("QL_SET_TITLE")
                MsgBox(strErrMsg, MsgBoxStyle.OKOnly, strErrTitle)
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
        Return vbRet
    End Function

    ''' <summary>
    ''' Cancelling Validating keeps focus in the box until the value is in range. A valid value is
    ''' stored in gdwCalendarDaysBefore at once, before Apply, which parses the text again.
    ''' </summary>
    Private Sub txbCalDaysBefore_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbCalDaysBefore.Validating
        Dim vbRet As Boolean
        Utils.QLTraceEnter("txbCalDaysBefore_Validating")
        Try
            vbRet = QLCValidateDaysBeforeAfter(txbCalDaysBefore.Text)
            If vbRet Then
                gdwCalendarDaysBefore = CInt(txbCalDaysBefore.Text)
            Else
                e.Cancel = True
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    Private Sub txbCalDaysAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbCalDaysAfter.TextChanged
        Utils.QLTraceEnter("txbCalDaysAfter_TextChanged")
        Try
            If m_blnLoading = False Then
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Same pattern as txbCalDaysBefore_Validating, storing into gdwCalendarDaysAfter.
    ''' </summary>
    Private Sub txbCalDaysAfter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbCalDaysAfter.Validating
        Dim vbRet As Boolean
        Utils.QLTraceEnter("txbCalDaysAfter_Validating")
        Try
            vbRet = QLCValidateDaysBeforeAfter(txbCalDaysAfter.Text)
            If vbRet Then
                gdwCalendarDaysAfter = CInt(txbCalDaysAfter.Text)
            Else
                e.Cancel = True
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Contacts version of ckbEnableCalendar_CheckedChanged: it writes the contacts bit at once and
    ''' uses event handler type 2.
    ''' </summary>
    Private Sub ckbEnableContacts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbEnableContacts.CheckedChanged
        Utils.QLTraceEnter("ckbEnableContacts_CheckedChanged")
        Try
            If m_blnLoading = False Then
                QLCEnableDisableContacts(ckbEnableContacts.Checked)
                If ckbEnableContacts.Checked Then
                    gdwSettings = gdwSettings Or QL_SETTINGS_CONTACTS_ENABLED
                    btnCollectNow.Enabled = True
                    ' The handlers are cleared and then set only in continuous collection mode;
                    ' otherwise only the bit and the buttons change.
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(2)
                        QLSetAllEventHandlersByType(2)
                    End If
                Else
                    gdwSettings = gdwSettings And (Not QL_SETTINGS_CONTACTS_ENABLED)
                    If ckbEnableCalendar.Checked = False And _
                       ckbEnableTasks.Checked = False Then
                        btnCollectNow.Enabled = False
                    End If
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(2)
                    End If
                End If
            End If

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Type 2 selects contacts, matching the code used for contacts event handlers.
    ''' </summary>
    Private Sub btnConSelFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConSelFolders.Click
        Dim dlgSelFolders As QLSelFolders = New QLSelFolders(2)
        Utils.QLTraceEnter("btnConSelFolders_Click")
        Try
            dlgSelFolders.ShowDialog()
            dlgSelFolders.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Shows the contacts data dialog modally and disposes it after it closes.
    ''' </summary>
    Private Sub btnConSelData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConSelData.Click
        Dim dlgSelConData As QLSelConData = New QLSelConData
        Utils.QLTraceEnter("btnConSelData_Click")
        Try
            dlgSelConData.ShowDialog()
            dlgSelConData.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Tasks version of ckbEnableCalendar_CheckedChanged: it writes the tasks bit at once and uses
    ''' event handler type 3.
    ''' </summary>
    Private Sub ckbEnableTasks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbEnableTasks.CheckedChanged
        Utils.QLTraceEnter("ckbEnableTasks_CheckedChanged")
        Try
            If m_blnLoading = False Then
                QLCEnableDisableTasks(ckbEnableTasks.Checked)
                If ckbEnableTasks.Checked Then
                    gdwSettings = gdwSettings Or QL_SETTINGS_TASKS_ENABLED
                    btnCollectNow.Enabled = True
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(3)
                        QLSetAllEventHandlersByType(3)
                    End If
                Else
                    gdwSettings = gdwSettings And (Not QL_SETTINGS_TASKS_ENABLED)
                    If ckbEnableCalendar.Checked = False And _
                       ckbEnableContacts.Checked = False Then
                        btnCollectNow.Enabled = False
                    End If
                    If (gdwSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                        QLClearAllEventHandlersByType(3)
                    End If

                End If
            End If

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Type 3 selects tasks, matching the code used for tasks event handlers.
    ''' </summary>
    Private Sub btnTskSelFolders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTskSelFolders.Click
        Dim dlgSelFolders As QLSelFolders = New QLSelFolders(3)
        Utils.QLTraceEnter("btnTskSelFolders_Click")
        Try
            dlgSelFolders.ShowDialog()
            dlgSelFolders.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Shows the tasks data dialog modally and disposes it after it closes.
    ''' </summary>
    Private Sub btnTskSelData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTskSelData.Click
        Dim dlgSelTskData As QLSelTskData = New QLSelTskData
        Utils.QLTraceEnter("btnTskSelData_Click")
        Try
            dlgSelTskData.ShowDialog()
            dlgSelTskData.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    Private Sub txbTskDaysBefore_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbTskDaysBefore.TextChanged
        Utils.QLTraceEnter("txbTskDaysBefore_TextChanged")
        Try
            If m_blnLoading = False Then
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Tasks variant of the days validation; a valid value goes into gdwTasksDaysBefore
    ''' immediately.
    ''' </summary>
    Private Sub txbTskDaysBefore_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbTskDaysBefore.Validating
        Dim vbRet As Boolean
        Utils.QLTraceEnter("txbTskDaysBefore_Validating")
        Try
            vbRet = QLCValidateDaysBeforeAfter(txbTskDaysBefore.Text)
            If vbRet Then
                gdwTasksDaysBefore = CInt(txbTskDaysBefore.Text)
            Else
                e.Cancel = True
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    Private Sub txbTskDaysAfter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbTskDaysAfter.TextChanged
        Utils.QLTraceEnter("txbTskDaysAfter_TextChanged")
        Try
            If m_blnLoading = False Then
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Tasks variant; a valid value goes into gdwTasksDaysAfter immediately.
    ''' </summary>
    Private Sub txbTskDaysAfter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txbTskDaysAfter.Validating
        Dim vbRet As Boolean
        Utils.QLTraceEnter("txbTskDaysAfter_Validating")
        Try
            vbRet = QLCValidateDaysBeforeAfter(txbTskDaysAfter.Text)
            If vbRet Then
                gdwTasksDaysAfter = CInt(txbTskDaysAfter.Text)
            Else
                e.Cancel = True
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Starts a collection unless one is already running. If the gather thread and the progress
    ''' thread are both alive, the progress dialog is restored and activated through
    ''' QLOnProgressDlg. If only the gather thread is alive, a message says gathering is under way.
    ''' Either way fGatheringActive stops a second run. With no gather thread, or a finished one,
    ''' gblnShowProgress is set True before QLStartGatherThreads is called.
    ''' </summary>
    Private Sub btnCollectNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollectNow.Click
        Const kblnTrue As Boolean = True
        Dim resQLStrings As System.Resources.ResourceManager
        Dim fGatheringActive As Boolean
        Dim strTmp As String
        Dim strTitle As String

        Utils.QLTraceEnter("btnCollectNow_Click")
        Try
            resQLStrings = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType().Assembly)
            ' Cleared on every click, even when no new run is started.
            gblnGlobalErrorFlag = False
            fGatheringActive = False
            If gthrGatherThread IsNot Nothing Then
                If gthrGatherThread.IsAlive = kblnTrue Then
                    If gthrProgressThread.IsAlive Then
                        ' The progress dialog is restored and activated inside a lambda passed to
                        ' QLOnProgressDlg, not directly from this handler.
                        QLOnProgressDlg(Sub()
                            gdlgProgress.WindowState = FormWindowState.Normal
                            gdlgProgress.Activate()
                        End Sub)
                    Else
                        strTmp = resQLStrings.GetString("QL_ALREADY_GATHERING")
                        strTitle = resQLStrings.GetString("QL_SET_TITLE")
                        MsgBox(strTmp, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, strTitle)
                    End If
                    fGatheringActive = True
                End If
            End If
            If fGatheringActive = False Then
                gblnShowProgress = True
                QLStartGatherThreads()
            End If

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Asks for confirmation in a system-modal Yes/No box, then looks up the drive letter. An empty
    ''' result only shows a message. Otherwise Calendar.XML, Contacts.XML and Tasks.XML are deleted
    ''' from the QLook folder on that drive. This stays available even while QL is disabled.
    ''' </summary>
    Private Sub btnEraseNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseNow.Click
        Dim resQLStrings As System.Resources.ResourceManager
        Dim strTmp As String

        Utils.QLTraceEnter("btnEraseNow_Click")
        Try
            resQLStrings = New System.Resources.ResourceManager("SyviTor.Strings", Me.GetType().Assembly)
            strTmp = resQLStrings.GetString("QL_ARE_YOU_SURE")

            If MsgBox(strTmp, MsgBoxStyle.YesNo Or MsgBoxStyle.SystemModal, "QuickLook") = MsgBoxResult.Yes Then
                gstrCFDriveLetter = QLGetCFDriveLetter()
                If (gstrCFDriveLetter = "") Then
                    strTmp = resQLStrings.GetString("QL_NO_CF_FOUND_FOR_ERASE")
                    MsgBox(strTmp)
                Else
                    ' File.Delete does nothing for a file that is already gone, but a missing
                    ' QLook folder throws, skips the remaining deletes and goes to QLErrMsg. The
                    ' resolved path is kept in the global gstrSyviTorDir, not in a local.
                    gstrSyviTorDir = System.IO.Path.GetFullPath(gstrCFDriveLetter + "\QLook")

                    ' Delete data files
                    System.IO.File.Delete(gstrSyviTorDir + "\Calendar.XML")
                    System.IO.File.Delete(gstrSyviTorDir + "\Contacts.XML")
                    System.IO.File.Delete(gstrSyviTorDir + "\Tasks.XML")
                End If
            End If

        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    ''' <summary>
    ''' Shows the advanced dialog modally. Apply takes collection bits from gdwPendingSettings only
    ''' when gblnAdvancedVisited is True.
    ''' </summary>
    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        Dim dlgSelAdvanced As QLAdvanced = New QLAdvanced

        Utils.QLTraceEnter("btnAdvanced_Click")
        Try
            dlgSelAdvanced.ShowDialog()
            dlgSelAdvanced.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()

    End Sub

    ''' <summary>
    ''' Apply catches its own exceptions, so Close runs even when saving failed.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Apply()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hands the help file path under gstrQLHomeDir to the shell, which opens it with the program
    ''' registered for that file type.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        System.Diagnostics.Process.Start(gstrQLHomeDir + "\QuickLook.CHM")
    End Sub

    ''' <summary>
    ''' The about box is shown modally through a Form variable and disposed once it closes.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim AboutThis As Form
        Utils.QLTraceEnter("btnAbout_Click")
        Try
            AboutThis = New QLAbout
            AboutThis.ShowDialog()
            AboutThis.Dispose()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

End Class
