Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Outlook
Imports Application = Microsoft.Office.Interop.Outlook.Application
Imports Microsoft.Win32
Imports SyviTor
Imports Xunit

''' <summary>The toolbar button and the settings dialogs, used as a user would.</summary>
Public Class DialogTests

    ''' <summary>
    ''' Never assigned, so each OnStartupComplete call passes Nothing as the custom array.
    ''' </summary>
    Private Shared s_Custom As Array

    ''' <summary>
    ''' Takes a new user on the sample mailbox, or on the one given, through OnStartupComplete.
    ''' Afterwards the defaults are in the registry and globals, and the toolbar button is in place.
    ''' </summary>
    Private Shared Function Started(Optional ByVal strMailbox As String = Nothing) As Application
        Dim olApp As Application = Host.NewUser(If(strMailbox, Host.SampleMailbox))
        Start.Connect(olApp).OnStartupComplete(s_Custom)
        Return olApp
    End Function

    ''' <summary>Reloads the settings after a test has changed them in the registry, as a new start does.</summary>
    Private Shared Sub Restart(ByVal olApp As Application, ByVal strName As String, ByVal objValue As Object)
        Host.UserKey().SetValue(strName, objValue)
        Start.Connect(olApp).OnStartupComplete(s_Custom)
    End Sub

    <Fact>
    Public Sub StartAddsOneQuickLookButtonThatASecondStartFindsAgainAndItsClickOpensSettings()
        Dim olApp As Application = Started()
        ' A second start on the same Outlook must find the button it already made: Single below
        ' fails if another was added to the Standard bar.
        Start.Connect(olApp).OnStartupComplete(s_Custom)

        Dim cbbButton As CommandBarButton = olApp.ActiveExplorer().CommandBars.Item("Standard").Controls.Cast(Of CommandBarButton)().Single()
        Assert.Equal("QuickLook Settings", cbbButton.TooltipText)
        Assert.True(cbbButton.Visible)
        Host.InSettings(olApp, Sub(dlgSettings) dlgSettings.btnCancel.PerformClick())
    End Sub

    <Fact>
    Public Sub SettingsShowsTheSavedSettingsAndOkWritesTheChoiceToTheRegistryAndGlobals()
        Dim olApp As Application = Started()
        ' 127 - 4 shows below as Contacts unticked with its folder button disabled, while the
        ' Calendar folder button stays enabled. The days value appears as the text 12.
        Restart(olApp, "Settings", 127 - 4)
        Restart(olApp, "CalendarDaysBefore", 12)

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Assert.True(dlgSettings.ckbEnableQL.Checked)
                Assert.False(dlgSettings.ckbEnableContacts.Checked)
                Assert.False(dlgSettings.btnConSelFolders.Enabled)
                Assert.True(dlgSettings.btnCalSelFolders.Enabled)
                Assert.Equal("12", dlgSettings.txbCalDaysBefore.Text)
                dlgSettings.txbCalDaysAfter.Text = "5"
                dlgSettings.ckbEnableTasks.Checked = False
                dlgSettings.btnOK.PerformClick()
            End Sub)

        ' Unticking Tasks cleared the 8 bit, giving 115. The days typed as text are stored as the
        ' number 5, and CalendarDaysBefore keeps its 12.
        Using rkUser As RegistryKey = Host.UserKey()
            Assert.Equal(127 - 4 - 8, rkUser.GetValue("Settings"))
            Assert.Equal(5, rkUser.GetValue("CalendarDaysAfter"))
            Assert.Equal(12, rkUser.GetValue("CalendarDaysBefore"))
        End Using
        Assert.Equal(127 - 4 - 8, gdwSettings)
        Assert.Equal(5, gdwCalendarDaysAfter)
    End Sub

    <Fact>
    Public Sub SettingsCancelLeavesTheRegistryAndGlobalsAsTheyWere()
        Dim olApp As Application = Started()

        Host.InSettings(olApp,
            Sub(dlgSettings)
                dlgSettings.ckbEnableQL.Checked = False
                dlgSettings.txbTskDaysBefore.Text = "3"
                dlgSettings.btnCancel.PerformClick()
            End Sub)

        ' Cancel discards both edits, so the defaults 127 and 30 remain in the registry and the
        ' globals.
        Assert.Equal(127, Host.UserKey().GetValue("Settings"))
        Assert.Equal(30, Host.UserKey().GetValue("TasksDaysBefore"))
        Assert.Equal(127, gdwSettings)
        Assert.Equal(30, gdwTasksDaysBefore)
    End Sub

    <Fact>
    Public Sub DaysBoxesRefuseWhatIsOutsideZeroToThirtyWithTheLimitMessageAndKeepTheFocus()
        Dim olApp As Application = Started()

        Host.InSettings(olApp,
            Sub(dlgSettings)
                dlgSettings.txbCalDaysBefore.Focus()
                ' 31 is one past the top of the range. The check runs when the focus leaves the
                ' box, so moving the focus brings the message.
                dlgSettings.txbCalDaysBefore.Text = "31"
                Dim usMessage As UserStep = Ui.Answer("OK")
                dlgSettings.txbCalDaysAfter.Focus()
                Ui.Done(usMessage)
                Assert.Equal("Please enter a number of days from 0 to 30.", Ui.Told)
                ' After a refusal the box keeps the focus, and the global keeps its earlier 30.
                Assert.Same(dlgSettings.txbCalDaysBefore, dlgSettings.ActiveControl)
                Assert.Equal(30, gdwCalendarDaysBefore)

                ' 0, the lowest allowed value, is accepted: the focus moves on and the global
                ' takes the value at once, before any OK.
                dlgSettings.txbCalDaysBefore.Text = "0"
                dlgSettings.txbCalDaysAfter.Focus()
                Assert.Same(dlgSettings.txbCalDaysAfter, dlgSettings.ActiveControl)
                Assert.Equal(0, gdwCalendarDaysBefore)
                dlgSettings.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub UntickingEnableGreysTheKindsOutButLeavesEraseNow()
        Dim olApp As Application = Started()

        Host.InSettings(olApp,
            Sub(dlgSettings)
                dlgSettings.ckbEnableQL.Checked = False
                Assert.All({dlgSettings.ckbEnableCalendar, dlgSettings.ckbEnableContacts, dlgSettings.ckbEnableTasks,
                            dlgSettings.txbCalDaysBefore, dlgSettings.btnConSelData, dlgSettings.btnTskSelFolders,
                            dlgSettings.btnCollectNow, dlgSettings.btnAdvanced}, Sub(ctlKind) Assert.False(ctlKind.Enabled))
                ' Erase now stays usable while QuickLook is disabled.
                Assert.True(dlgSettings.btnEraseNow.Enabled)
                dlgSettings.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectFoldersTreeLeavesOutDeletedItemsAndPublicFoldersAndItsOkIsCommittedBySettingsOk()
        ' Adds a Public Folders store and an Archive store that holds a calendar folder with a
        ' calendar subfolder, plus a mail folder. The tree must leave out the Public Folders store
        ' and the mail folder, and nest Trips under its parent.
        Dim olApp As Application = Started(Host.SampleMailbox.Replace("</Mailbox>",
            "<Store Name=""Public Folders""><Folder Name=""All Public Folders"" Type=""olAppointmentItem"" Default=""olPublicFoldersAllPublicFolders""/></Store>" &
            "<Store Name=""Archive""><Folder Name=""2025"" Type=""olAppointmentItem""><Folder Name=""Trips"" Type=""olAppointmentItem""/></Folder><Folder Name=""Notes"" Type=""olMailItem""/></Store></Mailbox>"))
        Dim nsMapi As [NameSpace] = olApp.GetNamespace("MAPI")

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Dim usFolders As UserStep = Ui.OnWindow(Of QLSelFolders)(
                    Sub(dlgFolders)
                        Dim tncStores As TreeNodeCollection = dlgFolders.tvFolderList.Nodes
                        ' Stores are listed by name, Archive before the sample mailbox's store.
                        Assert.Equal({"Archive", "Mailbox - Pat Doe"}, tncStores.Cast(Of TreeNode)().Select(Function(tn) tn.Text))
                        Assert.Equal({"2025"}, tncStores(0).Nodes.Cast(Of TreeNode)().Select(Function(tn) tn.Text))
                        Assert.Equal("Trips", tncStores(0).Nodes(0).Nodes(0).Text)
                        Assert.Equal({"Calendar", "Projects"}, tncStores(1).Nodes.Cast(Of TreeNode)().Select(Function(tn) tn.Text))
                        ' The calendar folder saved at start is ticked, and the other calendar
                        ' folder is not.
                        Assert.Equal({True, False}, tncStores(1).Nodes.Cast(Of TreeNode)().Select(Function(tn) tn.Checked))
                        ' A store node cannot be ticked: the tick is taken back at once.
                        tncStores(1).Checked = True
                        Assert.False(tncStores(1).Checked)
                        tncStores(0).Nodes(0).Nodes(0).Checked = True
                        dlgFolders.btnOK.PerformClick()
                    End Sub)
                dlgSettings.btnCalSelFolders.PerformClick()
                Ui.Done(usFolders)
                ' After the folders dialog's OK the registry still holds the old list, and only
                ' the Settings OK below writes the new one.
                Assert.Equal({"\\Mailbox - Pat Doe\Calendar"}, Host.UserKey().GetValue("CalendarFolders"))
                dlgSettings.btnOK.PerformClick()
            End Sub)

        Dim astrPaths() As String = {"\\Archive\2025\Trips", "\\Mailbox - Pat Doe\Calendar"}
        ' The Archive path comes before the mailbox one. Each ID is the EntryID\StoreID of the
        ' folder at that path, in the same order, and the global list takes the paths too.
        Assert.Equal(astrPaths, Host.UserKey().GetValue("CalendarFolders"))
        Assert.Equal(astrPaths.Select(Function(strPath) Host.FolderID(nsMapi, strPath)).ToArray(), CType(Host.UserKey().GetValue("CalendarFolderIDs"), String()))
        Assert.Equal(astrPaths, gastrCalendarFolders)
    End Sub

    <Fact>
    Public Sub SelectFoldersForContactsShowsContactsFoldersWithTheirSubfoldersAndStoresThem()
        Dim olApp As Application = Started()

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Dim usFolders As UserStep = Ui.OnWindow(Of QLSelFolders)(
                    Sub(dlgFolders)
                        ' The mailbox's store shows exactly one contacts folder. Its one subfolder
                        ' is ticked and saved after its parent, which stays ticked from the
                        ' defaults.
                        Dim tnContacts As TreeNode = dlgFolders.tvFolderList.Nodes(0).Nodes.Cast(Of TreeNode)().Single()
                        Assert.Equal("Contacts", tnContacts.Text)
                        tnContacts.Nodes.Cast(Of TreeNode)().Single().Checked = True
                        dlgFolders.btnOK.PerformClick()
                    End Sub)
                dlgSettings.btnConSelFolders.PerformClick()
                Ui.Done(usFolders)
                dlgSettings.btnOK.PerformClick()
            End Sub)

        Assert.Equal({"\\Mailbox - Pat Doe\Contacts", "\\Mailbox - Pat Doe\Contacts\Family"}, Host.UserKey().GetValue("ContactsFolders"))
    End Sub

    ''' <summary>
    ''' Each row names the settings button, the data dialog's type name, the registry value that
    ''' holds the mask, and the dialog's check boxes in bit order. Box i is bit i, so 10, 11 and 5
    ''' boxes give the full masks 1023, 2047 and 31.
    ''' </summary>
    Public Shared ReadOnly Property DataKinds As TheoryData(Of String, String, String, String())
        Get
            Return New TheoryData(Of String, String, String, String()) From {
                {"btnCalSelData", "QLSelCalData", "CalendarData", {"ckbStartTime", "ckbSubject", "ckbLocation", "ckbEndTime", "ckbOrganizer", "ckbReqAttendees", "ckbOptAttendees", "ckbRecurring", "ckbBusyStatus", "ckbBody"}},
                {"btnConSelData", "QLSelConData", "ContactsData", {"ckbFullName", "ckbBusPhone", "ckbEMail", "ckbMobPhone", "ckbPager", "ckbHomePhone", "ckbCompany", "ckbBusAddress", "ckbBusFax", "ckbHomeAddress", "ckbHomeFax"}},
                {"btnTskSelData", "QLSelTskData", "TasksData", {"ckbSubject", "ckbDueDate", "ckbStatus", "ckbPriority", "ckbBody"}}}
        End Get
    End Property

    <Theory>
    <MemberData(NameOf(DataKinds))>
    Public Sub SelectDataShowsEachFieldsBitAndItsOkIsCommittedBySettingsOk(ByVal strButton As String, ByVal strDialog As String, ByVal strMask As String, ByVal astrBoxes() As String)
        Dim olApp As Application = Started()
        ' &H555 sets every even bit, and masking it to the box count ticks boxes 0, 2, 4 and so
        ' on. For the 5 task boxes, &H555 And 31 is 21 (bits 0, 2 and 4).
        Dim intEveryOther As Integer = &H555 And ((1 << astrBoxes.Length) - 1)
        Restart(olApp, strMask, intEveryOther)

        Host.InSettings(olApp,
            Sub(dlgSettings)
                ' The dialog is picked by its type name, since all three are asked for as a plain
                ' Form.
                Dim usData As UserStep = Ui.OnWindow(Of Form)(
                    Sub(dlgData)
                        For intBit As Integer = 0 To astrBoxes.Length - 1
                            Dim ckbField As CheckBox = CType(dlgData.Controls(astrBoxes(intBit)), CheckBox)
                            Assert.True(ckbField.Checked = (intBit Mod 2 = 0), astrBoxes(intBit))
                            ckbField.Checked = Not ckbField.Checked
                        Next
                        CType(dlgData.Controls("btnOK"), Button).PerformClick()
                    End Sub, strDialog)
                CType(dlgSettings.Controls(strButton), Button).PerformClick()
                Ui.Done(usData)
                dlgSettings.btnOK.PerformClick()
            End Sub)

        ' Every box was flipped, so the stored mask is the complement within the mask, which
        ' shifting the even bits left by one gives. For 5 boxes, 21 << 1 And 31 is 10, which
        ' equals 31 - 21.
        Assert.Equal(intEveryOther << 1 And ((1 << astrBoxes.Length) - 1), Host.UserKey().GetValue(strMask))
    End Sub

    <Fact>
    Public Sub AdvancedShowsTheModeAndItsOkIsCommittedBySettingsOk()
        Dim olApp As Application = Started()
        ' No card is in place, and restarting in start-up mode brings a question that is answered
        ' No. The answer is armed before the restart that shows it.
        Host.NewCardSlot(False)
        Dim usGathered As UserStep = Ui.Answer("No")
        Restart(olApp, "Settings", 127 - 16)
        Ui.Done(usGathered)

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Dim usAdvanced As UserStep = Ui.OnWindow(Of QLAdvanced)(
                    Sub(dlgAdvanced)
                        Assert.True(dlgAdvanced.rbStartup.Checked)
                        dlgAdvanced.rbManual.Checked = True
                        dlgAdvanced.btnOK.PerformClick()
                    End Sub)
                dlgSettings.btnAdvanced.PerformClick()
                Ui.Done(usAdvanced)
                ' Manual sets both the 16 and the 32 bit in the pending settings. The registry
                ' still holds the value with 16 cleared until the Settings OK below commits 127.
                Assert.Equal(48, gdwPendingSettings And 48)
                Assert.Equal(127 - 16, Host.UserKey().GetValue("Settings"))
                dlgSettings.btnOK.PerformClick()
            End Sub)

        Assert.Equal(127, Host.UserKey().GetValue("Settings"))
        Assert.Equal(127, gdwSettings)
    End Sub

    <Fact>
    Public Sub AboutShowsTheInstalledVersion()
        Dim olApp As Application = Started()

        Host.InSettings(olApp,
            Sub(dlgSettings)
                Dim usAbout As UserStep = Ui.OnWindow(Of QLAbout)(
                    Sub(dlgAbout)
                        Assert.Equal("Version 2.0.1.3", dlgAbout.lblVersion.Text)
                        dlgAbout.btnOK.PerformClick()
                    End Sub)
                dlgSettings.btnAbout.PerformClick()
                Ui.Done(usAbout)
                dlgSettings.btnCancel.PerformClick()
            End Sub)
    End Sub

End Class
