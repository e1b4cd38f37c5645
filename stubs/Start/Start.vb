' The start example: Outlook's part and no more. It reads a mailbox file (Mailbox.xml, or the one
' named on the command line), loads the add-in by its ProgId, starts it and shows the explorer.
' While the window is open, each line typed on standard input does what a user would do in Outlook:
'   add|<folder path>|<item class>|<Property>=<value>|...
'   change|<folder path>|<Subject or FullName>|<Property>=<value>|...
'   remove|<folder path>|<Subject or FullName>
' for example: add|\\Mailbox - Pat Doe\Calendar|AppointmentItem|Subject=Lunch|Start=+1 12:00
Imports Extensibility
Imports Microsoft.Office.Interop.Outlook

Public Module Start

    Private s_Custom As Array = New Object() {}

    <STAThread>
    Public Sub Main(ByVal astrArgs() As String)
        InstalledState.PutInPlace()
        Dim olApp As New Application(If(astrArgs.Length > 0, astrArgs(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mailbox.xml")))
        Dim objAddIn As IDTExtensibility2 = Connect(olApp)
        objAddIn.OnStartupComplete(s_Custom)
        Dim thrTyping As New Threading.Thread(Sub() ReadTypedLines(olApp.GetNamespace("MAPI"), olApp.ActiveExplorer().Window)) With {.IsBackground = True}
        AddHandler olApp.ActiveExplorer().Window.Shown, Sub() thrTyping.Start()
        olApp.ActiveExplorer().Display()
        objAddIn.OnBeginShutdown(s_Custom)
        objAddIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, s_Custom)
    End Sub

    ''' <summary>Creates the add-in as Outlook does, by its ProgId, and connects it at start-up.</summary>
    Public Function Connect(ByVal olApp As Application) As IDTExtensibility2
        Dim objAddIn As IDTExtensibility2 = CType(CreateObject("SyviTor.Connect"), IDTExtensibility2)
        objAddIn.OnConnection(olApp, ext_ConnectMode.ext_cm_Startup, Nothing, s_Custom)
        Return objAddIn
    End Function

    ''' <summary>Carries out each typed line on the explorer window's thread, where Outlook raises item events.</summary>
    Private Sub ReadTypedLines(ByVal nsMapi As [NameSpace], ByVal frmExplorer As Windows.Forms.Form)
        Dim strLine As String = Console.ReadLine()
        Do Until strLine Is Nothing
            Try
                frmExplorer.Invoke(Sub()
                    Dim astrPart() As String = strLine.Split("|"c)
                    Dim itmsFolder As Items = FindFolder(nsMapi.Folders, astrPart(1)).Items
                    Dim itmItem As OutlookItem = Nothing
                    If astrPart(0) = "add" Then
                        itmItem = CType(Activator.CreateInstance(GetType(OutlookItem).Assembly.GetType(GetType(OutlookItem).Namespace & "." & astrPart(2), True)), OutlookItem)
                    Else
                        For Each itmCandidate As OutlookItem In itmsFolder
                            If astrPart(2) = CStr(If(itmCandidate.GetProperty("Subject"), itmCandidate.GetProperty("FullName"))) Then itmItem = itmCandidate
                        Next
                    End If
                    For Each strSetting As String In astrPart.Skip(3)
                        itmItem.SetProperty(strSetting.Split("="c)(0), strSetting.Substring(strSetting.IndexOf("="c) + 1))
                    Next
                    Select Case astrPart(0)
                        Case "add" : itmsFolder.Add(itmItem)
                        Case "change" : itmItem.Save()
                        Case "remove" : itmsFolder.Remove(itmsFolder.Cast(Of OutlookItem)().ToList().IndexOf(itmItem) + 1)
                    End Select
                End Sub)
            Catch exLine As Exception
                Console.WriteLine("Not done: " & exLine.GetBaseException().Message)
            End Try
            strLine = Console.ReadLine()
        Loop
    End Sub

    Private Function FindFolder(ByVal colFolders As Folders, ByVal strPath As String) As MAPIFolder
        For Each fldFolder As MAPIFolder In colFolders
            If fldFolder.FolderPath = strPath Then Return fldFolder
            Dim fldFound As MAPIFolder = FindFolder(fldFolder.Folders, strPath)
            If fldFound IsNot Nothing Then Return fldFound
        Next
        Return Nothing
    End Function

End Module
