Imports Outlook = Microsoft.Office.Interop.Outlook
Public Class QLSelFolders

#Region "Member Variables"
    ' folder type, 1=calendar, 2=contacts, 3=tasks
    Public m_iFolderType As Integer
#End Region

	Public Sub New(ByVal iFolderType As Integer)
		MyBase.New()

		' This is set before the form loads because Load and OK both branch on it. A value outside
		' 1 to 3 leaves the designer text, shows no icon, and saves nothing on OK.
		Me.m_iFolderType = iFolderType
		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

#Region "Events"

    Private Sub QLSelFolders_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        QLTraceEnter("QLSelFolders_Load")
        Try
            ' local vars
            Dim rm As New Resources.ResourceManager("SyviTor.Strings", Me.GetType.Assembly)
            btnOK.Text = rm.GetString("QL_OK_BTN")
            btnCancel.Text = rm.GetString("QL_CANCEL_BTN")
            Select Case m_iFolderType
                Case 1 ' calendar
                    Me.Text = rm.GetString("QL_SF_CAL_TITLE")
                    lblHeader.Text = rm.GetString("QL_SF_CAL_HEADER")
                    lblTreeViewHeader.Text = rm.GetString("QL_SF_CAL_TV_HEADER")
                    picCalIcon.Visible = True
                    ttSelFolders.SetToolTip(picCalIcon, rm.GetString("QL_TT_SF_CAL_HEADER"))
                    ttSelFolders.SetToolTip(tvFolderList, rm.GetString("QL_TT_SF_CAL_TREEVIEW"))
                Case 2 ' contacts
                    Me.Text = rm.GetString("QL_SF_CON_TITLE")
                    lblHeader.Text = rm.GetString("QL_SF_CON_HEADER")
                    lblTreeViewHeader.Text = rm.GetString("QL_SF_CON_TV_HEADER")
                    picConIcon.Visible = True
                Case 3 ' tasks
                    Me.Text = rm.GetString("QL_SF_TSK_TITLE")
                    lblHeader.Text = rm.GetString("QL_SF_TSK_HEADER")
                    lblTreeViewHeader.Text = rm.GetString("QL_SF_TSK_TV_HEADER")
                    picTskIcon.Visible = True
            End Select
            ' All strings are read by this point, so the cached resource sets can be released.
            rm.ReleaseAllResources()

            ' load up tree view
            QLLoadTreeView()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

#End Region

