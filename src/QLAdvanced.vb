'--------------------------------------------------------------------
'-- QuickLook
'-- Class: QLAdvanced object
'-- This object presents the 'Advanced' dialog to the user
'-- The user can set various advanced options
'--------------------------------------------------------------------

''' <summary>
''' This dialog writes the chosen refresh mode only into gdwPendingSettings. It also sets
''' gblnAdvancedVisited so that the next Load reads the pending value.
''' </summary>
Public Class QLAdvanced
    Inherits System.Windows.Forms.Form

    Sub New()
        MyBase.New()
        '-- Required for Windows Form Designer support
        Me.InitializeComponent()
    End Sub

    '--------------------------------------------------------------------
    '-- Name: QLAdvanced_Load
    '-- Invocation: Automatic
    ''' <summary>
    ''' Initialize the Advanced Page
    ''' </summary>
    '--------------------------------------------------------------------
    Private Sub QLAdvanced_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intRefrFreq As Integer
        QLTraceEnter("QLAdvanced_Load")

        Try

            '***
            '*** LOCALIZATION
            '***

            Dim objResMan As New System.Resources.ResourceManager("SyviTor.Strings", _
                Me.GetType.Assembly)

            '--------------------------------------------------------------------
            '--- Localize captions
            '--------------------------------------------------------------------

            '-- Form title bar
            Me.Text = objResMan.GetString("QL_ADV_TITLE")

            '-- Top part of the page
            Me.lblHeader.Text = objResMan.GetString("QL_ADV_HEADER")

            '-- Continuous
            Me.rbContinuous.Text = objResMan.GetString("QL_ADV_CONTINUOUS_HEADER")
            Me.lblContinuous.Text = objResMan.GetString("QL_ADV_CONTINUOUS_TEXT")

            '-- Startup
            Me.rbStartup.Text = objResMan.GetString("QL_ADV_STARTUP_HEADER")
            Me.lblStartup.Text = objResMan.GetString("QL_ADV_STARTUP_TEXT")

            '-- Manual
            Me.rbManual.Text = objResMan.GetString("QL_ADV_MANUAL_HEADER")
            Me.lblManual.Text = objResMan.GetString("QL_ADV_MANUAL_TEXT")

            '-- Buttons
            Me.btnInitCF.Text = objResMan.GetString("QL_ADV_INIT_CF_BTN")
            Me.btnViewLogFile.Text = objResMan.GetString("QL_ADV_VIEW_LOG_FILE_BTN")

            ' The OK and Cancel captions use shared keys without the QL_ADV_ prefix.
            Me.btnOK.Text = objResMan.GetString("QL_OK_BTN")
            Me.btnCancel.Text = objResMan.GetString("QL_CANCEL_BTN")

            '-- Tooltip
            Me.ttQLAdvanced.SetToolTip(Me.btnInitCF, objResMan.GetString("QL_ADV_TT_INIT_CF_BTN"))
            Me.ttQLAdvanced.SetToolTip(Me.btnViewLogFile, objResMan.GetString("QL_ADV_TT_VIEW_LOG_FILE_BTN"))

            Me.ttQLAdvanced.SetToolTip(Me.btnOK, objResMan.GetString("QL_TT_OK_BTN"))
            Me.ttQLAdvanced.SetToolTip(Me.btnCancel, objResMan.GetString("QL_TT_CANCEL_BTN"))

            '-- Release resources of Resource Manager
            objResMan.ReleaseAllResources()

            '***
            '*** END LOCALIZATION
            '***

            If gblnAdvancedVisited = True Then
                ' Bits 4 and 5 (mask 48) hold the refresh frequency, and dividing by 16 shifts
                ' them down. For example, 37 And 48 = 32, and 32 / 16 = 2, which is Startup. The
                ' masked value is always a multiple of 16, so CInt never rounds. Once the page has
                ' been visited, the pending value is shown so that reopening reflects the unsaved
                ' choice.
                intRefrFreq = CInt((gdwPendingSettings And QL_SETTINGS_COLLECTION) / 16)
            Else
                intRefrFreq = CInt((gdwSettings And QL_SETTINGS_COLLECTION) / 16)
            End If
            ' A value of 0 checks no button here, so the designer default (Manual) stays selected.
            If intRefrFreq = 1 Then
                '-- Continuous button
                Me.rbContinuous.Checked = True
            ElseIf intRefrFreq = 2 Then
                '-- Startup button
                Me.rbStartup.Checked = True
            ElseIf intRefrFreq = 3 Then
                '-- Manual button
                Me.rbManual.Checked = True
            End If

        Catch
            ' Errors are reported, and the dialog still opens with whatever was set before the
            ' failure.
            QLErrMsg()
        End Try

        QLTraceExit()
    End Sub

    '--------------------------------------------------------------------
    '-- Name: btnInitCF_Click
    '-- Invocation: Triggered by the Click event of the InitCF button
    '-- Return value: none
    '-- Description: The user wants to initialize the CF
    '--------------------------------------------------------------------
    Private Sub btnInitCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitCF.Click

        QLTraceEnter("btnInitCF_Click")

        Try
            '-- Initialize the CF
            QLUtil_DLL.CFInit()
        Catch
            QLErrMsg()
        End Try

        QLTraceExit()
    End Sub

    '--------------------------------------------------------------------
    '-- Name: btnCancel_Click
    '-- Invocation: Triggered by the Click event of the Cancel button
    '-- Parameters: none
    '-- Return value: none
    '-- Description: Close this dialog
    '--------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        QLTraceEnter("btnCancel_Click")

        Try

            '-- Just close
            Me.Close()

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()
    End Sub

    '--------------------------------------------------------------------
    '-- Name: btnOK_Click
    '-- Invocation: Triggered by the Click event of the OK button
    '-- Parameters: none
    '-- Return value: none
    '-- Description: Activate the newly selected refresh options
    ''' <summary>
    ''' The user clicked OK button.
    ''' </summary>
    '--------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        QLTraceEnter("btnOK_Click")

        Try
            ' Show the wait cursor before a possible Join or gather start, since either can take a
            ' while.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '-- Update the 'refresh scheme' in the global options

            Dim intRefrFreq As Integer = 0
            Dim blnDataFilesMissing As Boolean
            If Me.rbContinuous.Checked = True Then
                intRefrFreq = 1
            ElseIf Me.rbStartup.Checked = True Then
                intRefrFreq = 2
            ElseIf Me.rbManual.Checked = True Then
                intRefrFreq = 3
            End If

            If intRefrFreq = 1 Then
                '-- Continuous button is selected
                blnDataFilesMissing = False

                '-- Verify that all required data files are present
                '-- If not, we must force a Gather
                If (((gdwSettings And QL_SETTINGS_CALENDAR_ENABLED) = QL_SETTINGS_CALENDAR_ENABLED) _
                        And (IO.File.Exists(gstrTempSyviTorDir & "\" & "Calendar.XML") = False)) Then
                    blnDataFilesMissing = True
                End If
                If (((gdwSettings And QL_SETTINGS_CONTACTS_ENABLED) = QL_SETTINGS_CONTACTS_ENABLED) _
                        And (IO.File.Exists(gstrTempSyviTorDir & "\" & "Contacts.XML") = False)) Then
                    blnDataFilesMissing = True
                End If
                If (((gdwSettings And QL_SETTINGS_TASKS_ENABLED) = QL_SETTINGS_TASKS_ENABLED) _
                        And (IO.File.Exists(gstrTempSyviTorDir & "\" & "Tasks.XML") = False)) Then
                    blnDataFilesMissing = True
                End If
                ' Answering No still leaves Continuous selected and its event handlers set below,
                ' with the data files still missing.
                If blnDataFilesMissing = True Then
                    '-- Offer a new Gather
                    Dim intResponse As Microsoft.VisualBasic.MsgBoxResult
                    Dim objResMan As New System.Resources.ResourceManager("SyviTor.Strings", _
                        Me.GetType.Assembly)
                    Dim strMsg As String = objResMan.GetString("QL_NEED_FULL_GATHER_FIRST")
                    ' MsgBoxSetForeground brings the question in front of other windows.
                    intResponse = MsgBox(strMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "QuickLook")
                    If intResponse = MsgBoxResult.Yes Then
                        Dim blnAborted As Boolean = False
                        ' If a gather is already running, wait for it instead of starting a second
                        ' one. Join blocks this dialog's thread until that gather ends.
                        If gthrGatherThread Is Nothing = False Then
                            If gthrGatherThread.IsAlive = True Then
                                '-- Gather Thread was already started 
                                '-- possibly by another QuickLook client
                                blnAborted = True
                                ' Bring the progress dialog back to normal size so the user can
                                ' see why the dialog is waiting.
                                If gthrProgressThread.IsAlive Then
                                    '-- Restore visibility, we are going to wait
                                    QLOnProgressDlg(Sub()
                                        gdlgProgress.WindowState = FormWindowState.Normal
                                        gdlgProgress.Activate()
                                    End Sub)
                                End If
                                '-- Wait for the running Full Gather,
                                '-- but don't actually start a new one
                                gthrGatherThread.Join()
                            End If
                        End If
                        ' A new gather starts only when none was running and the user answered
                        ' Yes.
                        If blnAborted = False Then
                            '-- Start the Gather
                            gblnShowProgress = True
                            QLStartGatherThreads()
                        End If

                    End If
                End If

                '-- Set all event handlers
                QLSetAllEventHandlers()
            Else
                '-- Clear Event Sinks for Continuous Refresh
                QLClearAllEventHandlers()
            End If

            ' Clear bits 4 and 5 before ORing in the new code so that old bits cannot mix in. For
            ' example, Startup gives 2 * 16 = 32. If no button were checked, the field would be
            ' left as 0. Only the pending settings change here, and gdwSettings is untouched.
            gdwPendingSettings = gdwPendingSettings And (Not QL_SETTINGS_COLLECTION)
            intRefrFreq = intRefrFreq * 16
            gdwPendingSettings = gdwPendingSettings Or intRefrFreq

            '-- Remember that the user visited the Advanced page
            gblnAdvancedVisited = True

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            '-- Go away!
            Me.Close()

        Catch
            QLErrMsg()
        End Try

        QLTraceExit()

    End Sub

    '--------------------------------------------------------------------
    '-- Name: btnViewLogFile_Click
    '-- Invocation: Triggered by the Click event of the ViewLogFile button
    '-- Parameters: none
    '-- Return value: none
    '-- Description: View the QL log file.
    ''' <summary>
    ''' View QL Log File.
    ''' </summary>
    '--------------------------------------------------------------------
    Private Sub btnViewLogFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewLogFile.Click

        QLTraceEnter("btnViewLogFile_Click")

        Try
            QLViewLog()
        Catch
            QLErrMsg()
        End Try

        QLTraceExit()
    End Sub

End Class
