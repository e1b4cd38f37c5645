Option Strict On
Option Explicit On 

Imports System
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports System.Resources
Imports Microsoft.Win32
Imports System.Windows.Forms

''' <summary>
''' Copies the exported XML files from the temporary data directory to the QLook directory on the
''' card, encrypting them unless the caller turns that off.
''' </summary>
Module Write
    '----------------------------------------------------------------------------
    'PUBLIC Function QLWriteXML
    '
    'DESCRIPTION:
    '	Writes the Calendar, Contacts and Tasks XML files to the Compact Flash.
    '
    'SYNTAX:
    '	vntResult = QLWriteXML()
    '
    'MEMBER OF:
    '	Write
    '
    'INPUT:	blnEncrypt - Encrypt the files (False suppresses encryption)
    '			blnWriteCal - Write Calendar XML files
    '			blnWriteCon - Write Contacts XML files
    '			blnWriteTsk - Write Tasks XML files
    'OUTPUT:	Boolean - (T/F) Success
    '
    'COMMENTS: Encryption is only suppressed during a restore operation.  Otherwise it
    '					should *always* be ON.
    '----------------------------------------------------------------------------
    '
    Function QLWriteXML(ByVal blnEncrypt As Boolean, ByVal blnWriteCal As Boolean, _
                        ByVal blnWriteCon As Boolean, ByVal blnWriteTsk As Boolean) _
                        As Boolean
        ' QLErrMsg names the most recently pushed trace entry in the log, so this push has to
        ' happen before any call that can fail.
        QLTraceEnter("QLWriteXML")

        Dim blnResult As Boolean = True
        Dim intResult As Integer
        Dim strText As String

        Try
            Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager("SyviTor.Strings", System.Reflection.Assembly.GetExecutingAssembly())
            '------------------------------------------------------------------------------
            'Get the drive letter of the Compact Flash
            '------------------------------------------------------------------------------
            gstrCFDriveLetter = ""
            ' An empty string means no card was found or the lookup failed. In that case nothing
            ' on the card is touched, the global error flag is set and the function returns False.
            gstrCFDriveLetter = QLGetCFDriveLetter()
            If gstrCFDriveLetter = "" Then
                gblnGlobalErrorFlag = True
                strText = rm.GetString("QL_NO_CF_FOUND_FOR_WRITE")
                QLWriteLog(strText)
                blnResult = False
            Else
                ' For a card at "E:" this gives "E:\QLook"; every target path below is built from
                ' it.
                gstrSyviTorDir = System.IO.Path.GetFullPath(gstrCFDriveLetter & "\QLook")
                '------------------------------------------------------------------------------
                'Disable the Cancel button of the progress dialog
                '------------------------------------------------------------------------------
                If Not (gdlgProgress Is Nothing) Then
                    ' Cancel is disabled before the old files on the card are deleted. The
                    ' delete-then-write sequence below runs without a cancel check.
                    QLOnProgressDlg(Sub()
                        gdlgProgress.btnCancel.Enabled = False
                    End Sub)
                End If

                ' Only the selected kinds are deleted, so unselected kinds keep their previous
                ' copy on the card. File.Delete does not throw when the file is already absent.
                If System.IO.Directory.Exists(gstrSyviTorDir) = True Then
                    If blnWriteCal = True Then 'Writing Calendar data
                        System.IO.File.Delete(gstrSyviTorDir & "\Calendar.XML")
                    End If
                    If blnWriteCon = True Then 'Writing Contacts data
                        System.IO.File.Delete(gstrSyviTorDir & "\Contacts.XML")
                    End If
                    If blnWriteTsk = True Then 'Writing Tasks data
                        System.IO.File.Delete(gstrSyviTorDir & "\Tasks.XML")
                    End If
                Else
                    'QLook directory does not exist, create a new one
                    System.IO.Directory.CreateDirectory(gstrSyviTorDir)
                End If
                If Not (System.IO.Directory.Exists(gstrSyviTorDir)) Then
                    System.IO.Directory.CreateDirectory(gstrSyviTorDir)
                End If

                ' A nonzero FileEncrypt code is logged with the target path, sets the global
                ' error flag and makes the return value False.
                If blnEncrypt = True Then 'Write encrypted files
                    If blnWriteCal Then 'Write Calendar folder data
                        ' Reads from gstrTempSyviTorDir and writes the encrypted copy to the card.
                        ' Unlike the cleartext branch, the source file is not checked for
                        ' existence first.
                        intResult = QLUtil_DLL.FileEncrypt(gstrTempSyviTorDir & "\Calendar.XML", _
                                    gstrSyviTorDir & "\Calendar.XML")
                        If intResult <> 0 Then
                            strText = rm.GetString("QL_FILE_ERROR")
                            strText = String.Format(strText, intResult.ToString, _
                                         gstrSyviTorDir & "\Calendar.XML")
                            QLWriteLog(strText)
                            gblnGlobalErrorFlag = True
                            blnResult = False
                        End If
                    End If
                    If blnWriteCon Then 'Write Contacts folder data
                        intResult = QLUtil_DLL.FileEncrypt(gstrTempSyviTorDir & "\Contacts.XML", _
                                    gstrSyviTorDir & "\Contacts.XML")
                        If intResult <> 0 Then
                            strText = rm.GetString("QL_FILE_ERROR")
                            strText = String.Format(strText, intResult.ToString, _
                                     gstrSyviTorDir & "\Contacts.XML")
                            QLWriteLog(strText)
                            gblnGlobalErrorFlag = True
                            blnResult = False
                        End If
                    End If
                    If blnWriteTsk Then 'Write Tasks folder data
                        intResult = QLUtil_DLL.FileEncrypt(gstrTempSyviTorDir & "\Tasks.XML", _
                                    gstrSyviTorDir & "\Tasks.XML")
                        If intResult <> 0 Then
                            strText = rm.GetString("QL_FILE_ERROR")
                            strText = String.Format(strText, intResult.ToString, _
                                     gstrSyviTorDir & "\Tasks.XML")
                            QLWriteLog(strText)
                            gblnGlobalErrorFlag = True
                            blnResult = False
                        End If
                    End If
                Else ' write cleartext files
                    ' A kind is copied only if its temp file exists. Since the card copy was
                    ' already deleted above, a missing temp file leaves the card without that
                    ' file. Overwrite is True, so any existing target is replaced.
                    If blnWriteCal And System.IO.File.Exists(gstrTempSyviTorDir & "\Calendar.XML") Then 'Write Calendar folder data
                        System.IO.File.Copy(gstrTempSyviTorDir & "\Calendar.XML", _
                                    gstrSyviTorDir & "\Calendar.XML", True)
                    End If
                    If blnWriteCon And System.IO.File.Exists(gstrTempSyviTorDir & "\Contacts.XML") Then 'Write Contacts folder data
                        System.IO.File.Copy(gstrTempSyviTorDir & "\Contacts.XML", _
                                    gstrSyviTorDir & "\Contacts.XML", True)
                    End If
                    If blnWriteTsk And System.IO.File.Exists(gstrTempSyviTorDir & "\Tasks.XML") Then 'Write Tasks folder data
                        System.IO.File.Copy(gstrTempSyviTorDir & "\Tasks.XML", _
                                    gstrSyviTorDir & "\Tasks.XML", True)
                    End If

                End If
            End If
        Catch
            ' Any exception, such as an IO error on the card, is logged and turns the result
            ' False. Files already written stay on the card.
            QLErrMsg()
            blnResult = False
        End Try

        QLTraceExit()
        Return blnResult
    End Function
End Module
