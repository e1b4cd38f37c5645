Imports System.IO
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What each test starts from: the installed state in place and a new user on a mailbox.</summary>
Friend Module Host

    Public ReadOnly Log As String = InstalledState.HomeFolder & "\QLook.log"
    Public ReadOnly SampleMailbox As String = File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(Host).Assembly.Location), "Mailbox.xml"))

    ''' <summary>The sample mailbox's store, as its folder paths begin.</summary>
    Public Const Mailbox As String = "\\Mailbox - Pat Doe\"

    ''' <summary>A fresh Outlook on a mailbox for a user who has no QuickLook settings, log or data yet.</summary>
    Public Function NewUser(ByVal strMailbox As String) As Application
        ' Windows left open by an earlier test (Mono does not always close a dialog from another thread).
        For Each frmLeft As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
            frmLeft.BeginInvoke(Sub() frmLeft.Dispose())
        Next
        Threading.Thread.Sleep(100)
        InstalledState.PutInPlace()
        Registry.CurrentUser.DeleteSubKeyTree("Software\CYNOTRO\QuickLook", False)
        File.Delete(Log)
        For Each strData As String In {"\XML", "\XMLSave"}
            If Directory.Exists(InstalledState.HomeFolder & strData) Then Directory.Delete(InstalledState.HomeFolder & strData, True)
        Next
        Dim strMailboxFile As String = Path.Combine(Path.GetTempPath(), "SyviTor.Tests.Mailbox.xml")
        File.WriteAllText(strMailboxFile, strMailbox)
        Return New Application(strMailboxFile)
    End Function

    ''' <summary>A folder of the sample mailbox's store, by its path below the store.</summary>
    Public Function Folder(ByVal olApp As Application, ByVal strName As String) As MAPIFolder
        Return olApp.GetNamespace("MAPI").GetFolderFromID([NameSpace].Hash(Mailbox & strName))
    End Function

    ''' <summary>A folder's ID as the add-in keeps it: EntryID\StoreID.</summary>
    Public Function FolderID(ByVal nsMapi As [NameSpace], ByVal strPath As String) As String
        Dim fldFolder As MAPIFolder = nsMapi.GetFolderFromID([NameSpace].Hash(strPath))
        Return fldFolder.EntryID & "\" & fldFolder.StoreID
    End Function

    ''' <summary>Selects a kind's folders in the user's settings, as the folders dialog saves them.</summary>
    Public Sub SelectFolders(ByVal nsMapi As [NameSpace], ByVal strKind As String, ByVal ParamArray astrPaths() As String)
        Using rkUser As RegistryKey = UserKey()
            rkUser.SetValue(strKind & "Folders", astrPaths)
            rkUser.SetValue(strKind & "FolderIDs", astrPaths.Select(Function(strPath) FolderID(nsMapi, strPath)).ToArray())
        End Using
    End Sub

    ''' <summary>The working folder (where the card's library looks), emptied, with a prepared card E: in it or none.</summary>
    Public Function NewCardSlot(ByVal blnWithCard As Boolean) As String
        Dim strSlot As String = Path.Combine(Path.GetTempPath(), "SyviTor.Tests.Slot")
        If Directory.Exists(strSlot) Then Directory.Delete(strSlot, True)
        Directory.CreateDirectory(strSlot)
        If blnWithCard Then Directory.CreateDirectory(Path.Combine(strSlot, "E:", "QLook"))
        Environment.CurrentDirectory = strSlot
        Return Path.Combine(strSlot, "E:", "QLook")
    End Function

    ''' <summary>A file from the card, decrypted with the cipher of the card library's stand-in.</summary>
    Public Function FromCard(ByVal strFile As String) As Xml.XmlDocument
        Dim abData() As Byte = File.ReadAllBytes(strFile)
        For intByte As Integer = 0 To abData.Length - 1
            abData(intByte) = abData(intByte) Xor CByte((intByte * 31 + 165) And 255)
        Next
        Dim xdCard As New Xml.XmlDocument
        xdCard.Load(New MemoryStream(abData))
        Return xdCard
    End Function

    ''' <summary>Clicks the QuickLook toolbar button and acts, as a user, on the settings dialog it opens.</summary>
    Public Sub InSettings(ByVal olApp As Application, ByVal actUser As Action(Of SyviTor.QLSettings))
        Dim usSettings As UserStep = Ui.OnWindow(actUser)
        olApp.ActiveExplorer().CommandBars.Item("Standard").FindControl(Tag:="IXVEVO QuickLook CommandBarButton").Execute()
        Ui.Done(usSettings)
    End Sub

    Public Function UserKey() As RegistryKey
        Return Registry.CurrentUser.OpenSubKey("Software\CYNOTRO\QuickLook", True)
    End Function

End Module
