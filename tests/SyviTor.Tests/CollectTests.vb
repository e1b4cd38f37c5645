Imports System.IO
Imports System.Xml
Imports Microsoft.Office.Interop.Outlook
Imports Application = Microsoft.Office.Interop.Outlook.Application
Imports SyviTor
Imports Xunit

''' <summary>Collect Now, the gather at start-up, Erase Now and Init CF, with the card in a working folder.</summary>
Public Class CollectTests

    ''' <summary>
    ''' Drives the add-in through the same calls its buttons and start-up make, then reads back what
    ''' lands in a simulated card folder and the install folder's XML folder. Most tests call
    ''' Started, which connects the add-in, picks folders, writes the settings and field values to
    ''' the user key, and runs start-up; CollectNow then runs a gather with a queued answer to the
    ''' closing message. Ui.Answer or Ui.OnWindow must be registered before the click or call that
    ''' opens a modal window, and Ui.Done waits for it. s_Custom is the custom array passed to every
    ''' add-in callback.
    ''' </summary>
    Private Shared s_Custom As Array

    ''' <summary>Outlook started with two calendar folders and masks of a few fields each chosen.</summary>
    Friend Shared Function Started(ByVal intSettings As Integer) As Application
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        ' Connects once before the user key is written, and again at the end so that the instance
        ' whose start-up completes runs with the values set here.
        Start.Connect(olApp)
        Dim nsMapi As [NameSpace] = olApp.GetNamespace("MAPI")
        Host.SelectFolders(nsMapi, "Calendar", Mailbox & "Calendar", Mailbox & "Projects")
        Using rkUser As Microsoft.Win32.RegistryKey = Host.UserKey()
            rkUser.SetValue("Settings", intSettings)
            rkUser.SetValue("CalendarData", 1 + 2)
            rkUser.SetValue("ContactsData", 1)
            rkUser.SetValue("TasksData", 1 + 2 + 8)
        End Using
        Start.Connect(olApp).OnStartupComplete(s_Custom)
        Return olApp
    End Function

    ''' <summary>
    ''' What the settings dialog's Collect Now does, but for showing the progress dialog, which the
    ''' progress and big mailbox tests show. Returns the message the run ends with.
    ''' </summary>
    Private Shared Function CollectNow(ByVal strAnswer As String) As String
        ' The closing message box is modal, so its answer is queued before the gather starts;
        ' Ui.Told then holds the text that box showed.
        Dim usEnd As UserStep = Ui.Answer(strAnswer)
        ' With progress off, the gather runs without the progress dialog, so only the end message
        ' needs answering.
        gblnShowProgress = False
        QLStartGatherThreads()
        Ui.Done(usEnd)
        Return Ui.Told
    End Function

    ''' <summary>
    ''' Returns inner texts in document order; it returns an empty array when nothing matches, which
    ''' the Status check in the first test relies on.
    ''' </summary>
    Friend Shared Function Texts(ByVal xdData As XmlDocument, ByVal strPath As String) As String()
        Return xdData.SelectNodes(strPath).Cast(Of XmlNode)().Select(Function(xn) xn.InnerText).ToArray()
    End Function

    <Fact>
    Public Sub CollectNowPutsTheSelectedFoldersChosenFieldsMergedSortedAndEncryptedOnTheCard()
        Dim strCard As String = Host.NewCardSlot(True)
        ' 127 leaves start-up without a gather, as StartUpGathersInStartupModeAndNotInManualMode
        ' shows, so the card is empty until CollectNow runs.
        Dim olApp As Application = Started(127)
        Folder(olApp, "Calendar").Items.Add(New AppointmentItem With {.Subject = "Last day", .Start = Today.AddDays(30).AddHours(9)})

        Assert.Equal("QuickLook has collected your data and written it to the card.", CollectNow("OK"))

        Dim xdCalendar As XmlDocument = Host.FromCard(Path.Combine(strCard, "Calendar.XML"))
        ' The appointment added 30 days out comes last, after the six sample appointments, and
        ' NumberOfItems is 7 because of it.
        Assert.Equal({"Dentist", "Team meeting", "Kick-off", "Yoga", "Budget review", "Release", "Last day"}, Texts(xdCalendar, "/CalendarData/Appointments/Appointment/Subject"))
        Assert.Equal({"Folder", "StartTime", "Subject"}, xdCalendar.SelectNodes("//Appointment[1]/*").Cast(Of XmlNode)().Select(Function(xn) xn.Name).ToArray())
        Assert.Equal({"Pat Doe", "Start", "7"}, Texts(xdCalendar, "/CalendarData/User|//StartTimeString|/CalendarData/NumberOfItems"))

        Dim xdContacts As XmlDocument = Host.FromCard(Path.Combine(strCard, "Contacts.XML"))
        Assert.Equal({"Bell, Ann", "Lee, Sam", "Roe, Kim"}, Texts(xdContacts, "//Contact/FileAs"))
        Assert.Equal({"Folder", "FullName", "FileAs"}, xdContacts.SelectNodes("//Contact[1]/*").Cast(Of XmlNode)().Select(Function(xn) xn.Name).ToArray())
        Assert.Equal({"3"}, Texts(xdContacts, "/ContactData/NumberOfItems"))

        Dim xdTasks As XmlDocument = Host.FromCard(Path.Combine(strCard, "Tasks.XML"))
        Assert.Equal({"Renew passport", "Send report", "Book flights", "Read handbook"}, Texts(xdTasks, "//Task/Subject"))
        Assert.Equal({"None"}, Texts(xdTasks, "//Task[Subject='Read handbook']/DueDate"))
        Assert.Empty(Texts(xdTasks, "//Task/Status"))
        Assert.Equal({"4"}, Texts(xdTasks, "/TaskData/NumberOfItems"))
    End Sub

    ''' <summary>
    ''' Builds 600 appointments, 300 contacts and 200 tasks so the gather is long enough to test
    ''' that both windows stay usable.
    ''' </summary>
    <Fact>
    Public Sub CollectNowWithProgressOnABigMailboxLeavesTheExplorerAndSettingsOpenAndUsable()
        Dim strCard As String = Host.NewCardSlot(True)
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        For intItem As Integer = 0 To 599
            ' intItem Mod 81 - 40 spreads start days from 40 days back to 40 ahead, for example
            ' item 120 gives 120 Mod 81 - 40 = -1; the task line below does the same from -30 to
            ' 30.
            Folder(olApp, "Calendar").Items.Add(New AppointmentItem With {.Subject = "Meeting " & intItem, .Start = Today.AddDays(intItem Mod 81 - 40).AddHours(10)})
            If intItem < 300 Then Folder(olApp, "Contacts").Items.Add(New ContactItem With {.FullName = "Contact " & intItem, .FileAs = "Contact " & intItem})
            If intItem < 200 Then Folder(olApp, "Tasks").Items.Add(New TaskItem With {.Subject = "Task " & intItem, .DueDate = Today.AddDays(intItem Mod 61 - 30)})
        Next
        Start.Connect(olApp).OnStartupComplete(s_Custom)
        Dim olExplorer As ExplorerClass = olApp.ActiveExplorer()

        ' fnReady picks the explorer window and not some other form that may appear first.
        Dim usUser As UserStep = Ui.OnWindow(Of Windows.Forms.Form)(
            Sub(frmExplorer)
                Dim usSettings As UserStep = Ui.OnWindow(Of QLSettings)(
                    Sub(dlgSettings)
                        Dim usEnd As UserStep = Ui.Answer("OK")
                        dlgSettings.btnCollectNow.PerformClick()
                        Ui.Done(usEnd)
                        Assert.Equal("QuickLook has collected your data and written it to the card.", Ui.Told)
                        Assert.True(dlgSettings.Visible AndAlso dlgSettings.Enabled AndAlso dlgSettings.IsHandleCreated)
                        dlgSettings.btnCancel.PerformClick()
                    End Sub)
                ' The first button on the explorer's Standard tool strip opens the settings
                ' dialog, which the handler above waits for.
                CType(frmExplorer.Controls("Standard"), Windows.Forms.ToolStrip).Items(0).PerformClick()
                Ui.Done(usSettings)
                Assert.True(frmExplorer.Visible AndAlso frmExplorer.Enabled AndAlso frmExplorer.IsHandleCreated)
                frmExplorer.Close()
            End Sub, fnReady:=Function(frmShown) frmShown Is olExplorer.Window)
        olExplorer.Display()
        Ui.Done(usUser)

        ' 303 is the 300 contacts added above plus the 3 that the first test finds in the sample
        ' mailbox.
        Assert.Equal({"303"}, Texts(Host.FromCard(Path.Combine(strCard, "Contacts.XML")), "/ContactData/NumberOfItems"))
        Assert.Equal({"Calendar.XML", "Contacts.XML", "Tasks.XML"}, Directory.GetFiles(strCard).Select(Function(strFile) Path.GetFileName(strFile)).OrderBy(Function(strName) strName).ToArray())
    End Sub

    <Fact>
    Public Sub CollectNowWithoutEncryptionPutsThePlainFilesOnTheCard()
        Dim strCard As String = Host.NewCardSlot(True)
        ' Clearing 64 from 127 makes the card files byte-for-byte the same as the files in the
        ' home folder's XML folder.
        Dim olApp As Application = Started(127 - 64)

        CollectNow("OK")

        For Each strFile As String In {"Calendar.XML", "Contacts.XML", "Tasks.XML"}
            ' The home folder path is given forward slashes before the XML folder and file name
            ' are appended.
            Assert.Equal(File.ReadAllBytes(InstalledState.HomeFolder.Replace("\", "/") & "/XML/" & strFile), File.ReadAllBytes(Path.Combine(strCard, strFile)))
        Next
    End Sub

    <Fact>
    Public Sub AnUnreachableFolderOrNoCardIsLoggedAndEndsWithTheMessageThatOffersTheLog()
        Host.NewCardSlot(True)
        Dim olApp As Application = Started(127)
        ' A folder path that matches no folder, with its ID, makes the tasks gather fail; the log
        ' must then name the missing path.
        Host.UserKey().SetValue("TasksFolders", {Mailbox & "Gone"})
        Host.UserKey().SetValue("TasksFolderIDs", {"0BAD\0BAD"})
        ' Connects again after the folder keys are changed, before the next collect.
        Start.Connect(olApp)

        Assert.Equal("QuickLook met errors while collecting data. Do you want to view the log file?", CollectNow("No"))
        Assert.Contains("The folder \\Mailbox - Pat Doe\Gone is not available", File.ReadAllText(Host.Log))

        ' False gives no card, so the second run fails at the write and ends with the same log
        ' message.
        Host.NewCardSlot(False)
        Assert.Equal("QuickLook met errors while collecting data. Do you want to view the log file?", CollectNow("No"))
        Assert.Contains("No CompactFlash card was found. The data was not written.", File.ReadAllText(Host.Log))
    End Sub

    <Fact>
    Public Sub CollectNowAfterARunThatDidNotFinishWritesTheCard()
        Dim strCard As String = Host.NewCardSlot(True)
        Started(127)
        ' Both folders are left behind as if a previous run had stopped mid-way; the collect must
        ' still write all three files.
        Directory.CreateDirectory(InstalledState.HomeFolder & "\XML")
        Directory.CreateDirectory(InstalledState.HomeFolder & "\XMLSave")

        Assert.Equal("QuickLook has collected your data and written it to the card.", CollectNow("OK"))
        Assert.Equal(3, Directory.GetFiles(strCard).Length)
    End Sub

    ''' <summary>
    ''' An item that the gather meets mid-folder and that holds it there until the test lets go: a
    ''' conflict item, which the add-in reads late-bound.
    ''' </summary>
    Public Class HeldConflict
        Inherits OutlookItem
        ''' <summary>
        ''' Reached tells the test the gather is reading this item; Release is the signal the getter
        ''' waits on.
        ''' </summary>
        Public ReadOnly Reached As New Threading.ManualResetEvent(False)
        Public ReadOnly Release As New Threading.ManualResetEvent(False)
        Public Property Start As Date = Today.AddDays(1)
        ''' <summary>
        ''' The getter blocks the gather thread inside the Projects folder until Release is set or
        ''' 30 seconds pass, so the progress dialog can be checked at a fixed point.
        ''' </summary>
        Public ReadOnly Property IsConflict As Boolean
            Get
                Reached.Set()
                Release.WaitOne(30000)
                Return False
            End Get
        End Property
    End Class

    <Fact>
    Public Sub ProgressShowsTheFolderAndOverallStepsAndItsCancelStopsTheGatherAndPutsThePreviousDataBack()
        Host.NewCardSlot(True)
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        Start.Connect(olApp)
        Host.SelectFolders(olApp.GetNamespace("MAPI"), "Calendar", Mailbox & "Projects")
        Dim hcHeld As New HeldConflict
        Folder(olApp, "Projects").Items.Add(hcHeld)
        Dim strData As String = InstalledState.HomeFolder & "\XML"
        Directory.CreateDirectory(strData)
        ' Marker content that must still be there after cancel, showing that the previous data is
        ' put back.
        File.WriteAllText(strData & "\Calendar.XML", "previous run")
        Start.Connect(olApp).OnStartupComplete(s_Custom)

        Dim usProgress As UserStep = Ui.OnWindow(Of QLProgress)(
            Sub(dlgProgress)
                Assert.Equal("Collecting calendar data...", dlgProgress.lblOverall.Text)
                Assert.Equal(Mailbox & "Projects", dlgProgress.lblFolder.Text)
                Assert.Equal(4 + 3, dlgProgress.pbOverall.Maximum)
                Assert.Equal(2, dlgProgress.pbOverall.Value)
                dlgProgress.btnCancel.PerformClick()
            End Sub, fnReady:=Function(dlgProgress) dlgProgress Is gdlgProgress AndAlso hcHeld.Reached.WaitOne(0))
        gblnShowProgress = True
        QLStartGatherThreads()
        Ui.Done(usProgress)

        ' The wait thread must end within ten seconds of cancel, and the gather thread must be
        ' stopped by then.
        Assert.True(gthrWaitThread.Join(10000))
        Assert.False(gthrGatherThread.IsAlive)
        Assert.Equal("previous run", File.ReadAllText(strData & "\Calendar.XML"))
        ' A cancelled run must leave nothing in the card folder on drive E.
        Assert.False(File.Exists(Path.Combine("E:", "QLook", "Calendar.XML")))
    End Sub

    <Fact>
    Public Sub StartUpGathersInStartupModeAndNotInManualMode()
        Dim strCard As String = Host.NewCardSlot(True)
        ' The answer is queued before Started because, with 16 cleared from 127, the gather runs
        ' during start-up and ends with the message.
        Dim usEnd As UserStep = Ui.Answer("OK")
        Started(127 - 16)
        Ui.Done(usEnd)
        Assert.Equal("QuickLook has collected your data and written it to the card.", Ui.Told)
        Assert.True(File.Exists(Path.Combine(strCard, "Tasks.XML")))

        strCard = Host.NewCardSlot(True)
        ' With 127 start-up gathers nothing: no Tasks file on the new card and no start line in
        ' the log.
        Started(127)
        Assert.False(File.Exists(Path.Combine(strCard, "Tasks.XML")))
        Assert.DoesNotContain("Starting data collection.", File.ReadAllText(Host.Log))
    End Sub

    Private Shared Sub EraseNow(ByVal olApp As Application, ByVal strAnswer As String)
        Host.InSettings(olApp,
            Sub(dlgSettings)
                ' The confirmation is modal, so its answer is queued before Erase Now is clicked
                ' and awaited after.
                Dim usSure As UserStep = Ui.Answer(strAnswer)
                dlgSettings.btnEraseNow.PerformClick()
                Ui.Done(usSure)
                dlgSettings.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub EraseNowRemovesTheFilesAfterYesLeavesThemAfterNoAndSaysWhenThereIsNoCard()
        Dim strCard As String = Host.NewCardSlot(True)
        Dim olApp As Application = Started(127)
        CollectNow("OK")

        EraseNow(olApp, "No")
        Assert.Equal(3, Directory.GetFiles(strCard).Length)
        EraseNow(olApp, "Yes")
        Assert.Empty(Directory.GetFiles(strCard))

        Host.NewCardSlot(False)
        ' With no card, a second message follows the confirmation; its OK is queued before
        ' EraseNow opens the dialog.
        Dim usNoCard As UserStep = Ui.Answer("OK")
        EraseNow(olApp, "Yes")
        Ui.Done(usNoCard)
        Assert.Equal("No CompactFlash card was found. Nothing was erased.", Ui.Told)
    End Sub

    <Fact>
    Public Sub InitCFPreparesTheCard()
        Dim strCard As String = Host.NewCardSlot(True)
        ' The card folder is removed first so that only Init CF can bring it back.
        Directory.Delete(strCard)
        Dim olApp As Application = Started(127)

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Dim usAdvanced As UserStep = Ui.OnWindow(Of QLAdvanced)(
                    Sub(dlgAdvanced)
                        dlgAdvanced.btnInitCF.PerformClick()
                        dlgAdvanced.btnCancel.PerformClick()
                    End Sub)
                ' The Advanced dialog's handler is registered before this click, since the dialog
                ' opens modally from it.
                dlgSettings.btnAdvanced.PerformClick()
                Ui.Done(usAdvanced)
                dlgSettings.btnCancel.PerformClick()
            End Sub)

        Assert.True(Directory.Exists(strCard))
    End Sub

End Class
