''' <summary>
''' Keeps the bookmark tree in a BookmarkManager and shows it in a tree of folders and a list of the
''' selected folder's bookmarks. Loading fills the manager from bookmarks.xml, and closing writes it
''' back. Each menu command or drag-drop changes the shared tree through the manager, a folder or an
''' editor dialog. Afterwards it redraws through showTree or showBookmarks, so the controls always
''' reflect the manager. Tree nodes and list rows carry their FolderEntry or BookmarkEntry in Tag,
''' and every handler maps a selection back to its entry through that Tag.
''' </summary>
Public Class frmMain

#Region " Member Variables "

    ''' <summary>
    ''' Friend so that tests can swap in their own manager before calling dropOn or the menu
    ''' commands.
    ''' </summary>
    Friend m_bookman As New BookmarkManager

    ''' <summary>
    ''' bookmarks.xml beside the program, read at start and written on closing.
    ''' </summary>
    Private ReadOnly Property BookmarksFile() As String
        Get
            ' Built on each access from the program's directory, so reading and saving always use
            ' the same path.
            Return System.IO.Path.Combine(My.Application.Info.DirectoryPath, "bookmarks.xml")
        End Get
    End Property

#End Region

#Region " Tree and List "

    ''' <summary>
    ''' Returns the node of tv, at any depth, whose Tag is folder, or Nothing.
    ''' </summary>
    Public Function FindNode(ByVal tv As TreeView, ByVal folder As FolderEntry) As TreeNode
        ' Starts at the top-level nodes. The root folder gets no node of its own, so looking it up
        ' returns Nothing.
        Return FindNode(tv.Nodes, folder)
    End Function

    ''' <summary>
    ''' Depth-first search that checks each node before its children. Inside the loop, FindNode with
    ''' arguments is a recursive call, and its result is stored in the function's return variable.
    ''' Exit Function then returns the first match from a subtree, and Nothing is returned only
    ''' after every branch fails.
    ''' </summary>
    Private Function FindNode(ByVal nodes As TreeNodeCollection, ByVal folder As FolderEntry) As TreeNode
        For Each node As TreeNode In nodes
            If node.Tag Is folder Then Return node
            FindNode = FindNode(node.Nodes, folder)
            If FindNode IsNot Nothing Then Exit Function
        Next
        Return Nothing
    End Function

    Private Function selectedFolder() As FolderEntry
        If tvHierarchy.SelectedNode Is Nothing Then Return Nothing
        ' The Tag must be a FolderEntry, or the DirectCast throws.
        Return DirectCast(tvHierarchy.SelectedNode.Tag, FolderEntry)
    End Function

    Private Function selectedBookmark() As BookmarkEntry
        If lvBookmarks.SelectedItems.Count = 0 Then Return Nothing
        ' Only the first selected row counts, so with several rows selected, edit and delete act
        ' on the top one.
        Return DirectCast(lvBookmarks.SelectedItems(0).Tag, BookmarkEntry)
    End Function

    ''' <summary>
    ''' Redraws the tree, expanded, with folder selected, and lists its bookmarks.
    ''' </summary>
    Private Sub showTree(ByVal folder As FolderEntry)
        ' displayHierarchy rebuilds the nodes with folder selected, and ExpandAll keeps every
        ' level visible after the rebuild.
        m_bookman.RootFolder.displayHierarchy(tvHierarchy, folder)
        tvHierarchy.ExpandAll()
        ' Called here as well, because rebuilding the tree may not raise AfterSelect for the
        ' folder that ends up selected.
        showBookmarks()
    End Sub

    Private Sub showBookmarks()
        ' Cleared first, so that with no folder selected the list is left empty.
        lvBookmarks.Items.Clear()
        If selectedFolder() Is Nothing Then Exit Sub
        For Each bookmark As BookmarkEntry In selectedFolder().BookmarkEntries
            ' Items.Add returns the new row, so its Tag is set to the bookmark; the columns are
            ' name, then URL.
            lvBookmarks.Items.Add(New ListViewItem(New String() {bookmark.Name, bookmark.URL})).Tag = bookmark
        Next
    End Sub

    Private Sub tvHierarchy_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvHierarchy.AfterSelect
        showBookmarks()
    End Sub

#End Region

#Region " Form Handlers "

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before showTree. If the file is missing, the manager provides a sample folder,
        ' and a malformed file throws without changing the tree.
        m_bookman.getEntries(BookmarksFile)
        ' Nothing leaves the choice of the initially selected node to displayHierarchy.
        showTree(Nothing)
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the whole tree on every close, whether or not anything changed.
        m_bookman.saveEntries(BookmarksFile)
    End Sub

    Private Sub mnuNewBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewBookmark.Click
        editBookmark(New BookmarkEntry, selectedFolder())
    End Sub

    Private Sub mnuEditBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditBookmark.Click, lvBookmarks.DoubleClick
        ' The bookmark's current Parent is passed as the starting folder, so the editor opens on
        ' the folder that holds it.
        If selectedBookmark() IsNot Nothing Then editBookmark(selectedBookmark(), selectedBookmark().Parent)
    End Sub

    Private Sub editBookmark(ByVal bookmark As BookmarkEntry, ByVal folder As FolderEntry)
        Using ube As New frmBookmarkEditor
            ube.Init(m_bookman, bookmark, folder)
            ' Redraws only on OK. It reads bookmark.Parent after the dialog because the editor may
            ' have moved the bookmark to another folder.
            If ube.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then showTree(bookmark.Parent)
        End Using
    End Sub

    Private Sub mnuDeleteBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteBookmark.Click
        If selectedBookmark() Is Nothing Then Exit Sub
        ' Parent is read before the entry is removed. Only the list is redrawn, since the folders
        ' are unchanged.
        selectedBookmark().Parent.deleteBookmarkEntry(selectedBookmark())
        showBookmarks()
    End Sub

    Private Sub mnuNewFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewFolder.Click
        ' With no folder selected, the new folder goes under the root.
        editFolder(New FolderEntry, If(selectedFolder(), m_bookman.RootFolder))
    End Sub

    Private Sub mnuEditFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditFolder.Click
        ' Editing can rename or move the folder; the current parent is passed as the starting
        ' point.
        If selectedFolder() IsNot Nothing Then editFolder(selectedFolder(), selectedFolder().Parent)
    End Sub

    Private Sub editFolder(ByVal folder As FolderEntry, ByVal parent As FolderEntry)
        Using ufe As New frmFolderEditor
            ufe.Init(m_bookman, folder, parent)
            ' Redraws with the edited or new folder selected, wherever the editor placed it.
            If ufe.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then showTree(folder)
        End Using
    End Sub

    Private Sub mnuDeleteFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteFolder.Click
        If selectedFolder() Is Nothing Then Exit Sub
        ' The parent is kept so that the redraw selects a folder that still exists. For a
        ' top-level folder, this is the root.
        Dim parent As FolderEntry = selectedFolder().Parent
        parent.deleteFolderEntry(selectedFolder())
        showTree(parent)
    End Sub

    Private Sub mnuImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImport.Click
        m_bookman.importFromBrowser()
        ' Keeps the current selection after the import adds its folders.
        showTree(selectedFolder())
    End Sub

    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        m_bookman.exportToBrowser()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Using about As New frmAbout
            about.ShowDialog(Me)
        End Using
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

#End Region

#Region " Drag and Drop "

    Private Sub tvHierarchy_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvHierarchy.ItemDrag, lvBookmarks.ItemDrag
        ' Shared by the tree and the list, so the dragged data is a TreeNode for a folder or a
        ' ListViewItem for a bookmark; dropOn tells them apart by type.
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Private Sub tvHierarchy_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvHierarchy.DragEnter
        ' Only the tree accepts drops, because the list has no DragEnter handler.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub tvHierarchy_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvHierarchy.DragDrop
        ' e.X and e.Y are screen coordinates, so they are converted to the tree's client area
        ' before the hit test. A drop on empty space finds no node and does nothing.
        Dim target As TreeNode = tvHierarchy.GetNodeAt(tvHierarchy.PointToClient(New Point(e.X, e.Y)))
        If target IsNot Nothing Then dropOn(e.Data, DirectCast(target.Tag, FolderEntry))
    End Sub

    ''' <summary>
    ''' Moves a dragged folder node or bookmark item into newParent.
    ''' </summary>
    Friend Sub dropOn(ByVal data As IDataObject, ByVal newParent As FolderEntry)
        If data.GetDataPresent(GetType(TreeNode)) Then
            Dim folder As FolderEntry = DirectCast(DirectCast(data.GetData(GetType(TreeNode)), TreeNode).Tag, FolderEntry)
            ' Tests expect moveFolder to leave the tree unchanged when a folder is dropped on
            ' itself or on one of its own subfolders.
            m_bookman.moveFolder(folder, newParent)
        ElseIf data.GetDataPresent(GetType(ListViewItem)) Then
            m_bookman.moveBookmark(DirectCast(DirectCast(data.GetData(GetType(ListViewItem)), ListViewItem).Tag, BookmarkEntry), newParent)
        End If
        ' Selects the target folder and lists its bookmarks, even when nothing was moved.
        showTree(newParent)
    End Sub

#End Region

End Class
