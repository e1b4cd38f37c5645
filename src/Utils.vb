Option Strict Off
Option Explicit On 

Imports System.Resources
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Imports Microsoft.Win32
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' Per-user settings under HKCU, card drive lookup, folder selection checks, the trace stack used
''' in error messages, and the log file.
''' </summary>
Module Utils

    '
    '----------------------------------------------------------------------------
    'PUBLIC Function QLGetRegistrySettings()
    '
    'DESCRIPTION:
    '	Get the registry settings for QuickLook
    '
    'SYNTAX:
    '	blnResult = QLGetRegistrySettings()
    '
    'MEMBER OF:
    '	Utils
    '
    'INPUT:	-
    'OUTPUT:	Boolean - (T/F) Success
    '----------------------------------------------------------------------------
    '
    Public Function QLGetRegistrySettings() As Boolean
        ' Loads the settings key into the globals and returns False if anything throws. The key is
        ' expected to exist already; QLCheckRegistryForCurrentUser creates it with defaults.
        Dim intIndex As Integer
        Dim rkQuickLook As Microsoft.Win32.RegistryKey
        Dim strFolderList As String
        Dim blnResult As Boolean = True

        QLTraceEnter("QLGetRegistrySettings")

        Try
            Dim strRegSubKey As String = "Software\CYNOTRO\QuickLook"

            ' OpenSubKey returns Nothing when the key is missing. The next line then throws, so
            ' the catch logs the error and the function returns False.
            rkQuickLook = Registry.CurrentUser.OpenSubKey(strRegSubKey)

            ' GetValue returns Nothing for a missing value, and CType(Nothing, Integer) yields 0,
            ' so a missing number loads as 0 instead of failing.
            gdwSettings = CType(rkQuickLook.GetValue("Settings"), Integer)
            gdwCalendarDaysBefore = CType(rkQuickLook.GetValue("CalendarDaysBefore"), Integer)
            gdwCalendarDaysAfter = CType(rkQuickLook.GetValue("CalendarDaysAfter"), Integer)
            gdwTasksDaysBefore = CType(rkQuickLook.GetValue("TasksDaysBefore"), Integer)
            gdwTasksDaysAfter = CType(rkQuickLook.GetValue("TasksDaysAfter"), Integer)

            ' A missing multi-string value leaves the array Nothing, and the loops below then
            ' throw. Globals assigned before that point keep their new values even though the
            ' function returns False.
            gastrCalendarFolders = CType(rkQuickLook.GetValue("CalendarFolders"), String())
            gastrCalendarFolderIDs = CType(rkQuickLook.GetValue("CalendarFolderIDs"), String())
            gastrContactsFolders = CType(rkQuickLook.GetValue("ContactsFolders"), String())
            gastrContactsFolderIDs = CType(rkQuickLook.GetValue("ContactsFolderIDs"), String())
            gastrTasksFolders = CType(rkQuickLook.GetValue("TasksFolders"), String())
            gastrTasksFolderIDs = CType(rkQuickLook.GetValue("TasksFolderIDs"), String())

            gdwCalendarData = CType(rkQuickLook.GetValue("CalendarData"), Integer)
            gdwContactsData = CType(rkQuickLook.GetValue("ContactsData"), Integer)
            gdwTasksData = CType(rkQuickLook.GetValue("TasksData"), Integer)

            ' Bit 64 of Settings controls encryption. The default 127 And 64 = 64 turns it on,
            ' while 63 And 64 = 0 turns it off.
            gblnUseEncryption = (gdwSettings And QL_SETTINGS_USE_ENCRYPTION) <> 0

            For intIndex = gastrCalendarFolders.GetLowerBound(0) To _
                            gastrCalendarFolders.GetUpperBound(0)
                strFolderList = strFolderList & gastrCalendarFolders(intIndex) _
                                & ", "
            Next

            strFolderList = ""
            For intIndex = gastrCalendarFolderIDs.GetLowerBound(0) To _
                           gastrCalendarFolderIDs.GetUpperBound(0)
                strFolderList = strFolderList & gastrCalendarFolderIDs(intIndex) _
                               & ", "
            Next

            strFolderList = ""
            For intIndex = gastrContactsFolders.GetLowerBound(0) To _
                           gastrContactsFolders.GetUpperBound(0)
                strFolderList = strFolderList & gastrContactsFolders(intIndex) _
                               & ", "
            Next

            strFolderList = ""
            For intIndex = gastrTasksFolders.GetLowerBound(0) To _
                           gastrTasksFolders.GetUpperBound(0)
                strFolderList = strFolderList & gastrTasksFolders(intIndex) _
                               & ", "
            Next

            rkQuickLook.Close()

        Catch
            'Assume is new user..  Don't bother them with a message....
            QLErrMsg()
            blnResult = False
        End Try

        QLTraceExit()
        Return blnResult
    End Function

    '
    '----------------------------------------------------------------------------
    'PUBLIC Function QLSetRegistrySettings()
    '
    'DESCRIPTION:
    '	Save the registry settings for QuickLook
    '
    'SYNTAX:
    '	blnResult = QLSetRegistrySettings()
    '
    'MEMBER OF:
    '	Utils
    '
    'INPUT:	-
    'OUTPUT:	Boolean - (T/F) Success
    '----------------------------------------------------------------------------
    '
    Public Function QLSetRegistrySettings() As Boolean
        ' Writes the globals back to the existing key. If the key is missing, OpenSubKey returns
        ' Nothing, the first SetValue throws, and the function returns False.
        Dim rkQuickLook As Microsoft.Win32.RegistryKey
        Dim blnResult As Boolean = True
        Dim strArray(0) As String
        QLTraceEnter("QLSetRegistrySettings")

        Try
            Dim strRegSubKey As String

            ' A one-element array holding an empty string is written in place of an unset folder
            ' list, so the registry always gets a multi-string value.
            strArray(0) = ""

            strRegSubKey = "Software\CYNOTRO\QuickLook"

            rkQuickLook = Registry.CurrentUser.OpenSubKey(strRegSubKey, True)

            rkQuickLook.SetValue("Settings", gdwSettings)
            rkQuickLook.SetValue("CalendarDaysBefore", gdwCalendarDaysBefore)
            rkQuickLook.SetValue("CalendarDaysAfter", gdwCalendarDaysAfter)
            rkQuickLook.SetValue("TasksDaysBefore", gdwTasksDaysBefore)
            rkQuickLook.SetValue("TasksDaysAfter", gdwTasksDaysAfter)
            ' Only element 0 is checked. When it is Nothing, the ID list is replaced by the blank
            ' array too, whatever it holds. If the array itself is Nothing, this line throws after
            ' the numeric values are already saved.
            If gastrCalendarFolders(0) Is Nothing Then
                rkQuickLook.SetValue("CalendarFolders", strArray)
                rkQuickLook.SetValue("CalendarFolderIDs", strArray)
            Else
                rkQuickLook.SetValue("CalendarFolders", gastrCalendarFolders)
                rkQuickLook.SetValue("CalendarFolderIDs", gastrCalendarFolderIDs)
            End If

            If gastrContactsFolders(0) Is Nothing Then
                rkQuickLook.SetValue("ContactsFolders", strArray)
                rkQuickLook.SetValue("ContactsFolderIDs", strArray)
            Else
                rkQuickLook.SetValue("ContactsFolders", gastrContactsFolders)
                rkQuickLook.SetValue("ContactsFolderIDs", gastrContactsFolderIDs)
            End If

            If gastrTasksFolders(0) Is Nothing Then
                rkQuickLook.SetValue("TasksFolders", strArray)
                rkQuickLook.SetValue("TasksFolderIDs", strArray)
            Else
                rkQuickLook.SetValue("TasksFolders", gastrTasksFolders)
                rkQuickLook.SetValue("TasksFolderIDs", gastrTasksFolderIDs)
            End If

            rkQuickLook.SetValue("CalendarData", gdwCalendarData)
            rkQuickLook.SetValue("ContactsData", gdwContactsData)
            rkQuickLook.SetValue("TasksData", gdwTasksData)

            rkQuickLook.Close()

        Catch
            'Assume is new user..  Don't bother them with a message....
            QLErrMsg()
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult
    End Function

    '
    '----------------------------------------------------------------------------
    'PUBLIC Function QLCheckRegistryForCurrentUser
    '
    'DESCRIPTION:
    '	Check the HKCU registry, create the QuickLook key if it does not exist.
    '
    'SYNTAX:
    '	blnResult = QLCheckRegistryForCurrentUser
    '
    'MEMBER OF:
    '	Utils
    '
    'INPUT:	-
    'OUTPUT:	Boolean - (T/F) Success
    '----------------------------------------------------------------------------
    '
    Public Function QLCheckRegistryForCurrentUser() As Boolean
        ' Creates the settings key with defaults only when it is missing, so existing user values
        ' are never overwritten. It also sets CheckAdminSettings on every call.
        QLTraceEnter("QLCheckRegistryForCurrentUser")

        Dim rkQuickLook As Microsoft.Win32.RegistryKey
        Dim blnResult As Boolean = True

        Dim strArray(0) As String
        Dim strError As String

        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())

        Try
            strArray(0) = ""
            Dim strRegSubKey As String = "Software\CYNOTRO\QuickLook"

            rkQuickLook = Registry.CurrentUser.OpenSubKey(strRegSubKey, True)
            If rkQuickLook Is Nothing Then
                strError = rm.GetString("QL_CREATING_REG_DEFAULTS")
                strError = String.Format(strError, strRegSubKey)
                QLWriteLog(strError)
                rkQuickLook = Registry.CurrentUser.CreateSubKey(strRegSubKey)

                ' If CreateSubKey fails, the failure is only logged: no defaults are written and
                ' the function still returns True.
                If rkQuickLook Is Nothing Then
                    strError = rm.GetString("QL_ERROR_CREATING_KEY")
                    strError = String.Format(strError, strRegSubKey)
                    QLWriteLog(strError)
                Else
                    'Set defaults for first time run of QuickLook!
                    rkQuickLook.SetValue("Settings", 127)
                    ' The Settings default of 127 written above includes bit 64, so encryption
                    ' starts on for a new user.
                    rkQuickLook.SetValue("CalendarDaysBefore", 30)
                    rkQuickLook.SetValue("CalendarDaysAfter", 30)
                    rkQuickLook.SetValue("TasksDaysBefore", 30)
                    rkQuickLook.SetValue("TasksDaysAfter", 30)
                    'creates a blank set of values so user hasn't selected
                    'any folders
                    rkQuickLook.SetValue("CalendarFolders", strArray)
                    ' Each folder list starts as one empty entry rather than no value, so
                    ' QLGetRegistrySettings and the selection lookups can index and loop over it.
                    rkQuickLook.SetValue("CalendarFolderIDs", strArray)
                    rkQuickLook.SetValue("ContactsFolders", strArray)
                    rkQuickLook.SetValue("ContactsFolderIDs", strArray)
                    rkQuickLook.SetValue("TasksFolders", strArray)
                    rkQuickLook.SetValue("TasksFolderIDs", strArray)
                    rkQuickLook.SetValue("CalendarData", 1023)
                    rkQuickLook.SetValue("ContactsData", 2047)
                    rkQuickLook.SetValue("TasksData", 31)
                    rkQuickLook.SetValue("DefaultsSet", 0)
                    rkQuickLook.Close()
                End If
            Else
                rkQuickLook.Close()
            End If
            'Have to force security settings cache to refresh
            strRegSubKey = "Software\Policies\Microsoft\Security"

            ' This runs on every call, whether or not the settings key already existed, and
            ' creates the policy key if it is absent.
            rkQuickLook = Registry.CurrentUser.OpenSubKey(strRegSubKey, True)
            If rkQuickLook Is Nothing Then
                strError = rm.GetString("QL_CREATING_REG_DEFAULTS")
                strError = String.Format(strError, strRegSubKey)
                QLWriteLog(strError)
                rkQuickLook = Registry.CurrentUser.CreateSubKey(strRegSubKey)

                If rkQuickLook Is Nothing Then
                    strError = rm.GetString("QL_ERROR_CREATING_KEY")
                    strError = String.Format(strError, strRegSubKey)
                    QLWriteLog(strError)
                Else
                    'Make Outlook re-check the admin security settings
                    rkQuickLook.SetValue("CheckAdminSettings", 1)
                    rkQuickLook.Close()
                End If
            Else
                rkQuickLook.SetValue("CheckAdminSettings", 1)
                rkQuickLook.Close()
            End If


        Catch
            'Assume is new user..  Don't bother them with a message....
            QLErrMsg()
            blnResult = False

        End Try

        QLTraceExit()
        Return blnResult
    End Function

    ''' <summary>
    ''' Returns the card as "X:" or an empty string when there is no card or the native call fails.
    ''' Callers test only for the empty string.
    ''' </summary>
    Public Function QLGetCFDriveLetter() As String
        QLTraceEnter("QLGetCFDriveLetter")
        Dim chrLetter As Char
        Dim strResult As String
        '----------------------------------------------------------------------------
        'Does it matter which drive letter is found?  If multiple drives are
        'attached to the device, this routine only returns the first drive
        'found.	This is the behavior of the original QuickLook software.
        '----------------------------------------------------------------------------
        '
        Try
            chrLetter = QLUtil_DLL.GetCFDrive()
            ' GetCFDrive reports "no card" as the character "0", not as a null character.
            If chrLetter = "0" Then
                strResult = "" 'No compact Flash found
            Else
                strResult = chrLetter & ":"
            End If 'If chrLetter = "0" Then
        Catch
            QLErrMsg()
            strResult = ""

        End Try

        QLTraceExit()
        Return strResult
    End Function


    '
    '----------------------------------------------------------------------------
    'PUBLIC Function QLIsFolderSelected
    '
    'DESCRIPTION:
    '   Returns TRUE if a folder is selected by the user to have it's contents backed
    '   up to the CF. Otherwise returns FALSE.
    '
    'SYNTAX:
    '   blnResult = QLIsFolderSelected(FolderPath)
    '
    'MEMBER OF:
    '   Utils
    '
    'INPUT  fldFolder (Outlook.MAPIFolder): The folder we wish to query the user selection of.
    'OUTPUT:  Boolean - Is the folder selected?
    '----------------------------------------------------------------------------
    '
    Public Function QLIsFolderSelected(ByVal fldFolder As Outlook.MAPIFolder) As Boolean
        ' A folder counts as selected only if its FolderPath equals a stored entry exactly. The
        ' comparison is binary, so it is case-sensitive. fldFolder must not be Nothing, because
        ' FolderPath is read before the Try.
        Dim blnResult As Boolean = False
        QLTraceEnter("QLIsFolderSelected", "Folder = '" & fldFolder.FolderPath & "'")

        Dim intI As Integer
        Dim strArray() As String

        Try
            Select Case fldFolder.DefaultItemType
                Case Outlook.OlItemType.olAppointmentItem
                    strArray = gastrCalendarFolders
                Case Outlook.OlItemType.olContactItem
                    strArray = gastrContactsFolders
                Case Outlook.OlItemType.olTaskItem
                    strArray = gastrTasksFolders
                Case Else
                    'If a Outlook folder is not of what type we are listing
                    'we don't care about it.
                    QLTraceExit("Uninteresting folder type.")
                    Return False
            End Select

            ' If the chosen list is Nothing, the exception is caught and logged, and the folder
            ' reports as not selected.
            For intI = strArray.GetLowerBound(0) To strArray.GetUpperBound(0)
                If fldFolder.FolderPath = strArray(intI) Then
                    blnResult = True
                    ' Setting the counter past the upper bound makes Next end the loop after the
                    ' first match.
                    intI = strArray.GetUpperBound(0) + 1 'end loop
                End If
            Next intI
        Catch
            QLErrMsg()
        End Try

        QLTraceExit(blnResult.ToString)
        Return blnResult

    End Function

    ''' <summary>
    ''' Same test, except that a kind whose gblnSel...Visited flag is True is checked against the
    ''' pending list instead of the saved one. Errors are logged under the name QLIsFolderSelected.
    ''' </summary>
    Public Function QLIsFolderSelectedEx(ByVal fldFolder As Outlook.MAPIFolder) As Boolean
        Dim blnResult As Boolean = False
        QLTraceEnter("QLIsFolderSelected", "Folder = '" & fldFolder.FolderPath & "'")

        Dim intI As Integer
        Dim strArray() As String

        Try
            Select Case fldFolder.DefaultItemType
                Case Outlook.OlItemType.olAppointmentItem
                    If gblnSelCalFoldersVisited = True Then
                        strArray = gastrPendingCalendarFolders
                    Else
                        strArray = gastrCalendarFolders
                    End If
                Case Outlook.OlItemType.olContactItem
                    If gblnSelConFoldersVisited = True Then
                        strArray = gastrPendingContactsFolders
                    Else
                        strArray = gastrContactsFolders
                    End If
                Case Outlook.OlItemType.olTaskItem
                    If gblnSelTskFoldersVisited = True Then
                        strArray = gastrPendingTasksFolders
                    Else
                        strArray = gastrTasksFolders
                    End If
                Case Else
                    'If a Outlook folder is not of what type we are listing
                    'we don't care about it.
                    QLTraceExit("Uninteresting folder type.")
                    Return False
            End Select

            For intI = strArray.GetLowerBound(0) To strArray.GetUpperBound(0)
                If fldFolder.FolderPath = strArray(intI) Then
                    blnResult = True
                    intI = strArray.GetUpperBound(0) + 1 'end loop
                End If
            Next intI
        Catch
            QLErrMsg()
        End Try

        QLTraceExit(blnResult.ToString)
        Return blnResult

    End Function



    '*
    '	Function:         QLTraceEnter
    '	Description:      Places Function/Sub in trace stack
    '	Inputs:           ByVal sFunSubName     (String)
    '	Returns:          (None)
    '*
    '
    Public Sub QLTraceEnter(ByVal sFunSubName As String)
        ' QLTraceExit does not pop this stack. Peek in QLErrMsg therefore returns the most
        ' recently entered name, which need not be the routine that failed.
        gQLTraceStack.Push(sFunSubName)
    End Sub
    '
    '	Function:         QLTraceEnter
    '	Description:      Places Function/Sub in trace stack
    '	Inputs:           ByVal sFunSubName     (String)
    '	Returns:          (None)
    '*
    '
    Public Sub QLTraceEnter(ByVal sFunSubName As String, _
                    ByVal blnSilent As Boolean)
        ' blnSilent has no effect; only the push happens.
        gQLTraceStack.Push(sFunSubName)

        If blnSilent = False Then
        End If

    End Sub

    '
    '	Function:         QLTraceEnter
    '	Description:      Places Function/Sub in trace stack
    '	Inputs:           ByVal sFunSubName     (String)
    '	Returns:          (None)
    '*
    '
    Public Sub QLTraceEnter(ByVal sFunSubName As String, _
                    ByVal sExtraInfo As String)
        ' sExtraInfo is not stored; only the name is pushed.
        gQLTraceStack.Push(sFunSubName)

    End Sub

    '
    '	Function:         QLTraceExit
    '	Description:      Marks the exit of a Function/Sub (no action)
    '	Inputs:           (None)
    '	Returns:          (None)
    '*
    '
    Public Sub QLTraceExit()
    End Sub
    '
    '	Function:         QLTraceExit
    '	Description:      Marks the exit of a Function/Sub (no action)
    '	Inputs:           ByVal sExtraInfo      (String)
    '	Returns:          (None)
    '*
    '
    Public Sub QLTraceExit(ByVal sExtraInfo As String)
    End Sub

    Public Sub QLErrMsg()
        Dim strError As String

        ' Err holds the exception only inside a Catch, so this must be called from a Catch block.
        ' Peek throws if nothing has been pushed yet.
        strError = ("Error number " & Err.Number _
                & " occurred in " & gQLTraceStack.Peek() & "() of object " _
                & Err.Source & ": " & vbCrLf & Err.Description)

        QLWriteLog(strError)
        gblnGlobalErrorFlag = True
    End Sub
    '
    '----------------------------------------------------------------------------
    'PUBLIC Sub Utils.QLWriteLog
    '
    'DESCRIPTION:
    '	Adds a line to the Error log file.
    '
    'SYNTAX:
    '	Call QLWriteLog String
    '
    'MEMBER OF:
    '	Utils
    '
    'INPUT:	String - Data to add to the log file.
    'OUTPUT:	-
    '----------------------------------------------------------------------------
    '
    Public Sub QLWriteLog(ByVal strData As String)
        ' The file is opened, appended to and closed on every call, so no handle stays open
        ' between entries. Shared access lets the log be viewed while it is written.
        gintLogFileNumber = FreeFile()

        FileOpen(gintLogFileNumber, gstrQLHomeDir & "\QLook.log", OpenMode.Append, OpenAccess.Write, OpenShare.Shared, -1)
        ' WriteLine encloses the string in double quotes. The "s" format gives a timestamp like
        ' yyyy-MM-ddTHH:mm:ss.
        WriteLine(gintLogFileNumber, "[" & Now.ToString("s") & "] " & strData)
        FileClose(gintLogFileNumber)

    End Sub
    '
    '----------------------------------------------------------------------------
    'PUBLIC Sub Utils.QLViewLog
    '
    'DESCRIPTION:
    '	Opens the QLook.log file with its associated program and waits
    '	until it is closed.
    '
    'SYNTAX:
    '	Call QLViewLog
    '
    'MEMBER OF:
    '	Utils
    '
    'INPUT:	None
    'OUTPUT:	-
    '----------------------------------------------------------------------------
    Public Sub QLViewLog()
        Dim SaveReportPath As String

        SaveReportPath = gstrQLHomeDir & "\QLook.log"
        ' Opens the log with its associated program, then blocks the calling thread until that
        ' program exits.
        Dim proc As Process = Process.Start(SaveReportPath)

        proc.EnableRaisingEvents = True
        proc.WaitForInputIdle()
        proc.WaitForExit()
        proc.Close()
    End Sub

