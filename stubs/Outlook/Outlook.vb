' Stand-in for Outlook, the add-in's host program, which can't be had here. It holds the members of
' Outlook's object model that SyviTor calls, and the host's own side (reading the mailbox, adding
' and changing items, closing the explorer), over a mailbox read from a small XML file:
'
'   <Mailbox User="Pat Doe">
'     <Store Name="Mailbox - Pat Doe">
'       <Folder Name="Calendar" Type="olAppointmentItem" Default="olFolderCalendar">
'         <AppointmentItem Subject="Review" Start="+2 09:00" End="+2 10:00" BusyStatus="olBusy"/>
'         <Folder Name="Trips" Type="olAppointmentItem"/>
'       </Folder>
'     </Store>
'   </Mailbox>
'
' A folder's Type is its OlItemType, Default the OlDefaultFolders member it stands for. An item's
' element is named after its class, its attributes after its properties; a date is written as
' yyyy-MM-ddTHH:mm or as "+N HH:mm", N days from today. A task without DueDate has Outlook's
' "no date", 1/1/4501. Folder IDs are hashes of the folder path, so they stay the same across runs.

Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Xml

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderDeletedItems = 3
        olFolderCalendar = 9
        olFolderContacts = 10
        olFolderTasks = 13
        olPublicFoldersAllPublicFolders = 18
    End Enum

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
        olContactItem = 2
        olTaskItem = 3
    End Enum

    Public Enum OlBusyStatus
        olFree = 0
        olTentative = 1
        olBusy = 2
        olOutOfOffice = 3
    End Enum

    Public Enum OlTaskStatus
        olTaskNotStarted = 0
        olTaskInProgress = 1
        olTaskComplete = 2
        olTaskWaiting = 3
        olTaskDeferred = 4
    End Enum

    Public Enum OlImportance
        olImportanceLow = 0
        olImportanceNormal = 1
        olImportanceHigh = 2
    End Enum

    Public Class Application
        Private ReadOnly m_nsMapi As [NameSpace]
        Private ReadOnly m_Explorer As New ExplorerClass

        Public ReadOnly Property Explorers As New Explorers
        Public ReadOnly Property Inspectors As New Inspectors

        ''' <summary>Starts the host on a mailbox file.</summary>
        Public Sub New(ByVal strMailboxFile As String)
            Dim xdMailbox As New XmlDocument
            xdMailbox.Load(strMailboxFile)
            m_nsMapi = New [NameSpace](xdMailbox.DocumentElement)
        End Sub

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return m_nsMapi
        End Function

        ''' <summary>The explorer, until its window has been closed.</summary>
        Public Function ActiveExplorer() As ExplorerClass
            If m_Explorer.IsOpen Then Return m_Explorer
            Return Nothing
        End Function
    End Class

    Public Class Explorers
    End Class

    ''' <summary>This host opens no inspector windows.</summary>
    Public Class Inspectors
        Public ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property
    End Class

    Public Class ExplorerClass
        Friend IsOpen As Boolean = True

        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars
        ''' <summary>Host side: the explorer's window, which Display shows; Outlook raises item events on its thread.</summary>
        Public ReadOnly Property Window As New Windows.Forms.Form With {.Text = "Outlook (stand-in)", .Width = 640, .Height = 400}

        Public Event Close()

        ''' <summary>
        ''' Host side: shows the explorer's window with its Standard toolbar, a button for each visible
        ''' control that was added (its face and tooltip; one without a face shows its tooltip as its
        ''' text), until the user closes it.
        ''' </summary>
        Public Sub Display()
            Dim frmWindow As Windows.Forms.Form = Window
            Dim tsStandard As New Windows.Forms.ToolStrip With {.Name = "Standard"}
            For Each cbbButton As Microsoft.Office.Core.CommandBarButton In CommandBars.Item("Standard").Controls
                If cbbButton.Visible Then
                    tsStandard.Items.Add(New Windows.Forms.ToolStripButton(Nothing, cbbButton.Face, Sub() cbbButton.Execute()) With {
                        .ToolTipText = cbbButton.TooltipText, .Text = If(cbbButton.Face Is Nothing, cbbButton.TooltipText, ""),
                        .DisplayStyle = If(cbbButton.Face Is Nothing, Windows.Forms.ToolStripItemDisplayStyle.Text, Windows.Forms.ToolStripItemDisplayStyle.Image)})
                End If
            Next
            frmWindow.Controls.Add(tsStandard)
            AddHandler frmWindow.FormClosed, Sub() CloseWindow()
            Windows.Forms.Application.Run(frmWindow)
        End Sub

        ''' <summary>Host side: the user closes the explorer's window.</summary>
        Public Sub CloseWindow()
            IsOpen = False
            RaiseEvent Close()
        End Sub
    End Class

    Public Class Recipient
        Public Property Name As String
    End Class

    Public Class [NameSpace]
        Private ReadOnly m_Defaults As New Dictionary(Of OlDefaultFolders, MAPIFolder)
        Private ReadOnly m_FoldersByID As New Dictionary(Of String, MAPIFolder)

        Public ReadOnly Property CurrentUser As New Recipient
        ''' <summary>The stores, each the root folder of its tree.</summary>
        Public ReadOnly Property Folders As New Folders

        Friend Sub New(ByVal xeMailbox As XmlElement)
            CurrentUser.Name = xeMailbox.GetAttribute("User")
            For Each xeStore As XmlElement In xeMailbox.SelectNodes("Store")
                Folders.Add(LoadFolder(xeStore, "\", Hash(xeStore.GetAttribute("Name"))))
            Next
        End Sub

        Private Function LoadFolder(ByVal xeFolder As XmlElement, ByVal strParentPath As String, ByVal strStoreID As String) As MAPIFolder
            Dim olType As OlItemType = OlItemType.olMailItem
            If xeFolder.HasAttribute("Type") Then olType = CType([Enum].Parse(GetType(OlItemType), xeFolder.GetAttribute("Type")), OlItemType)
            Dim fldFolder As New MAPIFolder(xeFolder.GetAttribute("Name"), strParentPath, strStoreID, olType)
            If xeFolder.HasAttribute("Default") Then
                m_Defaults(CType([Enum].Parse(GetType(OlDefaultFolders), xeFolder.GetAttribute("Default")), OlDefaultFolders)) = fldFolder
            End If
            m_FoldersByID(fldFolder.EntryID) = fldFolder
            For Each xeChild As XmlElement In xeFolder.SelectNodes("*")
                If xeChild.Name = "Folder" Then
                    fldFolder.Folders.Add(LoadFolder(xeChild, fldFolder.FolderPath, strStoreID))
                Else
                    Dim itmNew As OutlookItem = CType(Activator.CreateInstance(Type.GetType(GetType(OutlookItem).Namespace & "." & xeChild.Name, True)), OutlookItem)
                    For Each xaProperty As XmlAttribute In xeChild.Attributes
                        itmNew.SetProperty(xaProperty.Name, xaProperty.Value)
                    Next
                    fldFolder.Items.Store(itmNew)
                End If
            Next
            Return fldFolder
        End Function

        ''' <summary>The same folder object on every call; throws when the mailbox has no such folder.</summary>
        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            Dim fldFolder As MAPIFolder = Nothing
            If Not m_Defaults.TryGetValue(FolderType, fldFolder) Then Throw New COMException("The folder does not exist.")
            Return fldFolder
        End Function

        Public Function GetFolderFromID(ByVal EntryIDFolder As String, Optional ByVal EntryIDStore As Object = Nothing) As MAPIFolder
            Dim fldFolder As MAPIFolder = Nothing
            If Not m_FoldersByID.TryGetValue(EntryIDFolder, fldFolder) OrElse _
               (EntryIDStore IsNot Nothing AndAlso CStr(EntryIDStore) <> fldFolder.StoreID) Then
                Throw New COMException("The operation failed. An object could not be found.")
            End If
            Return fldFolder
        End Function

        Public Shared Function Hash(ByVal strText As String) As String
            Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(strText))).Replace("-", "")
            End Using
        End Function
    End Class

    Public Class MAPIFolder
        Public ReadOnly Property Name As String
        Public ReadOnly Property FolderPath As String
        Public ReadOnly Property EntryID As String
        Public ReadOnly Property StoreID As String
        Public ReadOnly Property DefaultItemType As OlItemType
        Public ReadOnly Property Items As Items
        Public ReadOnly Property Folders As New Folders

        Friend Sub New(ByVal strName As String, ByVal strParentPath As String, ByVal strStoreID As String, ByVal olType As OlItemType)
            Name = strName
            FolderPath = strParentPath & "\" & strName
            EntryID = [NameSpace].Hash(FolderPath)
            StoreID = strStoreID
            DefaultItemType = olType
            Items = New Items(Me, New List(Of OutlookItem))
        End Sub
    End Class

    Public Class Folders
        Implements IEnumerable

        Private ReadOnly m_List As New List(Of MAPIFolder)

        Friend Sub Add(ByVal fldFolder As MAPIFolder)
            m_List.Add(fldFolder)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Object) As MAPIFolder
            Return m_List(CInt(Index) - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' A folder's items, or the result of Restrict (which raises no events). Sort is stable and
    ''' ascending; recurrences are not expanded.
    ''' </summary>
    Public Class Items
        Implements IEnumerable

        Private Shared ReadOnly s_Clause As New Regex("\[(\w+)\]\s*(>=|<=|<>|=|>|<)\s*(?:'([^']*)'|""([^""]*)"")")
        Private ReadOnly m_Folder As MAPIFolder
        Private m_List As List(Of OutlookItem)
        Private m_intCreated As Integer

        Public Event ItemAdd(ByVal Item As Object)
        Public Event ItemChange(ByVal Item As Object)
        Public Event ItemRemove()

        Public Property IncludeRecurrences As Boolean

        Friend Sub New(ByVal fldFolder As MAPIFolder, ByVal lstItems As List(Of OutlookItem))
            m_Folder = fldFolder
            m_List = lstItems
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function Item(ByVal Index As Object) As Object
            Return m_List(CInt(Index) - 1)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.ToArray().GetEnumerator()
        End Function

        Public Sub Sort(ByVal [Property] As String)
            Dim strName As String = [Property].Trim("["c, "]"c)
            m_List = m_List.OrderBy(Function(itm) itm.GetProperty(strName), New ValueComparer).ToList()
        End Sub

        ''' <summary>Clauses [Prop] op 'value' or "value", joined by AND, in parentheses or not.</summary>
        Public Function Restrict(ByVal Filter As String) As Items
            Dim colClauses As MatchCollection = s_Clause.Matches(Filter)
            If colClauses.Count = 0 OrElse Regex.Replace(s_Clause.Replace(Filter, ""), "\bAND\b|[()\s]", "", RegexOptions.IgnoreCase) <> "" Then
                Throw New COMException("Cannot parse condition. Error at """ & Filter & """.")
            End If
            Return New Items(Nothing, m_List.Where(Function(itm) colClauses.Cast(Of Match)().All(Function(mClause) Satisfies(itm, mClause))).ToList())
        End Function

        Private Shared Function Satisfies(ByVal itm As OutlookItem, ByVal mClause As Match) As Boolean
            Dim objValue As Object = itm.GetProperty(mClause.Groups(1).Value)
            Dim strText As String = mClause.Groups(3).Value & mClause.Groups(4).Value
            Dim intOrder As Integer
            If TypeOf objValue Is Date Then
                intOrder = CDate(objValue).CompareTo(Date.Parse(strText, CultureInfo.CurrentCulture))
            Else
                intOrder = String.Compare(Convert.ToString(objValue), strText, StringComparison.CurrentCultureIgnoreCase)
            End If
            Select Case mClause.Groups(2).Value
                Case ">=" : Return intOrder >= 0
                Case "<=" : Return intOrder <= 0
                Case "<>" : Return intOrder <> 0
                Case "=" : Return intOrder = 0
                Case ">" : Return intOrder > 0
                Case Else : Return intOrder < 0
            End Select
        End Function

        Private Class ValueComparer
            Implements IComparer(Of Object)

            ''' <summary>Outlook stores a date of "none" (1/1/4501) as no value, which sorts first.</summary>
            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer(Of Object).Compare
                If TypeOf x Is Date AndAlso TypeOf y Is Date Then
                    Return If(CDate(x) = #1/1/4501#, Date.MinValue, CDate(x)).CompareTo(If(CDate(y) = #1/1/4501#, Date.MinValue, CDate(y)))
                End If
                Return String.Compare(Convert.ToString(x), Convert.ToString(y), StringComparison.CurrentCultureIgnoreCase)
            End Function
        End Class

        ''' <summary>Keeps an item read from the mailbox file.</summary>
        Friend Sub Store(ByVal itmItem As OutlookItem)
            m_intCreated += 1
            itmItem.Parent = m_Folder
            itmItem.EntryID = [NameSpace].Hash(m_Folder.FolderPath & "/" & m_intCreated)
            itmItem.LastModificationTime = Now
            m_List.Add(itmItem)
        End Sub

        ''' <summary>Host side: the user saves a new item in this folder.</summary>
        Public Sub Add(ByVal itmItem As OutlookItem)
            Store(itmItem)
            RaiseEvent ItemAdd(itmItem)
        End Sub

        ''' <summary>Host side: the user deletes the item at a 1-based index.</summary>
        Public Sub Remove(ByVal Index As Integer)
            m_List.RemoveAt(Index - 1)
            RaiseEvent ItemRemove()
        End Sub

        Friend Sub Changed(ByVal itmItem As OutlookItem)
            RaiseEvent ItemChange(itmItem)
        End Sub
    End Class

    ''' <summary>What this stand-in's items share; Outlook's own have no common class.</summary>
    Public MustInherit Class OutlookItem
        Public Property EntryID As String
        Public Property LastModificationTime As Date
        Public Property Parent As Object

        ''' <summary>Host side: a property's value by its name, Nothing where the item has no such property.</summary>
        Public Function GetProperty(ByVal strName As String) As Object
            Dim piProperty As System.Reflection.PropertyInfo = Me.GetType().GetProperty(strName)
            If piProperty Is Nothing Then Return Nothing
            Return piProperty.GetValue(Me, Nothing)
        End Function

        ''' <summary>Host side: sets a property from its text, written as in the mailbox file.</summary>
        Public Sub SetProperty(ByVal strName As String, ByVal strText As String)
            Dim piProperty As System.Reflection.PropertyInfo = Me.GetType().GetProperty(strName)
            Dim objValue As Object
            Dim mRelative As Match = Regex.Match(strText, "^([+-]\d+) (\d+):(\d+)$")
            If piProperty.PropertyType Is GetType(Date) AndAlso mRelative.Success Then
                objValue = Today.AddDays(CInt(mRelative.Groups(1).Value)).AddHours(CInt(mRelative.Groups(2).Value)).AddMinutes(CInt(mRelative.Groups(3).Value))
            ElseIf piProperty.PropertyType Is GetType(Date) Then
                objValue = Date.Parse(strText, CultureInfo.InvariantCulture)
            ElseIf piProperty.PropertyType.IsEnum Then
                objValue = [Enum].Parse(piProperty.PropertyType, strText)
            Else
                objValue = Convert.ChangeType(strText, piProperty.PropertyType, CultureInfo.InvariantCulture)
            End If
            piProperty.SetValue(Me, objValue, Nothing)
        End Sub

        ''' <summary>Host side: the user saves a changed item.</summary>
        Public Sub Save()
            LastModificationTime = Now
            CType(Parent, MAPIFolder).Items.Changed(Me)
        End Sub
    End Class

    Public Class AppointmentItem
        Inherits OutlookItem
        Public Property Subject As String
        Public Property Location As String
        Public Property Start As Date
        Public Property [End] As Date
        Public Property Organizer As String
        Public Property RequiredAttendees As String
        Public Property OptionalAttendees As String
        Public Property IsRecurring As Boolean
        Public Property IsConflict As Boolean
        Public Property BusyStatus As OlBusyStatus
        Public Property Body As String
    End Class

    Public Class ContactItem
        Inherits OutlookItem
        Public Property FullName As String
        Public Property FileAs As String
        Public Property BusinessTelephoneNumber As String
        Public Property Email1Address As String
        Public Property MobileTelephoneNumber As String
        Public Property PagerNumber As String
        Public Property HomeTelephoneNumber As String
        Public Property CompanyName As String
        Public Property BusinessAddress As String
        Public Property BusinessFaxNumber As String
        Public Property HomeAddress As String
        Public Property HomeFaxNumber As String
    End Class

    Public Class DistListItem
        Inherits OutlookItem
    End Class

    Public Class TaskItem
        Inherits OutlookItem
        Public Property Subject As String
        Public Property DueDate As Date = #1/1/4501#
        Public Property Status As OlTaskStatus
        Public Property Importance As OlImportance = OlImportance.olImportanceNormal
        Public Property Body As String
    End Class

End Namespace

Namespace Microsoft.Office.Core

    Public Enum MsoControlType
        msoControlButton = 1
    End Enum

    Public Enum MsoButtonStyle
        msoButtonIcon = 1
    End Enum

    ''' <summary>The explorer's command bars: only "Standard" here.</summary>
    Public Class CommandBars
        Private ReadOnly m_Standard As New CommandBar

        Public Function Item(ByVal Index As Object) As CommandBar
            If CStr(Index) <> "Standard" Then Throw New COMException("Invalid index.")
            Return m_Standard
        End Function
    End Class

    Public Class CommandBar
        Public ReadOnly Property Controls As New CommandBarControls

        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, _
                                    Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing, _
                                    Optional ByVal Recursive As Object = Nothing) As CommandBarButton
            For Each cbbButton As CommandBarButton In Controls
                If cbbButton.Tag = CStr(Tag) Then Return cbbButton
            Next
            Return Nothing
        End Function
    End Class

    Public Class CommandBarControls
        Implements IEnumerable

        Private ReadOnly m_List As New List(Of CommandBarButton)

        ''' <summary>Buttons only; a temporary one lasts as long as this host runs, as every one does here.</summary>
        Public Function Add(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing, _
                            Optional ByVal Parameter As Object = Nothing, Optional ByVal Before As Object = Nothing, _
                            Optional ByVal Temporary As Object = Nothing) As CommandBarButton
            Dim cbbButton As New CommandBarButton
            m_List.Add(cbbButton)
            Return cbbButton
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_List.GetEnumerator()
        End Function
    End Class

    Public Class CommandBarButton
        Public Property Tag As String
        Public Property Style As MsoButtonStyle
        Public Property TooltipText As String
        Public Property BeginGroup As Boolean
        Public Property Visible As Boolean
        ''' <summary>Host side: the face that PasteFace took from the clipboard.</summary>
        Public Property Face As Drawing.Image

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        ''' <summary>Mono's clipboard holds no pictures, so under Mono the button stays without a face.</summary>
        Public Sub PasteFace()
            Face = Windows.Forms.Clipboard.GetImage()
        End Sub

        ''' <summary>Runs the button's action, as a click on it does.</summary>
        Public Sub Execute()
            Dim blnCancelDefault As Boolean
            RaiseEvent Click(Me, blnCancelDefault)
        End Sub
    End Class

End Namespace

Namespace Extensibility

    Public Enum ext_ConnectMode
        ext_cm_Startup = 1
    End Enum

    Public Enum ext_DisconnectMode
        ext_dm_HostShutdown = 0
    End Enum

    Public Interface IDTExtensibility2
        Sub OnConnection(ByVal Application As Object, ByVal ConnectMode As ext_ConnectMode, ByVal AddInInst As Object, ByRef custom As Array)
        Sub OnDisconnection(ByVal RemoveMode As ext_DisconnectMode, ByRef custom As Array)
        Sub OnAddInsUpdate(ByRef custom As Array)
        Sub OnStartupComplete(ByRef custom As Array)
        Sub OnBeginShutdown(ByRef custom As Array)
    End Interface

End Namespace
