Public Class FormTests

    Private ReadOnly m_bookman As BookmarkManager = BookmarkManagerTests.sampleManager()
    Private ReadOnly m_a As FolderEntry = m_bookman.RootFolder.SubFolders(0)
    Private ReadOnly m_b As FolderEntry = m_bookman.RootFolder.SubFolders(1)
    Private ReadOnly m_main As New frmMain

    <Fact>
    Public Sub NewBookmarkGoesIntoTheChosenFolderWithHttpInFront()
        Dim bookmark As New BookmarkEntry
        Using editor As New frmBookmarkEditor
            editor.Init(m_bookman, bookmark, m_a)
            editor.Show()
            editor.txtName.Text = "Two"
            editor.txtAddress.Text = "two.example"
            editor.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Same(m_a, bookmark.Parent)
        Assert.Equal("http://two.example", bookmark.URL)
    End Sub

    <Theory>
    <InlineData("", "two.example")>
    <InlineData("Two", "http://two example")>
    <InlineData("ONE", "two.example")>
    Public Sub BookmarkEditorRefusesAnEmptyNameABadAddressAndADuplicateName(ByVal name As String, ByVal address As String)
        Dim bookmark As New BookmarkEntry
        Using editor As New frmBookmarkEditor
            editor.Init(m_bookman, bookmark, m_a)
            editor.Show()
            editor.txtName.Text = name
            editor.txtAddress.Text = address
            editor.cmdOK.PerformClick()
            Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Null(bookmark.Parent)
        Assert.Single(m_a.BookmarkEntries)
    End Sub

    <Fact>
    Public Sub BookmarkEditorMovesTheBookmarkToTheSelectedFolder()
        Dim one As BookmarkEntry = m_a.BookmarkEntries(0)
        Using editor As New frmBookmarkEditor
            editor.Init(m_bookman, one, one.Parent)
            editor.Show()
            editor.tvHierarchy.SelectedNode = m_main.FindNode(editor.tvHierarchy, m_b)
            editor.cmdOK.PerformClick()
        End Using
        Assert.Empty(m_a.BookmarkEntries)
        Assert.Same(one, m_b.BookmarkEntries.Single)
    End Sub

    <Fact>
    Public Sub NewFolderGoesUnderTheChosenFolder()
        Dim folder As New FolderEntry
        Using editor As New frmFolderEditor
            editor.Init(m_bookman, folder, m_b)
            editor.Show()
            editor.txtName.Text = "B1"
            editor.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Same(folder, m_b.SubFolders.Single)
        Assert.Equal("B1", folder.Name)
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("a1")>
    Public Sub FolderEditorRefusesAnEmptyNameAndADuplicateName(ByVal name As String)
        Dim folder As New FolderEntry
        Using editor As New frmFolderEditor
            editor.Init(m_bookman, folder, m_a)
            editor.Show()
            editor.txtName.Text = name
            editor.cmdOK.PerformClick()
            Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Null(folder.Parent)
        Assert.Single(m_a.SubFolders)
    End Sub

    <Fact>
    Public Sub FolderEditorRenamesAndMovesAFolder()
        Dim a1 As FolderEntry = m_a.SubFolders(0)
        Using editor As New frmFolderEditor
            editor.Init(m_bookman, a1, a1.Parent)
            editor.Show()
            editor.tvHierarchy.SelectedNode = m_main.FindNode(editor.tvHierarchy, m_b)
            editor.txtName.Text = "Z"
            editor.cmdOK.PerformClick()
        End Using
        Assert.Empty(m_a.SubFolders)
        Assert.Equal("B/Z/", m_b.SubFolders.Single.Path)
    End Sub

    <Fact>
    Public Sub FindNodeFindsAFolderAtAnyDepth()
        Dim tv As New TreeView
        m_bookman.RootFolder.displayHierarchy(tv, Nothing)
        Assert.Same(m_a.SubFolders(0), m_main.FindNode(tv, m_a.SubFolders(0)).Tag)
        Assert.Null(m_main.FindNode(tv, m_bookman.RootFolder))
    End Sub

    <Fact>
    Public Sub DropMovesAFolderOrABookmarkAndShowsTheTarget()
        m_main.m_bookman = m_bookman
        m_main.dropOn(New DataObject(New TreeNode With {.Tag = m_b}), m_a)
        Assert.Same(m_a, m_b.Parent)
        Dim one As BookmarkEntry = m_a.BookmarkEntries(0)
        m_main.dropOn(New DataObject(New ListViewItem With {.Tag = one}), m_b)
        Assert.Same(m_b, one.Parent)
        Assert.Same(m_b, m_main.tvHierarchy.SelectedNode.Tag)
        Assert.Same(one, m_main.lvBookmarks.Items.Cast(Of ListViewItem).Single.Tag)
    End Sub

    <Fact>
    Public Sub DropRefusesAFolderOnItselfOrOnItsOwnSubfolder()
        m_main.m_bookman = m_bookman
        m_main.dropOn(New DataObject(New TreeNode With {.Tag = m_a}), m_a.SubFolders(0))
        Assert.Same(m_bookman.RootFolder, m_a.Parent)
        Assert.Same(m_a, m_a.SubFolders(0).Parent)
        m_main.dropOn(New DataObject(New TreeNode With {.Tag = m_a}), m_a)
        Assert.Same(m_bookman.RootFolder, m_a.Parent)
    End Sub

    <Fact>
    Public Sub DeleteCommandsRemoveTheSelectedBookmarkAndFolder()
        m_main.m_bookman = m_bookman
        ' The tree raises AfterSelect, and the list keeps a selection, only once their handles exist.
        Dim created() As IntPtr = {m_main.tvHierarchy.Handle, m_main.lvBookmarks.Handle}
        m_bookman.RootFolder.displayHierarchy(m_main.tvHierarchy, m_a)
        m_main.lvBookmarks.Items(0).Selected = True
        m_main.mnuDeleteBookmark.PerformClick()
        Assert.Empty(m_a.BookmarkEntries)
        m_main.mnuDeleteFolder.PerformClick()
        Assert.Same(m_b, m_bookman.RootFolder.SubFolders.Single)
    End Sub

End Class
