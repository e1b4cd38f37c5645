' A Windows Forms tree node that displays a folder name and carries that folder's path, top-level
' flag, entry ID and store ID in public fields.
Imports Microsoft.VisualBasic
Imports System

Friend Class QLTreeNode
    Inherits System.Windows.Forms.TreeNode

    Public m_strFolderPath As String
    Public m_blnTopLevel As Boolean
    Public m_strEntryID As String
    Public m_strStoreID As String

    Public Sub New(ByVal blnTopLevel As Boolean, ByVal strFolderName As String, ByVal strFolderPath As String, ByVal strEntryID As String, ByVal strStoreID As String)
        ' The folder name becomes the node's display text, and the other arguments are stored
        ' exactly as passed, with no checks.
        MyBase.New(strFolderName)
        m_strFolderPath = strFolderPath
        m_blnTopLevel = blnTopLevel
        m_strEntryID = strEntryID
        m_strStoreID = strStoreID
    End Sub
 
End Class
   
