Public Class FormTests

    ''' <summary>
    ''' Each test gets a fresh sample from xUnit's per-test instance: m_a is folder A, holding A1
    ''' and One, and m_b is the empty folder B.
    ''' </summary>
    Private ReadOnly m_bookman As BookmarkManager = BookmarkManagerTests.sampleManager()
    Private ReadOnly m_a As FolderEntry = m_bookman.RootFolder.SubFolders(0)
    Private ReadOnly m_b As FolderEntry = m_bookman.RootFolder.SubFolders(1)
    ''' <summary>
    ''' Never shown by most tests, which use it for FindNode and dropOn. Its own manager is separate
    ''' until a test assigns m_bookman.
    ''' </summary>
    Private ReadOnly m_main As New frmMain

    <Fact>
    Public Sub NewBookmarkGoesIntoTheChosenFolderWithHttpInFront()
        Dim bookmark As New BookmarkEntry
        Using editor As New frmBookmarkEditor
            editor.Init(m_bookman, bookmark, m_a)
            ' Show instead of ShowDialog, so the test keeps running and can fill the fields and
            ' click OK itself.
            editor.Show()
            editor.txtName.Text = "Two"
            editor.txtAddress.Text = "two.example"
            editor.cmdOK.PerformClick()
            Assert.Equal(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Same(m_a, bookmark.Parent)
        Assert.Equal("http://two.example", bookmark.URL)
    End Sub

    ''' <summary>
    ''' The cases are an empty name, an address with a space, and "ONE", which differs from the
    ''' existing "One" only in case, so the duplicate check ignores case.
    ''' </summary>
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
        ' A refused bookmark is never added, so it stays without a parent and A still holds only
        ' One.
        Assert.Null(bookmark.Parent)
        Assert.Single(m_a.BookmarkEntries)
    End Sub

    <Fact>
    Public Sub BookmarkEditorMovesTheBookmarkToTheSelectedFolder()
        Dim one As BookmarkEntry = m_a.BookmarkEntries(0)
        Using editor As New frmBookmarkEditor
            editor.Init(m_bookman, one, one.Parent)
            editor.Show()
            ' Selecting a node in the editor's tree chooses the destination folder.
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
        ' The rename and the move both take effect on the same OK.
        Assert.Equal("B/Z/", m_b.SubFolders.Single.Path)
    End Sub

    <Fact>
    Public Sub FolderEditorRefusesAMoveIntoTheFoldersOwnSubfolder()
        Using editor As New frmFolderEditor
            editor.Init(m_bookman, m_a, m_a.Parent)
            editor.Show()
            ' The target is A's own subfolder A1, which would make a cycle.
            editor.tvHierarchy.SelectedNode = m_main.FindNode(editor.tvHierarchy, m_a.SubFolders(0))
            editor.cmdOK.PerformClick()
            Assert.NotEqual(DialogResult.OK, editor.DialogResult)
        End Using
        Assert.Same(m_bookman.RootFolder, m_a.Parent)
        Assert.Same(m_a, m_a.SubFolders(0).Parent)
    End Sub

    <Fact>
    Public Sub FindNodeFindsAFolderAtAnyDepth()
        Dim tv As New TreeView
        m_bookman.RootFolder.displayHierarchy(tv, Nothing)
        Assert.Same(m_a.SubFolders(0), m_main.FindNode(tv, m_a.SubFolders(0)).Tag)
        ' The root has no node, so it isn't found.
        Assert.Null(m_main.FindNode(tv, m_bookman.RootFolder))
    End Sub

    <Fact>
    Public Sub DropMovesAFolderOrABookmarkAndShowsTheTarget()
        m_main.m_bookman = m_bookman
        ' The DataObject wraps a TreeNode, so dropOn takes the folder branch; B moves under A.
        m_main.dropOn(New DataObject(New TreeNode With {.Tag = m_b}), m_a)
        Assert.Same(m_a, m_b.Parent)
        ' A's bookmark One is still there after B moved in.
        Dim one As BookmarkEntry = m_a.BookmarkEntries(0)
        m_main.dropOn(New DataObject(New ListViewItem With {.Tag = one}), m_b)
        Assert.Same(m_b, one.Parent)
        Assert.Same(m_b, m_main.tvHierarchy.SelectedNode.Tag)
        ' After the drop, the list shows only the target's bookmarks, and B's only bookmark is
        ' One.
        Assert.Same(one, m_main.lvBookmarks.Items.Cast(Of ListViewItem).Single.Tag)
    End Sub

    <Fact>
    Public Sub DropRefusesAFolderOnItselfOrOnItsOwnSubfolder()
        m_main.m_bookman = m_bookman
        ' A onto its own child A1, then A onto itself; both must leave A under the root.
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
        ' Selecting A raises AfterSelect, which fills the list with One so that row 0 can be
        ' selected.
        m_bookman.RootFolder.displayHierarchy(m_main.tvHierarchy, m_a)
        m_main.lvBookmarks.Items(0).Selected = True
        m_main.mnuDeleteBookmark.PerformClick()
        Assert.Empty(m_a.BookmarkEntries)
        ' A is still the selected folder, so deleting it leaves only B under the root.
        m_main.mnuDeleteFolder.PerformClick()
        Assert.Same(m_b, m_bookman.RootFolder.SubFolders.Single)
    End Sub

    <Fact>
    Public Sub MainWindowStartsWithTheSampleAndSavesOnClosing()
        ' The same path as frmMain's BookmarksFile. Global is needed because the project namespace
        ' has the same name as the BookmarkManager class.
        Dim file As String = IO.Path.Combine(Global.BookmarkManager.My.MyProject.Application.Info.DirectoryPath, "bookmarks.xml")
        Dim kept As String = file & ".kept"
        ' Moved aside so the form starts from a missing file and shows the sample folder.
        If IO.File.Exists(file) Then IO.File.Move(file, kept)
        Try
            m_main.Show()
            Assert.Equal("BookIt", m_main.tvHierarchy.Nodes.Cast(Of TreeNode).Single.Text)
            m_main.m_bookman.RootFolder.addFolderEntry(New FolderEntry With {.Name = "Saved"})
            ' Closing raises FormClosed, which saves the tree, including the added "Saved" folder.
            m_main.Close()
            Using again As New frmMain
                ' Loading in a second form proves the save reached the file.
                again.Show()
                Assert.NotNull(again.tvHierarchy.Nodes.Cast(Of TreeNode).SingleOrDefault(Function(node) node.Text = "Saved"))
            End Using
        Finally
            ' Removes the file this test wrote and puts back any earlier one.
            IO.File.Delete(file)
            If IO.File.Exists(kept) Then IO.File.Move(kept, file)
        End Try
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub NewFolderInTheBookmarkEditorJoinsItsTreeAndTheMainWindows(ByVal underB As Boolean)
        ' The tests expect the editor's new-folder command to update this default instance's tree.
        Dim forms As Global.BookmarkManager.My.MyProject.MyForms = Global.BookmarkManager.My.MyProject.Forms
        Dim parent As FolderEntry = If(underB, m_b, m_bookman.RootFolder)
        m_bookman.RootFolder.displayHierarchy(forms.frmMain.tvHierarchy, Nothing)
        ' cmdNewFolder opens the folder editor modally, which blocks this thread. The timer ticks
        ' inside that dialog's message loop, finds the open folder editor, stops itself so it
        ' answers only once, then names and confirms the new folder.
        Using answer As New Timer With {.Interval = 50}, editor As New frmBookmarkEditor
            AddHandler answer.Tick, Sub()
                                        Dim ufe As frmFolderEditor = Application.OpenForms.OfType(Of frmFolderEditor).FirstOrDefault
                                        If ufe Is Nothing Then Exit Sub
                                        answer.Stop()
                                        ufe.txtName.Text = "B1"
                                        ufe.cmdOK.PerformClick()
                                    End Sub
            ' With no folder given, the new folder goes under the root, which is why parent is
            ' RootFolder when underB is False.
            editor.Init(m_bookman, New BookmarkEntry, If(underB, m_b, Nothing))
            editor.Show()
            answer.Start()
            editor.cmdNewFolder.PerformClick()
            ' The new folder is added after the existing subfolders, so it is the last one.
            Dim b1 As FolderEntry = parent.SubFolders.Last
            Assert.Equal("B1", b1.Name)
            Assert.Same(b1, editor.tvHierarchy.SelectedNode.Tag)
            Assert.Same(m_main.FindNode(editor.tvHierarchy, parent), editor.tvHierarchy.SelectedNode.Parent)
            Assert.Same(m_main.FindNode(forms.frmMain.tvHierarchy, parent), m_main.FindNode(forms.frmMain.tvHierarchy, b1).Parent)
        End Using
        ' Releases the default instance so that later uses get a new form.
        forms.frmMain = Nothing
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionCopyrightAndDescription()
        Using about As New frmAbout
            about.Show()
            ' Expected texts shown in the About box.
            Assert.Equal("Version 1.0", about.txtVersion.Text)
            Assert.Equal("Copyright © the Bookmark Manager authors", about.txtCompanyName.Text)
            Assert.Equal("Keeps web bookmarks in folders and saves them to an XML file.", about.txtDescription.Text)
        End Using
    End Sub

End Class
