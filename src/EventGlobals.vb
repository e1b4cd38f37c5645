' Collects Outlook item notifications from up to twenty calendar, twenty contacts and twenty tasks
' Items collections and funnels them into a small set of shared handlers. Each public WithEvents
' field is a slot. Storing an Outlook Items collection in a slot starts that slot's ItemAdd,
' ItemChange and ItemRemove subs firing, and storing Nothing stops them. Add and change events
' pass the affected item on to a handler for its category, such as QLHandleCalItemAddEvent or
' QLHandleTskItemChangeEvent, while every remove event in every category calls the one
' argument-free QLHandleItemRemoveEvent. Option Strict Off leaves the Object-typed items open to
' late binding in the code that receives them.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop.Outlook
Imports System
Imports Microsoft.Office

''' <summary>
''' As a Friend Module, its fields and subs are shared members that have exactly one copy each and
''' are visible throughout the assembly without qualification, so the slots are effectively global.
''' WithEvents works at module level because module members are Shared. The Handles clauses below
''' therefore stay bound for the life of the process, not for the life of one object, and any code
''' in the project can load or clear a slot.
''' </summary>
Friend Module EventGlobals

		''' <summary>
		''' Assigning an Outlook Items object to any of these fields attaches all three of its
		''' Handles-bound subs. Assigning a different Items object detaches them from the old
		''' collection and attaches them to the new one, and assigning Nothing detaches them. Fields
		''' start as Nothing, so a slot that has never been assigned raises nothing. The field also
		''' keeps a reference to the Items collection, which keeps its event connection alive. If
		''' the only reference were a local variable, the collection could be released and its
		''' events would stop arriving.
		''' </summary>
		Public WithEvents gcolTasksItems20 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems19 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems18 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems17 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems16 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems15 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems14 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems13 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems12 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems11 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems10 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems9 As Microsoft.Office.Interop.Outlook.Items
		''' <summary>
		''' The declarations mix the three categories and list the task slots from 20 down to 1, but
		''' this order has no effect. Each field is tied to its subs only by name in the Handles
		''' clauses. Which Outlook folder ends up in which numbered slot is decided by whatever code
		''' assigns these fields.
		''' </summary>
		Public WithEvents gcolCalendarItems1 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems2 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems3 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems8 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems4 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems5 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems6 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems7 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems7 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems8 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems9 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems6 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems10 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems11 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems12 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems5 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems13 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems14 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems15 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems4 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems16 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems17 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems18 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems3 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems19 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolCalendarItems20 As Microsoft.Office.Interop.Outlook.Items
		''' <summary>
		''' Contacts slots start here. As with calendar and tasks, there are exactly twenty,
		''' numbered 1 through 20. Watching a twenty-first contacts folder would take a new field
		''' plus matching ItemAdd, ItemChange and ItemRemove subs, because each slot's handlers are
		''' written out individually rather than produced by an array or a loop.
		''' </summary>
		Public WithEvents gcolContactsItems1 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolTasksItems2 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems2 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems3 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems4 As Microsoft.Office.Interop.Outlook.Items
		''' <summary>
		''' If two slots are given Items objects for the same folder, both sets of handlers fire.
		''' One added task then reaches QLHandleTskItemAddEvent twice, once through each slot.
		''' </summary>
		Public WithEvents gcolTasksItems1 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems5 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems6 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems7 As Microsoft.Office.Interop.Outlook.Items
		''' <summary>
		''' gcolContactsItems20 sits between 7 and 8, and 19 and 18 are placed further down in the
		''' same way. Position means nothing here; only the name links each field to its three subs.
		''' </summary>
		Public WithEvents gcolContactsItems20 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems8 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems9 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems10 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems19 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems11 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems12 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems13 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems18 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems14 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems15 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems16 As Microsoft.Office.Interop.Outlook.Items
		Public WithEvents gcolContactsItems17 As Microsoft.Office.Interop.Outlook.Items
		
		''' <summary>
		''' Public Integer shared program-wide. Like any module-level field it starts at 0 the first
		''' time the module is used and keeps its value until the process ends or other code changes
		''' it.
		''' </summary>
		Public gintContactsFolderHandlerCount As Integer
		''' <summary>
		''' Outlook raises ItemAdd after an item has been added to the watched collection and passes
		''' that item typed as Object. This sub forwards the item unchanged to
		''' QLHandleCalItemAddEvent. There is no Try block, so an exception from that call leaves
		''' through this event callback. The call also runs to completion before control returns to
		''' Outlook. Adding one item to the collection held in gcolCalendarItems1 therefore produces
		''' exactly one QLHandleCalItemAddEvent call with that item.
		''' </summary>
		Public Sub gcolCalendarItems1_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems1.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		''' <summary>
		''' Calendar slots 2 through 20 repeat slot 1 exactly: every calendar ItemAdd sub makes the
		''' same call with the same argument. QLHandleCalItemAddEvent therefore cannot tell from its
		''' parameters which calendar slot raised the event, and any such distinction would have to
		''' come from the item itself.
		''' </summary>
		Public Sub gcolCalendarItems2_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems2.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems3_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems3.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems4_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems4.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems5_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems5.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems6_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems6.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems7_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems7.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems8_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems8.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems9_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems9.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems10_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems10.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems11_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems11.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems12_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems12.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems13_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems13.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems14_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems14.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems15_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems15.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems16_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems16.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems17_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems17.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems18_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems18.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		Public Sub gcolCalendarItems19_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems19.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		''' <summary>
		''' Slot 20 is the last calendar ItemAdd sub; the module has no calendar slot with a higher
		''' number.
		''' </summary>
		Public Sub gcolCalendarItems20_ItemAdd(ByVal Item As Object) Handles gcolCalendarItems20.ItemAdd
			QLHandleCalItemAddEvent(Item)
		End Sub
		''' <summary>
		''' A second public Integer with the same lifetime as the one above. Both are plain fields
		''' with no range checks, so any value a caller stores is kept as is.
		''' </summary>
		Public gintCalendarFolderHandlerCount As Integer
		''' <summary>
		''' Contact additions go to QLHandleConItemAddEvent, a routine separate from the calendar
		''' one. The category is therefore known from which handler is called, even though the slot
		''' number is not passed on.
		''' </summary>
		Public Sub gcolContactsItems1_ItemAdd(ByVal Item As Object) Handles gcolContactsItems1.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems2_ItemAdd(ByVal Item As Object) Handles gcolContactsItems2.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems3_ItemAdd(ByVal Item As Object) Handles gcolContactsItems3.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems4_ItemAdd(ByVal Item As Object) Handles gcolContactsItems4.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems5_ItemAdd(ByVal Item As Object) Handles gcolContactsItems5.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems6_ItemAdd(ByVal Item As Object) Handles gcolContactsItems6.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems7_ItemAdd(ByVal Item As Object) Handles gcolContactsItems7.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems8_ItemAdd(ByVal Item As Object) Handles gcolContactsItems8.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems9_ItemAdd(ByVal Item As Object) Handles gcolContactsItems9.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems10_ItemAdd(ByVal Item As Object) Handles gcolContactsItems10.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems11_ItemAdd(ByVal Item As Object) Handles gcolContactsItems11.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems12_ItemAdd(ByVal Item As Object) Handles gcolContactsItems12.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems13_ItemAdd(ByVal Item As Object) Handles gcolContactsItems13.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems14_ItemAdd(ByVal Item As Object) Handles gcolContactsItems14.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems15_ItemAdd(ByVal Item As Object) Handles gcolContactsItems15.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems16_ItemAdd(ByVal Item As Object) Handles gcolContactsItems16.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems17_ItemAdd(ByVal Item As Object) Handles gcolContactsItems17.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems18_ItemAdd(ByVal Item As Object) Handles gcolContactsItems18.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		Public Sub gcolContactsItems19_ItemAdd(ByVal Item As Object) Handles gcolContactsItems19.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		''' <summary>
		''' Last contacts ItemAdd sub; twenty contacts slots map onto the one contacts add handler.
		''' </summary>
		Public Sub gcolContactsItems20_ItemAdd(ByVal Item As Object) Handles gcolContactsItems20.ItemAdd
			QLHandleConItemAddEvent(Item)
		End Sub
		''' <summary>
		''' A third public Integer, declared just before the task handlers. It starts at 0 and, like
		''' the other two, changes only through assignments made by other code.
		''' </summary>
		Public gintTasksFolderHandlerCount As Integer
		''' <summary>
		''' Task additions go to QLHandleTskItemAddEvent with the added item exactly as Outlook
		''' passed it. The same twenty-to-one funnel used for calendar and contacts applies here.
		''' </summary>
		Public Sub gcolTasksItems1_ItemAdd(ByVal Item As Object) Handles gcolTasksItems1.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems2_ItemAdd(ByVal Item As Object) Handles gcolTasksItems2.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems3_ItemAdd(ByVal Item As Object) Handles gcolTasksItems3.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems4_ItemAdd(ByVal Item As Object) Handles gcolTasksItems4.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems5_ItemAdd(ByVal Item As Object) Handles gcolTasksItems5.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems6_ItemAdd(ByVal Item As Object) Handles gcolTasksItems6.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems7_ItemAdd(ByVal Item As Object) Handles gcolTasksItems7.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems8_ItemAdd(ByVal Item As Object) Handles gcolTasksItems8.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems9_ItemAdd(ByVal Item As Object) Handles gcolTasksItems9.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems10_ItemAdd(ByVal Item As Object) Handles gcolTasksItems10.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems11_ItemAdd(ByVal Item As Object) Handles gcolTasksItems11.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems12_ItemAdd(ByVal Item As Object) Handles gcolTasksItems12.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems13_ItemAdd(ByVal Item As Object) Handles gcolTasksItems13.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems14_ItemAdd(ByVal Item As Object) Handles gcolTasksItems14.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems15_ItemAdd(ByVal Item As Object) Handles gcolTasksItems15.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems16_ItemAdd(ByVal Item As Object) Handles gcolTasksItems16.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems17_ItemAdd(ByVal Item As Object) Handles gcolTasksItems17.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems18_ItemAdd(ByVal Item As Object) Handles gcolTasksItems18.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		Public Sub gcolTasksItems19_ItemAdd(ByVal Item As Object) Handles gcolTasksItems19.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		''' <summary>
		''' Last of the sixty ItemAdd subs: twenty per category, each joining one slot to its
		''' category's add handler.
		''' </summary>
		Public Sub gcolTasksItems20_ItemAdd(ByVal Item As Object) Handles gcolTasksItems20.ItemAdd
			QLHandleTskItemAddEvent(Item)
		End Sub
		''' <summary>
		''' Outlook raises ItemChange when an item in the watched collection is modified, passing
		''' the changed item. This sub forwards the item to QLHandleCalItemChangeEvent. Each
		''' ItemChange Outlook raises is forwarded once, so if Outlook raises several for the same
		''' item, the handler sees the item several times. Add and change go to different handlers,
		''' so an item that is added and then edited reaches the add handler and then the change
		''' handler, in whatever order Outlook raises the two events.
		''' </summary>
		Public Sub gcolCalendarItems1_ItemChange(ByVal Item As Object) Handles gcolCalendarItems1.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' As with ItemAdd, all twenty calendar ItemChange subs make the same call, so the slot
		''' that raised the change is not passed on.
		''' </summary>
		Public Sub gcolCalendarItems2_ItemChange(ByVal Item As Object) Handles gcolCalendarItems2.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems3_ItemChange(ByVal Item As Object) Handles gcolCalendarItems3.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems4_ItemChange(ByVal Item As Object) Handles gcolCalendarItems4.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems5_ItemChange(ByVal Item As Object) Handles gcolCalendarItems5.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems6_ItemChange(ByVal Item As Object) Handles gcolCalendarItems6.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems7_ItemChange(ByVal Item As Object) Handles gcolCalendarItems7.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems8_ItemChange(ByVal Item As Object) Handles gcolCalendarItems8.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems9_ItemChange(ByVal Item As Object) Handles gcolCalendarItems9.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems10_ItemChange(ByVal Item As Object) Handles gcolCalendarItems10.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems11_ItemChange(ByVal Item As Object) Handles gcolCalendarItems11.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems12_ItemChange(ByVal Item As Object) Handles gcolCalendarItems12.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems13_ItemChange(ByVal Item As Object) Handles gcolCalendarItems13.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems14_ItemChange(ByVal Item As Object) Handles gcolCalendarItems14.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems15_ItemChange(ByVal Item As Object) Handles gcolCalendarItems15.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems16_ItemChange(ByVal Item As Object) Handles gcolCalendarItems16.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems17_ItemChange(ByVal Item As Object) Handles gcolCalendarItems17.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems18_ItemChange(ByVal Item As Object) Handles gcolCalendarItems18.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		Public Sub gcolCalendarItems19_ItemChange(ByVal Item As Object) Handles gcolCalendarItems19.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Last calendar ItemChange sub; no calendar slot beyond 20 exists in this module.
		''' </summary>
		Public Sub gcolCalendarItems20_ItemChange(ByVal Item As Object) Handles gcolCalendarItems20.ItemChange
			QLHandleCalItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Contact edits go to QLHandleConItemChangeEvent. This keeps contact changes apart from
		''' both the calendar and tasks change handlers and from the contacts add handler.
		''' </summary>
		Public Sub gcolContactsItems1_ItemChange(ByVal Item As Object) Handles gcolContactsItems1.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems2_ItemChange(ByVal Item As Object) Handles gcolContactsItems2.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems3_ItemChange(ByVal Item As Object) Handles gcolContactsItems3.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems4_ItemChange(ByVal Item As Object) Handles gcolContactsItems4.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems5_ItemChange(ByVal Item As Object) Handles gcolContactsItems5.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems6_ItemChange(ByVal Item As Object) Handles gcolContactsItems6.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems7_ItemChange(ByVal Item As Object) Handles gcolContactsItems7.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems8_ItemChange(ByVal Item As Object) Handles gcolContactsItems8.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems9_ItemChange(ByVal Item As Object) Handles gcolContactsItems9.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems10_ItemChange(ByVal Item As Object) Handles gcolContactsItems10.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems11_ItemChange(ByVal Item As Object) Handles gcolContactsItems11.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems12_ItemChange(ByVal Item As Object) Handles gcolContactsItems12.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems13_ItemChange(ByVal Item As Object) Handles gcolContactsItems13.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems14_ItemChange(ByVal Item As Object) Handles gcolContactsItems14.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems15_ItemChange(ByVal Item As Object) Handles gcolContactsItems15.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems16_ItemChange(ByVal Item As Object) Handles gcolContactsItems16.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems17_ItemChange(ByVal Item As Object) Handles gcolContactsItems17.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems18_ItemChange(ByVal Item As Object) Handles gcolContactsItems18.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		Public Sub gcolContactsItems19_ItemChange(ByVal Item As Object) Handles gcolContactsItems19.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Last contacts ItemChange sub; with it, all twenty contacts slots have an add and a
		''' change route.
		''' </summary>
		Public Sub gcolContactsItems20_ItemChange(ByVal Item As Object) Handles gcolContactsItems20.ItemChange
			QLHandleConItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Task edits go to QLHandleTskItemChangeEvent. The changed item is passed through without
		''' inspection, so any type checks happen in that handler.
		''' </summary>
		Public Sub gcolTasksItems1_ItemChange(ByVal Item As Object) Handles gcolTasksItems1.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems2_ItemChange(ByVal Item As Object) Handles gcolTasksItems2.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems3_ItemChange(ByVal Item As Object) Handles gcolTasksItems3.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems4_ItemChange(ByVal Item As Object) Handles gcolTasksItems4.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems5_ItemChange(ByVal Item As Object) Handles gcolTasksItems5.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems6_ItemChange(ByVal Item As Object) Handles gcolTasksItems6.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems7_ItemChange(ByVal Item As Object) Handles gcolTasksItems7.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems8_ItemChange(ByVal Item As Object) Handles gcolTasksItems8.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems9_ItemChange(ByVal Item As Object) Handles gcolTasksItems9.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems10_ItemChange(ByVal Item As Object) Handles gcolTasksItems10.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems11_ItemChange(ByVal Item As Object) Handles gcolTasksItems11.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems12_ItemChange(ByVal Item As Object) Handles gcolTasksItems12.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems13_ItemChange(ByVal Item As Object) Handles gcolTasksItems13.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems14_ItemChange(ByVal Item As Object) Handles gcolTasksItems14.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems15_ItemChange(ByVal Item As Object) Handles gcolTasksItems15.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems16_ItemChange(ByVal Item As Object) Handles gcolTasksItems16.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems17_ItemChange(ByVal Item As Object) Handles gcolTasksItems17.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems18_ItemChange(ByVal Item As Object) Handles gcolTasksItems18.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		Public Sub gcolTasksItems19_ItemChange(ByVal Item As Object) Handles gcolTasksItems19.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Last ItemChange sub: sixty in all, three category handlers each fed by twenty slots.
		''' </summary>
		Public Sub gcolTasksItems20_ItemChange(ByVal Item As Object) Handles gcolTasksItems20.ItemChange
			QLHandleTskItemChangeEvent(Item)
		End Sub
		''' <summary>
		''' Outlook's ItemRemove event carries no argument, so this sub cannot say which item was
		''' removed and calls QLHandleItemRemoveEvent with nothing. The same parameterless call is
		''' made by all sixty remove subs in every category. Deleting an item from the collection in
		''' gcolCalendarItems1 and deleting one from the collection in gcolTasksItems7 produce
		''' identical calls. The receiving handler must therefore work out what changed without any
		''' help from these wrappers.
		''' </summary>
		Public Sub gcolCalendarItems1_ItemRemove() Handles gcolCalendarItems1.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		''' <summary>
		''' Every remaining calendar ItemRemove sub makes this same call with no information about
		''' its slot.
		''' </summary>
		Public Sub gcolCalendarItems2_ItemRemove() Handles gcolCalendarItems2.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems3_ItemRemove() Handles gcolCalendarItems3.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems4_ItemRemove() Handles gcolCalendarItems4.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems5_ItemRemove() Handles gcolCalendarItems5.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems6_ItemRemove() Handles gcolCalendarItems6.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems7_ItemRemove() Handles gcolCalendarItems7.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems8_ItemRemove() Handles gcolCalendarItems8.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems9_ItemRemove() Handles gcolCalendarItems9.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems10_ItemRemove() Handles gcolCalendarItems10.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems11_ItemRemove() Handles gcolCalendarItems11.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems12_ItemRemove() Handles gcolCalendarItems12.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems13_ItemRemove() Handles gcolCalendarItems13.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems14_ItemRemove() Handles gcolCalendarItems14.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems15_ItemRemove() Handles gcolCalendarItems15.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems16_ItemRemove() Handles gcolCalendarItems16.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems17_ItemRemove() Handles gcolCalendarItems17.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems18_ItemRemove() Handles gcolCalendarItems18.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems19_ItemRemove() Handles gcolCalendarItems19.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolCalendarItems20_ItemRemove() Handles gcolCalendarItems20.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		''' <summary>
		''' Contact removals join the same shared path. Unlike add and change, there is no
		''' contacts-specific remove handler, so the category is lost here as well as the slot.
		''' </summary>
		Public Sub gcolContactsItems1_ItemRemove() Handles gcolContactsItems1.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems2_ItemRemove() Handles gcolContactsItems2.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems3_ItemRemove() Handles gcolContactsItems3.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems4_ItemRemove() Handles gcolContactsItems4.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems5_ItemRemove() Handles gcolContactsItems5.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems6_ItemRemove() Handles gcolContactsItems6.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems7_ItemRemove() Handles gcolContactsItems7.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems8_ItemRemove() Handles gcolContactsItems8.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems9_ItemRemove() Handles gcolContactsItems9.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems10_ItemRemove() Handles gcolContactsItems10.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems11_ItemRemove() Handles gcolContactsItems11.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems12_ItemRemove() Handles gcolContactsItems12.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems13_ItemRemove() Handles gcolContactsItems13.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems14_ItemRemove() Handles gcolContactsItems14.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems15_ItemRemove() Handles gcolContactsItems15.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems16_ItemRemove() Handles gcolContactsItems16.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems17_ItemRemove() Handles gcolContactsItems17.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems18_ItemRemove() Handles gcolContactsItems18.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolContactsItems19_ItemRemove() Handles gcolContactsItems19.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		''' <summary>
		''' Last contacts ItemRemove sub; all twenty contacts slots end in the shared remove call.
		''' </summary>
		Public Sub gcolContactsItems20_ItemRemove() Handles gcolContactsItems20.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		''' <summary>
		''' Task removals also call QLHandleItemRemoveEvent. As a result, a removal from any of the
		''' sixty slots, whichever category it belongs to, reaches the same code in the same way.
		''' </summary>
		Public Sub gcolTasksItems1_ItemRemove() Handles gcolTasksItems1.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems2_ItemRemove() Handles gcolTasksItems2.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems3_ItemRemove() Handles gcolTasksItems3.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems4_ItemRemove() Handles gcolTasksItems4.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems5_ItemRemove() Handles gcolTasksItems5.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems6_ItemRemove() Handles gcolTasksItems6.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems7_ItemRemove() Handles gcolTasksItems7.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems8_ItemRemove() Handles gcolTasksItems8.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems9_ItemRemove() Handles gcolTasksItems9.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems10_ItemRemove() Handles gcolTasksItems10.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems11_ItemRemove() Handles gcolTasksItems11.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems12_ItemRemove() Handles gcolTasksItems12.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems13_ItemRemove() Handles gcolTasksItems13.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems14_ItemRemove() Handles gcolTasksItems14.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems15_ItemRemove() Handles gcolTasksItems15.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems16_ItemRemove() Handles gcolTasksItems16.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems17_ItemRemove() Handles gcolTasksItems17.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems18_ItemRemove() Handles gcolTasksItems18.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		Public Sub gcolTasksItems19_ItemRemove() Handles gcolTasksItems19.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
		''' <summary>
		''' Last of the sixty ItemRemove subs. Together with the ItemAdd and ItemChange subs above,
		''' the module holds one hundred eighty Handles-bound subs, three for each of the sixty
		''' slots.
		''' </summary>
		Public Sub gcolTasksItems20_ItemRemove() Handles gcolTasksItems20.ItemRemove
			QLHandleItemRemoveEvent()
		End Sub
	End Module
