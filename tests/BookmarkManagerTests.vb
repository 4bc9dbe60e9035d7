Imports System.IO
Imports System.Xml

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests that don't show forms, run against sample trees built in code and temporary files.
''' </summary>
Public Class BookmarkManagerTests

    ''' <summary>
    ''' Root holds A (bookmark One, subfolder A1) and B.
    ''' </summary>
    Friend Shared Function sampleManager() As BookmarkManager
        ' Fixed order: A is SubFolders(0), B is SubFolders(1), and A holds subfolder A1 and the
        ' single bookmark One.
        Dim bm As New BookmarkManager
        Dim a As New FolderEntry With {.Name = "A"}
        bm.RootFolder.addFolderEntry(a)
        a.addFolderEntry(New FolderEntry With {.Name = "A1"})
        a.addBookmarkEntry(New BookmarkEntry With {.Name = "One", .URL = "http://one.example/", .Starred = True, .Description = "first"})
        bm.RootFolder.addFolderEntry(New FolderEntry With {.Name = "B"})
        Return bm
    End Function

    ''' <summary>
    ''' One line a folder or bookmark, sorted, so trees compare whatever order their entries were read in.
    ''' </summary>
    Friend Shared Function describe(ByVal folder As FolderEntry, Optional ByVal indent As String = "") As String
        Dim lines As New List(Of String)
        For Each subFolder As FolderEntry In folder.SubFolders
            ' The subfolder's own lines follow its name with two more spaces of indent. The whole
            ' block is one entry, so sorting keeps a folder's contents under it.
            lines.Add(indent & subFolder.Name & "/" & vbLf & describe(subFolder, indent & "  "))
        Next
        For Each bookmark As BookmarkEntry In folder.BookmarkEntries
            lines.Add(indent & bookmark.Name & " " & bookmark.URL & vbLf)
        Next
        ' Ordinal sort: for example, "My.Site …" comes before "News/" because "y" sorts before "e"
        ' only after "M" matches, and uppercase sorts before lowercase.
        lines.Sort(StringComparer.Ordinal)
        Return String.Concat(lines)
    End Function

    ''' <summary>
    ''' A random name in the temp folder. xUnit builds a new instance for each test, so each test
    ''' gets its own file.
    ''' </summary>
    Private ReadOnly m_file As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    <Fact>
    Public Sub SaveAndReloadKeepsFoldersBookmarksStarredAndDescriptions()
        sampleManager().saveEntries(m_file)
        Dim bm As New BookmarkManager
        bm.getEntries(m_file)
        File.Delete(m_file)

        ' Compared with a newly built sample, because describe doesn't show Starred or
        ' Description; those two are checked separately.
        Assert.Equal(describe(sampleManager().RootFolder), describe(bm.RootFolder))
        Dim one As BookmarkEntry = bm.RootFolder.SubFolders(0).BookmarkEntries(0)
        Assert.True(one.Starred)
        Assert.Equal("first", one.Description)
    End Sub

    <Fact>
    Public Sub MissingFileGivesTheSampleFolder()
        Dim bm As New BookmarkManager
        ' The random file doesn't exist yet, so this exercises the missing-file path.
        bm.getEntries(m_file)
        Assert.Equal("BookIt", bm.RootFolder.SubFolders.Single.Name)
        Assert.Equal("Software Engineering", bm.RootFolder.SubFolders(0).BookmarkEntries.Single.Name)
    End Sub

    <Fact>
    Public Sub MalformedXmlLeavesTheTreeAsItWas()
        ' The elements are never closed, so the XML reader fails partway through.
        File.WriteAllText(m_file, "<bookmarks><group title=""x"">")
        Dim bm As BookmarkManager = sampleManager()
        Assert.Throws(Of XmlException)(Sub() bm.getEntries(m_file))
        File.Delete(m_file)
        ' The earlier tree must survive the failed load intact.
        Assert.Equal(describe(sampleManager().RootFolder), describe(bm.RootFolder))
    End Sub

    <Fact>
    Public Sub MoveFolderAndMoveBookmarkChangeParents()
        Dim bm As BookmarkManager = sampleManager()
        Dim a As FolderEntry = bm.RootFolder.SubFolders(0), b As FolderEntry = bm.RootFolder.SubFolders(1)
        Dim a1 As FolderEntry = a.SubFolders(0), one As BookmarkEntry = a.BookmarkEntries(0)
        bm.moveFolder(a1, b)
        bm.moveBookmark(one, b)
        Assert.Empty(a.SubFolders)
        Assert.Empty(a.BookmarkEntries)
        Assert.Same(b, a1.Parent)
        Assert.Same(b, one.Parent)
        ' Path lists folder names from below the root, each followed by "/".
        Assert.Equal("B/A1/", a1.Path)
    End Sub

End Class
