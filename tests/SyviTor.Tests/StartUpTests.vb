Imports System.IO
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Win32
Imports SyviTor
Imports Xunit

''' <summary>
''' Tests Start.Connect for a fresh user, on a second start, and with the machine key removed.
''' </summary>
Public Class StartUpTests

    <Fact>
    Public Sub FirstStartWritesTheDefaultsAndDefaultFolderListsLoadsThemAndLogsTheStart()
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        Start.Connect(olApp)

        Dim nsMapi As [NameSpace] = olApp.GetNamespace("MAPI")
        Using rkUser As RegistryKey = Host.UserKey()
            ' The defaults are 127 for the settings and 30 for each of the four day counts. The
            ' data masks have every bit set for the 10 calendar, 11 contacts and 5 tasks fields,
            ' and DefaultsSet is 1 afterwards.
            Assert.Equal(New Object() {127, 30, 30, 30, 30, 1023, 2047, 31, 1},
                         {"Settings", "CalendarDaysBefore", "CalendarDaysAfter", "TasksDaysBefore", "TasksDaysAfter",
                          "CalendarData", "ContactsData", "TasksData", "DefaultsSet"}.Select(Function(strName) rkUser.GetValue(strName)).ToArray())
            ' Each kind's list holds just its default folder, both by path and as EntryID\StoreID,
            ' the same form Host.FolderID builds.
            For Each kind In {("Calendar", OlDefaultFolders.olFolderCalendar), ("Contacts", OlDefaultFolders.olFolderContacts), ("Tasks", OlDefaultFolders.olFolderTasks)}
                Dim fldDefault As MAPIFolder = nsMapi.GetDefaultFolder(kind.Item2)
                Assert.Equal({fldDefault.FolderPath}, rkUser.GetValue(kind.Item1 & "Folders"))
                Assert.Equal({fldDefault.EntryID & "\" & fldDefault.StoreID}, rkUser.GetValue(kind.Item1 & "FolderIDs"))
            Next
        End Using
        Assert.Equal(127, gdwSettings)
        Assert.Equal({"\\Mailbox - Pat Doe\Calendar"}, gastrCalendarFolders)
        Assert.Equal({"\\Mailbox - Pat Doe\Contacts"}, gastrContactsFolders)
        Assert.Equal({"\\Mailbox - Pat Doe\Tasks"}, gastrTasksFolders)
        Assert.Contains("QuickLook is starting with Outlook.", File.ReadAllText(Host.Log))
    End Sub

    <Fact>
    Public Sub LaterStartLeavesTheUsersOwnFolderListsAlone()
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        Start.Connect(olApp)
        Using rkUser As RegistryKey = Host.UserKey()
            ' A list the user wrote between starts must survive the second Connect and be the one
            ' it loads.
            rkUser.SetValue("CalendarFolders", {"\\Mailbox - Pat Doe\Projects"})
        End Using

        Start.Connect(olApp)

        Assert.Equal({"\\Mailbox - Pat Doe\Projects"}, Host.UserKey().GetValue("CalendarFolders"))
        Assert.Equal({"\\Mailbox - Pat Doe\Projects"}, gastrCalendarFolders)
    End Sub

    <Fact>
    Public Sub WithoutTheMachineKeyStartStopsBeforeStoringOutlookOrLoadingSettings()
        Dim olApp As Application = Host.NewUser(Host.SampleMailbox)
        Registry.LocalMachine.DeleteSubKeyTree("Software\CYNOTRO\QuickLook")
        ' The globals are emptied first so the checks below can show that the failed Connect never
        ' set them.
        golOutlookApp = Nothing
        gdwSettings = 0
        gastrCalendarFolders = Nothing
        ' As in a fresh Outlook, where nothing has been traced yet: the error report itself then fails.
        gQLTraceStack.Clear()

        Assert.Throws(Of InvalidOperationException)(Sub() Start.Connect(olApp))

        Assert.Null(golOutlookApp)
        Assert.Equal(0, gdwSettings)
        Assert.Null(gastrCalendarFolders)
        ' No user key is created either.
        Assert.Null(Host.UserKey())
    End Sub

End Class
