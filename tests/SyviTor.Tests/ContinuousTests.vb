Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports Microsoft.Office.Interop.Outlook
Imports Application = Microsoft.Office.Interop.Outlook.Application
Imports SyviTor
Imports Xunit

''' <summary>Continuous mode: the watched folders, items added, changed and removed, and shutdown.</summary>
Public Class ContinuousTests

    ''' <summary>
    ''' Never assigned, so the shutdown call below passes Nothing as the custom array.
    ''' </summary>
    Private Shared s_Custom As Array
    ''' <summary>
    ''' This is the default 127 with the 32 bit cleared. In DialogTests, clearing 16 instead gives
    ''' start-up mode, and setting both bits gives manual.
    ''' </summary>
    Private Const Continuous As Integer = 127 - 32

    ''' <summary>Outlook started in continuous mode with a card, once its start-up gather has ended.</summary>
    Private Shared Function Started(ByRef strCard As String) As Application
        ' The card folder is made first so the start-up gather can write to it. The OK answer is
        ' armed before Started so that the box ending the gather is answered whenever it shows,
        ' and Done waits for that click.
        strCard = Host.NewCardSlot(True)
        Dim usEnd As UserStep = Ui.Answer("OK")
        Dim olApp As Application = CollectTests.Started(Continuous)
        Ui.Done(usEnd)
        Return olApp
    End Function

    ''' <summary>
    ''' Decrypts one card file through Host.FromCard and returns the texts of the nodes the XPath
    ''' selects.
    ''' </summary>
    Private Shared Function Card(ByVal strCard As String, ByVal strFile As String, ByVal strPath As String) As String()
        Return CollectTests.Texts(Host.FromCard(Path.Combine(strCard, strFile)), strPath)
    End Function

    <Fact>
    Public Sub ContinuousStartWatchesEachSelectedFolderAndAddedItemsReachTheCard()
        Dim strCard As String = Nothing
        Dim olApp As Application = Started(strCard)
        ' There are two calendar handlers, one per watched calendar folder, and one each for
        ' contacts and tasks. The second calendar collection must be the Projects folder's own
        ' Items, so that adding there raises its event.
        Assert.Equal({2, 1, 1}, {gintCalendarFolderHandlerCount, gintContactsFolderHandlerCount, gintTasksFolderHandlerCount})
        Assert.Same(Folder(olApp, "Projects").Items, gcolCalendarItems2)

        Folder(olApp, "Projects").Items.Add(New AppointmentItem With {.Subject = "Added", .Start = Today.AddDays(4)})
        ' Forty days out is past the default 30 days after today, so this item stays off the card,
        ' while the thirtieth-day item below must be on it.
        Folder(olApp, "Calendar").Items.Add(New AppointmentItem With {.Subject = "Far away", .Start = Today.AddDays(40)})
        Folder(olApp, "Calendar").Items.Add(New AppointmentItem With {.Subject = "Last day", .Start = Today.AddDays(30).AddHours(9)})
        Folder(olApp, "Contacts").Items.Add(New ContactItem With {.FullName = "Zoe Ash", .FileAs = "Ash, Zoe"})
        Folder(olApp, "Tasks").Items.Add(New TaskItem With {.Subject = "Someday"})

        Assert.Equal({"Dentist", "Team meeting", "Kick-off", "Yoga", "Added", "Budget review", "Release", "Last day"},
                     Card(strCard, "Calendar.XML", "//Appointment/Subject"))
        Assert.Equal({"Ash, Zoe", "Bell, Ann", "Lee, Sam", "Roe, Kim"}, Card(strCard, "Contacts.XML", "//Contact/FileAs"))
        Assert.Equal({"Renew passport", "Send report", "Book flights", "Read handbook", "Someday"}, Card(strCard, "Tasks.XML", "//Task/Subject"))
    End Sub

    <Fact>
    Public Sub ChangedItemsOnTheCardAreReplacedOthersLeaveTheFileAndARemovalDoesNotFail()
        Dim strCard As String = Nothing
        Dim olApp As Application = Started(strCard)
        Dim itmsCalendar As Items = Folder(olApp, "Calendar").Items
        Dim astrBefore() As String = Card(strCard, "Calendar.XML", "//Appointment/Subject")

        ' Conference is not on the card, so moving it into the window leaves the subject list as
        ' it was: a changed item that was not on the card is not added.
        Dim apConference As AppointmentItem = itmsCalendar.Cast(Of AppointmentItem)().Single(Function(ap) ap.Subject = "Conference")
        apConference.Start = Today.AddDays(3)
        apConference.Save()
        Assert.Equal(astrBefore, Card(strCard, "Calendar.XML", "//Appointment/Subject"))

        ' The meeting leaves its old place and is written again under its new subject, between
        ' Budget review and Release.
        Dim apMeeting As AppointmentItem = itmsCalendar.Cast(Of AppointmentItem)().Single(Function(ap) ap.Subject = "Team meeting")
        apMeeting.Subject = "Team meeting moved"
        apMeeting.Start = Today.AddDays(6)
        apMeeting.Save()
        Assert.Equal({"Dentist", "Kick-off", "Yoga", "Budget review", "Team meeting moved", "Release"}, Card(strCard, "Calendar.XML", "//Appointment/Subject"))

        Dim tkReport As TaskItem = Folder(olApp, "Tasks").Items.Cast(Of TaskItem)().Single(Function(tk) tk.Subject = "Send report")
        tkReport.Importance = OlImportance.olImportanceLow
        tkReport.Save()
        Assert.Equal({"Low"}, Card(strCard, "Tasks.XML", "//Task[Subject='Send report']/Priority"))

        Dim coSam As ContactItem = Folder(olApp, "Contacts").Items.OfType(Of ContactItem)().Single(Function(co) co.FullName = "Sam Lee")
        coSam.FileAs = "Lee, Samuel"
        coSam.Save()
        Assert.Equal({"Bell, Ann", "Lee, Samuel", "Roe, Kim"}, Card(strCard, "Contacts.XML", "//Contact/FileAs"))

        ' Cleared first so that only an error raised while the removal is handled can fail the
        ' check.
        gblnGlobalErrorFlag = False
        itmsCalendar.Remove(1)
        Assert.False(gblnGlobalErrorFlag)
    End Sub

    <Fact>
    Public Sub AdvancedContinuousSetsTheHandlersAndManualClearsThem()
        Host.NewCardSlot(False)
        ' gcolCalendarItems1 is shared, so handlers left by an earlier test are cleared before the
        ' check that it is Nothing.
        QLClearAllEventHandlers()
        Dim olApp As Application = CollectTests.Started(127)
        Assert.Null(gcolCalendarItems1)

        For Each rbMode As String In {"rbContinuous", "rbManual"}
            Host.InSettings(olApp,
                Sub(dlgSettings)
                    Dim usAdvanced As UserStep = Ui.OnWindow(Of QLAdvanced)(
                        Sub(dlgAdvanced)
                            CType(dlgAdvanced.Controls(rbMode), RadioButton).Checked = True
                            ' Only the continuous choice asks the question that follows OK, so the
                            ' No answer is awaited only then.
                            Dim usGather As UserStep = Ui.Answer("No")
                            dlgAdvanced.btnOK.PerformClick()
                            If rbMode = "rbContinuous" Then Ui.Done(usGather)
                        End Sub)
                    dlgSettings.btnAdvanced.PerformClick()
                    Ui.Done(usAdvanced)
                    dlgSettings.btnOK.PerformClick()
                End Sub)
            ' Settings OK with continuous sets the calendar collection, and manual clears it
            ' again.
            Assert.Equal(rbMode = "rbContinuous", gcolCalendarItems1 IsNot Nothing)
        Next
    End Sub

    <Fact>
    Public Sub ClosingTheExplorerRunsUnInitHandlerOnceAndShutdownDuringAGatherWarns()
        Host.NewCardSlot(True)
        Dim olApp As Application = CollectTests.Started(127)
        Dim olExplorer As ExplorerClass = olApp.ActiveExplorer()
        gblnRunUnInitHandler = False

        olExplorer.CloseWindow()
        Assert.True(gblnRunUnInitHandler)
        ' A second close must add nothing to the trace stack, which shows the uninit handler runs
        ' once only.
        Dim intTraced As Integer = gQLTraceStack.Count
        olExplorer.CloseWindow()
        Assert.Equal(intTraced, gQLTraceStack.Count)

        Dim hcHeld As New CollectTests.HeldConflict
        Folder(olApp, "Calendar").Items.Add(hcHeld)
        ' With no progress window, the warning is the only window to answer.
        gblnShowProgress = False
        QLStartGatherThreads()
        ' Waits up to 10 seconds for the gather thread to be held inside the item, so that
        ' shutdown falls mid-gather.
        hcHeld.Reached.WaitOne(10000)
        Dim usWarning As UserStep = Ui.Answer("OK")
        Start.Connect(olApp).OnBeginShutdown(s_Custom)
        Ui.Done(usWarning)
        Assert.Equal("QuickLook has not finished collecting data. The data on the card is not complete.", Ui.Told)
        Assert.True(gblnGatherAborted)
        ' The held item is let go only after the abort is flagged, and the wait thread must then
        ' end within 10 seconds.
        hcHeld.Release.Set()
        Assert.True(gthrWaitThread.Join(10000))
    End Sub

End Class