#Region "Procedures and Functions"

    ''' <summary>
    ''' This returns False only when building the tree raised an error.
    ''' </summary>
    Public Function QLLoadTreeView() As Boolean
        ' begin routine
        QLLoadTreeView = True
        ' local vars
        Dim fdr As Outlook.MAPIFolder
        Dim colFolders As Outlook.Folders
        QLTraceEnter("QLLoadTreeView")
        Try
            ' startup
            Cursor.Current = Cursors.WaitCursor
            tvFolderList.BeginUpdate()
            tvFolderList.Nodes.Clear()

            ' get base folders collection and loop through them recursively
            colFolders = gnsOutlookNamespace.Folders
            For Each fdr In colFolders
                ' A root whose name contains the public folders text is skipped along with
                ' everything below it.
                If Not (fdr.Name.IndexOf(gstrPublicFolders) <> -1) Then
                    QLLoadFolderAndSubfolderTreeView(fdr, tvFolderList.Nodes, True)
                End If
            Next
            ' Expanding everything makes ticked folders deep in the tree visible without clicking.
            tvFolderList.ExpandAll()

            ' shutdown
            Cursor.Current = Cursors.Default
            tvFolderList.EndUpdate()

        Catch
            QLErrMsg()
            QLLoadTreeView = False
        End Try
        QLTraceExit()
    End Function

  ''' <summary>
  ''' This adds a folder node and, recursively, its subfolders that hold the chosen item type.
  ''' </summary>
  Public Function QLLoadFolderAndSubfolderTreeView(ByVal fldFolder As Outlook.MAPIFolder, ByVal tncParentNodes As TreeNodeCollection, ByVal blnTopLevel As Boolean)
    ' begin routine
    ' local vars
    Dim blnDefaultFolderModel As Boolean
    Dim blnLoadFolder As Boolean
    Dim fdrDefaultFolder As Outlook.MAPIFolder
    Dim iFolder As Integer
    Dim iFolderCount As Integer
    Dim objFolder As Outlook.MAPIFolder
    QLTraceEnter("QLLoadFolderAndSubfolderTreeView")
    Try
      ' determine whether the all public folders folder is available
      Try
        ' This is set before the call because GetDefaultFolder throws when the mailbox has no
        ' public folders. The catch then turns the flag off.
        blnDefaultFolderModel = True
        fdrDefaultFolder = gnsOutlookNamespace.GetDefaultFolder(Outlook.OlDefaultFolders.olPublicFoldersAllPublicFolders)
      Catch
        blnDefaultFolderModel = False
      End Try
      ' is this a deleted items folder?  if so then no need to add it or process it's sub-folders
      If (fldFolder.Name.IndexOf(gstrDeletedItems) = -1) And (fldFolder IsNot gnsOutlookNamespace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderDeletedItems)) Then
        blnLoadFolder = True
        ' is the all public folders folder available?
        If blnDefaultFolderModel = True Then
          ' is this the all public folders folder?
          If fldFolder Is gnsOutlookNamespace.GetDefaultFolder(Outlook.OlDefaultFolders.olPublicFoldersAllPublicFolders) Then
            blnLoadFolder = False
          End If
        End If
        ' does this folder contain our item of interest?
        If blnLoadFolder = True Then
          ' The folder type values 1, 2 and 3 match Outlook's OlItemType values for appointment,
          ' contact and task items. Top-level stores are always added as roots. A non-matching
          ' subfolder is dropped together with its whole subtree, so matching folders beneath it
          ' never appear.
          If (fldFolder.DefaultItemType = m_iFolderType) Or (blnTopLevel = True) Then
            ' add this folder to the treeview
            Dim ndAppnodes As QLTreeNode
            ndAppnodes = New QLTreeNode(blnTopLevel, fldFolder.Name, fldFolder.FolderPath, fldFolder.EntryID, fldFolder.StoreID)
            If ndAppnodes IsNot Nothing Then
              tncParentNodes.Add(ndAppnodes)
            End If
            ' is this folder selected?
            If (Not (blnTopLevel)) Then
              ' Only child nodes start ticked, and only if they are already selected. Top-level
              ' nodes never carry a check.
              If (QLIsFolderSelectedEx(fldFolder)) Then
                ndAppnodes.Checked = True
              End If
            End If
            ' temp folder exists so get it's child folders
            iFolderCount = fldFolder.Folders.Count
            If iFolderCount > 0 Then
              ' Outlook folder collections are indexed from 1 up to Count.
              For iFolder = 1 To iFolderCount
                objFolder = fldFolder.Folders.Item(iFolder)
                ' call self for sub-folders
                QLLoadFolderAndSubfolderTreeView(objFolder, ndAppnodes.Nodes, False)
              Next
            End If
          End If
        End If
      End If
    Catch
      QLErrMsg()
    End Try
    QLTraceExit()
  End Function

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim intSettings As Integer
        QLTraceEnter("btnOK_Click")
        Try
            ' save acct info to our global variables based on the folder type
            Select Case m_iFolderType
                Case 1 ' calendar
                    gintCalCounter = 0
                    ' ReDim (0) leaves one empty element, so with nothing ticked the array length
                    ' is 1 while the counter stays 0. The counter, not the array length, gives the
                    ' number of saved folders.
                    ReDim gastrPendingCalendarFolders(0)
                    ReDim gastrPendingCalendarFolderIDs(0)
                    gblnSelCalFoldersVisited = True
                Case 2 ' contacts
                    gintConCounter = 0
                    ReDim gastrPendingContactsFolders(0)
                    ReDim gastrPendingContactsFolderIDs(0)
                    gblnSelConFoldersVisited = True
                Case 3 ' tasks
                    gintTskCounter = 0
                    ReDim gastrPendingTasksFolders(0)
                    ReDim gastrPendingTasksFolderIDs(0)
                    gblnSelTskFoldersVisited = True
            End Select
            ' save folder data
            QLSaveSelectedFolders(tvFolderList.Nodes)

            ' are we in a sync on startup or exit configuration?  if so then we need to re-establish the event handlers for the type of folder we just processed
            If gblnAdvancedVisited = True Then
                ' Once the advanced settings were visited, the pending value is used so that
                ' unsaved choices decide whether handlers are rebuilt.
                intSettings = gdwPendingSettings
            Else
                intSettings = gdwSettings
            End If
            ' Masking with 48 keeps only the 16 and 32 bits, so the test passes only when 16 is
            ' set and 32 is clear. For example, 16 or 17 passes, while 32 or 48 does not.
            If (intSettings And QL_SETTINGS_COLLECTION) = QL_SETTINGS_COLLECTION_CONTINUOUS Then
                Select Case m_iFolderType
                    Case 1 ' calendar
                        QLClearAllEventHandlersByType(1)
                        QLSetAllEventHandlersByType(1)
                    Case 2 ' contacts
                        QLClearAllEventHandlersByType(2)
                        QLSetAllEventHandlersByType(2)
                    Case 3 ' tasks
                        QLClearAllEventHandlersByType(3)
                        QLSetAllEventHandlersByType(3)
                End Select
            End If
            ' close form
            Me.Close()
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

    Private Sub QLSaveSelectedFolders(ByVal tncNodes As TreeNodeCollection)
        ' local vars
        Dim tncNode As QLTreeNode
        QLTraceEnter("QLSaveSelectedFolders")
        Try
            ' Every node must be a QLTreeNode or the loop variable's cast throws. This holds
            ' because the load clears the designer nodes before adding its own.
            For Each tncNode In tncNodes
                ' is the folder selected and is it not a top level folder?
                If tncNode.Checked And Not (tncNode.m_blnTopLevel) Then

                    'save based on folder type
                    Select Case m_iFolderType
                        Case 1 ' calendar
                            ' add folder path and entry id (folder path is for the UI, entry id is for the internal use)
                            ReDim Preserve gastrPendingCalendarFolders(gintCalCounter)
                            gastrPendingCalendarFolders(gintCalCounter) = tncNode.m_strFolderPath
                            ReDim Preserve gastrPendingCalendarFolderIDs(gintCalCounter)
                            ' The internal ID is the entry ID and store ID joined by a backslash,
                            ' for example "00AB\00CD". Readers must split on the backslash to get
                            ' both parts back.
                            gastrPendingCalendarFolderIDs(gintCalCounter) = tncNode.m_strEntryID & "\" & tncNode.m_strStoreID
                            gintCalCounter += 1
                        Case 2 ' contacts
                            ' add folder path and entry id (folder path is for the UI, entry id is for the internal use)
                            ReDim Preserve gastrPendingContactsFolders(gintConCounter)
                            gastrPendingContactsFolders(gintConCounter) = tncNode.m_strFolderPath
                            ReDim Preserve gastrPendingContactsFolderIDs(gintConCounter)
                            gastrPendingContactsFolderIDs(gintConCounter) = tncNode.m_strEntryID & "\" & tncNode.m_strStoreID
                            gintConCounter += 1
                        Case 3 ' tasks
                            ' add folder path and entry id (folder path is for the UI, entry id is for the internal use)
                            ReDim Preserve gastrPendingTasksFolders(gintTskCounter)
                            gastrPendingTasksFolders(gintTskCounter) = tncNode.m_strFolderPath
                            ReDim Preserve gastrPendingTasksFolderIDs(gintTskCounter)
                            gastrPendingTasksFolderIDs(gintTskCounter) = tncNode.m_strEntryID & "\" & tncNode.m_strStoreID
                            gintTskCounter += 1
                    End Select
                End If

                ' recursive to account for sub-folders
                If (tncNode.GetNodeCount(True) > 0) Then
                    QLSaveSelectedFolders(tncNode.Nodes)
                End If
            Next
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

#End Region

#Region "Treeview"
    Private Sub tvFolderList_BeforeCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFolderList.BeforeCheck
        ' verify whether or not this particular node is a child node.  if we click on the check box for a parent node then cancel it.
        QLTraceEnter("tvFolderList_BeforeCheck")
        Try
            Dim ndNode As QLTreeNode
            ndNode = CType(e.Node, QLTreeNode)
            ' Cancelling here makes store roots uncheckable, which matches the save skipping
            ' top-level nodes.
            If ndNode.m_blnTopLevel = True Then
                e.Cancel = True
            End If
        Catch
            QLErrMsg()
        End Try
        QLTraceExit()
    End Sub

  Private Sub tvFolderList_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvFolderList.BeforeSelect
    ' cancel node selection (used only to highlight the node)
    e.Cancel = True
  End Sub
#End Region ' Treeview

End Class
