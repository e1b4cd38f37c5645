Imports System.IO
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What each test starts from: the installed state in place and a new user on a mailbox.</summary>
Friend Module Host

    Public ReadOnly Log As String = InstalledState.HomeFolder & "\QLook.log"
    Public ReadOnly SampleMailbox As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mailbox.xml"))

    ''' <summary>Outlook on a mailbox for a user who has no QuickLook settings and no log yet.</summary>
    Public Function NewUser(ByVal strMailbox As String) As Application
        InstalledState.PutInPlace()
        Registry.CurrentUser.DeleteSubKeyTree("Software\CYNOTRO\QuickLook", False)
        File.Delete(Log)
        Dim strMailboxFile As String = Path.GetTempFileName()
        File.WriteAllText(strMailboxFile, strMailbox)
        Return New Application(strMailboxFile)
    End Function

    Public Function UserKey() As RegistryKey
        Return Registry.CurrentUser.OpenSubKey("Software\CYNOTRO\QuickLook", True)
    End Function

End Module
