''' <summary>
''' Edits one folder's name and parent. Init must run first: it fills tvHierarchy from the manager's
''' root folder, passing defaultParent, and stores the folder being edited. OK validates the name
''' and the chosen parent, and shows any failure as a five-second tooltip on the name box while the
''' dialog stays open. Only once every check passes does it rename the folder and re-parent it.
''' </summary>
Public Class frmFolderEditor

    Private m_folder As FolderEntry

    Public Sub Init(ByVal bm As BookmarkManager, ByVal folder As FolderEntry, ByVal defaultParent As FolderEntry)
        tvHierarchy.Nodes.Clear()
        FolderEntry.displayHierarchy(tvHierarchy.Nodes, bm.RootFolder, defaultParent)

        txtName.Text = folder.Name

        m_folder = folder
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If (txtName.Text = "") Then Throw New Exception("You must enter a valid folder name")
            ' The selected node's Tag is cast to FolderEntry, so every node needs one.
            If CType(tvHierarchy.SelectedNode.Tag, FolderEntry).isWithin(m_folder) Then _
                Throw New Exception("A folder cannot be moved into itself or into one of its own folders.")

            ' Names are compared case-insensitively. A name unchanged apart from case, kept in the
            ' same parent, skips the duplicate check.
            If (Not txtName.Text.ToLower = m_folder.Name.ToLower) OrElse _
                (Not tvHierarchy.SelectedNode.Tag Is m_folder.Parent) Then
                For Each folder As FolderEntry In CType(tvHierarchy.SelectedNode.Tag, FolderEntry).SubFolders
                    If (folder.Name.ToLower = txtName.Text.ToLower) Then _
                        Throw New Exception("A folder by this name already exists in the selected folder." & vbCrLf & _
                        "Change the name or the selected folder.")
                Next
            End If
        Catch ex As Exception
            txtName.Focus()
            ttInvalid.Show(ex.Message, txtName, 5000)
            Exit Sub
        End Try


        ' The rename is applied before the move, so the folder is added to its new parent under
        ' its new name.
        m_folder.Name = txtName.Text

        If (Not tvHierarchy.SelectedNode.Tag Is m_folder.Parent) Then
            ' Removing the folder before adding it keeps it from sitting under two parents. A
            ' folder with no parent skips the removal.
            If (m_folder.Parent IsNot Nothing) Then m_folder.Parent.deleteFolderEntry(m_folder)
            CType(tvHierarchy.SelectedNode.Tag, FolderEntry).addFolderEntry(m_folder)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmFolderEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reuses the main form's icons so both trees look the same.
        tvHierarchy.ImageList = frmMain.tvHierarchy.ImageList
    End Sub

End Class