End Module

''' <summary>
''' Native entry points. Declares without Auto marshal strings as ANSI, matching MessageBoxA.
''' FileEncrypt returns 0 on success, and GetCFDrive returns "0" when no card is present, as their
''' callers treat them.
''' </summary>
Public Class QLUtil_DLL
    '
    '----------------------------------------------------------------------------
    'DECLARE FUNCTION CFInit LIB QLUtil.dll ()
    '
    'DESCRIPTION:
    '	Native CFInit entry point of QLUtil
    '
    'MEMBER OF:
    '   QLUtil_DLL
    '
    'OUTPUT:	Integer
    '----------------------------------------------------------------------------
    '
    Declare Function CFInit Lib "QLUtil.dll" _
    Alias "CFInit" () As Integer

    '----------------------------------------------------------------------------
    'DECLARE FUNCTION GetDriveLetter LIB QLUtil.dll (OUT AnsiString)
    '
    'DESCRIPTION:
    '	Returns the drive letter of the Compact Flash
    '
    'MEMBER OF:
    '   QLUtil_DLL
    '----------------------------------------------------------------------------
    '
    Declare Function GetDriveLetter Lib "QLUtil.dll" _
    Alias "GetDriveLetter" (ByRef strDriveLetter As String) As Integer

    '----------------------------------------------------------------------------
    'DECLARE FUNCTION GetCFDrive LIB QLUtil.dll ()
    '
    'DESCRIPTION:
    '	Returns the drive letter of the Compact Flash
    '
    'MEMBER OF:
    '   QLUtil_DLL
    '
    'OUTPUT:	CHAR - Drive letter
    '----------------------------------------------------------------------------
    '
    Declare Auto Function GetCFDrive Lib "QLUtil.dll" _
    () As Char

    '----------------------------------------------------------------------------
    'DECLARE FUNCTION MessageBox LIB user32.dll
    '
    'DESCRIPTION:
    '	Defines the Win32 MessageBox function so that it can be called from managed code
    '----------------------------------------------------------------------------
    '
    Public Declare Function MyMessageBox Lib "user32.dll" Alias _
            "MessageBoxA" (ByVal hWnd As Integer, _
            ByVal txt As String, _
            ByVal caption As String, ByVal Typ As Integer) As Integer

    '----------------------------------------------------------------------------
    'DECLARE FileEncrypt
    '
    'DESCRIPTION:
    '	Defines the QLUTIL Encrypt function
    '----------------------------------------------------------------------------
    '
    Declare Function FileEncrypt Lib "QLUtil.dll" Alias _
           "FileEncrypt" (ByVal InFile As String, ByVal OutFile As String) As Integer

End Class
