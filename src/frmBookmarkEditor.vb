' A dialog that edits one bookmark's name, description, address and starred flag, and can move it
' to another folder picked from a tree. Init must run before the form is shown, because it fills
' the fields and tree and keeps the bookmark and manager that every handler uses. OK checks the
' address, then the name, then writes the values back and moves the bookmark if another folder is
' selected. New Folder creates a folder through the folder editor and adds a node for it to this
' tree and to the main form's tree.
Imports System.IO

Public Class frmBookmarkEditor

#Region " Member Variables "

    Private m_bookmark As BookmarkEntry
    Private m_bookman As BookmarkManager

#End Region

#Region " Initialize Form "

    Public Sub Init(ByVal bm As BookmarkManager, ByVal bookmark As BookmarkEntry, ByVal folder As FolderEntry)
        bm.RootFolder.displayHierarchy(tvHierarchy, folder)
        txtAddress.Text = bookmark.URL
        txtDescription.Text = bookmark.Description
        txtName.Text = bookmark.Name
        chkStarred.Checked = bookmark.Starred
        m_bookmark = bookmark
        m_bookman = bm
    End Sub

#End Region

#Region " Form Handlers "

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If Not txtAddress.Text.Contains("://") Then _
                txtAddress.Text = "http://" + txtAddress.Text
            ' The Uri is built only so a malformed address throws UriFormatException.
            Dim test As New Uri(txtAddress.Text)
        Catch ex As UriFormatException
            txtAddress.Focus()
            ttInvalid.Show("You must enter a valid url location", txtAddress, 5000)
            Exit Sub
        End Try

        Try
            ' Duplicates are checked only when the name changes, ignoring case, or the folder
            ' changes, so an unchanged bookmark never collides with itself. The match also ignores
            ' case, so "News" clashes with "news".
            If txtName.Text = "" Then
                Throw New InvalidDataException("You must enter a valid name")
            ElseIf txtName.Text.ToLower <> m_bookmark.Name.ToLower OrElse _
                    tvHierarchy.SelectedNode.Tag IsNot m_bookmark.Parent Then
                For Each bm As BookmarkEntry In DirectCast(tvHierarchy.SelectedNode.Tag, FolderEntry).BookmarkEntries
                    If bm.Name.ToLower = txtName.Text.ToLower Then
                        Throw New DuplicateNameException("A bookmark by this name is already in the selected folder." + ControlChars.CrLf + _
                                                         "Select a different folder or change the name.")
                    End If
                Next
            End If
        Catch ex As Exception
            ' An empty name and a duplicate name both end here, and their message is shown beside
            ' the name box.
            txtName.Focus()
            ttInvalid.Show(ex.Message, txtName, 5000)
            Exit Sub
        End Try

        m_bookmark.Name = txtName.Text
        m_bookmark.Description = txtDescription.Text
        m_bookmark.URL = txtAddress.Text
        m_bookmark.Starred = chkStarred.Checked
        ' The bookmark leaves its old parent before joining the selected folder. A bookmark with
        ' no parent is only added.
        If Not Object.ReferenceEquals(tvHierarchy.SelectedNode.Tag, m_bookmark.Parent) Then
            If m_bookmark.Parent IsNot Nothing Then
                m_bookmark.Parent.deleteBookmarkEntry(m_bookmark)
            End If
            DirectCast(tvHierarchy.SelectedNode.Tag, FolderEntry).addBookmarkEntry(m_bookmark)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BookmarkEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sharing the main tree's image list gives this tree the same icons.
        tvHierarchy.ImageList = frmMain.tvHierarchy.ImageList
    End Sub

#End Region

#Region " Handling New Folder Event "

    Private Sub cmdSelectFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelectFolder.Click
        ' The form is widened to make room for the folder tree.
        Me.Width = 445 + 10
        tvHierarchy.Show()
    End Sub

    Private Sub tvHierarchy_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvHierarchy.AfterSelect
        txtFolder.Text = DirectCast(e.Node.Tag, FolderEntry).Path
        ' The caret moves to the end so the last part of a long path stays visible.
        txtFolder.SelectionStart = Len(txtFolder.Text)
    End Sub

    Private Sub cmdNewFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNewFolder.Click
        Dim ufe As New frmFolderEditor
        Dim newFolder As New FolderEntry
        ' With no folder selected, the new folder's parent is the root.
        ufe.Init(m_bookman, newFolder, If(tvHierarchy.SelectedNode Is Nothing, m_bookman.RootFolder, DirectCast(tvHierarchy.SelectedNode.Tag, FolderEntry)))
        If ufe.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim parentNode As TreeNode
            Dim newNode As TreeNode
            parentNode = frmMain.FindNode(tvHierarchy, newFolder.Parent)
            newNode = New TreeNode(newFolder.Name)
            newNode.Tag = newFolder
            ' The root has no node of its own, so its subfolders go to the top level.
            If parentNode Is Nothing Then tvHierarchy.Nodes.Add(newNode) Else parentNode.Nodes.Add(newNode)
            tvHierarchy.SelectedNode = newNode
            ' A clone goes into the main tree because a TreeNode can sit in only one tree at a
            ' time.
            parentNode = frmMain.FindNode(frmMain.tvHierarchy, newFolder.Parent)
            newNode = DirectCast(newNode.Clone, TreeNode)
            If parentNode Is Nothing Then frmMain.tvHierarchy.Nodes.Add(newNode) Else parentNode.Nodes.Add(newNode)
        End If
    End Sub

#End Region

End Class
