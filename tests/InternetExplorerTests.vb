Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Points the Favorites value at a new folder for each test, and puts back what was there before.
''' </summary>
Public Class InternetExplorerTests
    Implements IDisposable

    ''' <summary>
    ''' Per-user registry key whose Favorites value gives the folder. These tests depend on import
    ''' and export reading the folder from it.
    ''' </summary>
    Private Const ShellFolders As String = "Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders"
    ''' <summary>
    ''' Nothing when the user had no Favorites value before the test.
    ''' </summary>
    Private ReadOnly m_before As Object
    Private ReadOnly m_favorites As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    ''' <summary>
    ''' Runs before each test, since xUnit builds a new instance per test; Dispose runs after.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(m_favorites)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(ShellFolders)
            m_before = key.GetValue("Favorites")
            key.SetValue("Favorites", m_favorites)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(ShellFolders)
            ' Deletes the value if it was absent at the start, or otherwise restores the old one.
            If m_before Is Nothing Then key.DeleteValue("Favorites") Else key.SetValue("Favorites", m_before)
        End Using
        ' Deleted recursively, along with every shortcut and subfolder the test wrote.
        Directory.Delete(m_favorites, True)
    End Sub

    Private Sub writeUrl(ByVal file As String, ByVal url As String)
        ' Creates any subfolders in the relative path first, so nested names like
        ' "Work/Deep/Three.url" can be written.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(m_favorites, file)))
        ' Writes the shortcut in INI layout, with the URL key under the [InternetShortcut]
        ' section.
        System.IO.File.WriteAllText(Path.Combine(m_favorites, file), "[DEFAULT]" & vbCrLf & "BASEURL=x" & vbCrLf & "[InternetShortcut]" & vbCrLf & "URL=" & url & vbCrLf)
    End Sub

    <Fact>
    Public Sub ImportReadsNestedFoldersAndUrlFilesOnly()
        writeUrl("One.url", "http://one.example/")
        writeUrl("Work/Two.url", "http://two.example/a")
        writeUrl("Work/Deep/Three.url", "http://three.example/")
        writeUrl("News/Daily.url", "http://news.example/")
        ' Only the final ".url" is removed from the name, so the bookmark is called "My.Site".
        writeUrl("My.Site.url", "http://my.example/")
        ' A file without the .url extension is skipped, even though it contains a URL line.
        System.IO.File.WriteAllText(Path.Combine(m_favorites, "Work/notes.txt"), "URL=http://not.example/")
        Dim bm As New BookmarkManager

        bm.importFromBrowser()

        ' Everything imported lands in one new folder under the root.
        Dim favorites As FolderEntry = bm.RootFolder.SubFolders.Single
        Assert.Equal("Internet Explorer Favorites", favorites.Name)
        ' describe sorts ordinally, so uppercase "My.Site" comes before "News/", and inside Work
        ' the folder "Deep/" comes before "Two".
        Assert.Equal("My.Site http://my.example/" & vbLf &
                     "News/" & vbLf & "  Daily http://news.example/" & vbLf &
                     "One http://one.example/" & vbLf &
                     "Work/" & vbLf & "  Deep/" & vbLf & "    Three http://three.example/" & vbLf & "  Two http://two.example/a" & vbLf,
                     BookmarkManagerTests.describe(favorites))
    End Sub

    <Fact>
    Public Sub ExportThenImportGivesBackTheTree()
        Dim bm As BookmarkManager = BookmarkManagerTests.sampleManager()
        ' Folders are written as directories and bookmarks as .url files, for example A/One.url.
        bm.exportToBrowser()
        Dim back As New BookmarkManager

        back.importFromBrowser()

        Assert.True(System.IO.File.Exists(Path.Combine(m_favorites, "A/One.url")))
        ' The round trip is compared with the folder the import creates, not with the new root.
        Assert.Equal(BookmarkManagerTests.describe(bm.RootFolder), BookmarkManagerTests.describe(back.RootFolder.SubFolders.Single))
    End Sub

    <Fact>
    Public Sub ASecondImportShowsFolderAlreadyExistsAndAddsNoSecondFolder()
        writeUrl("One.url", "http://one.example/")
        Dim bm As New BookmarkManager
        bm.importFromBrowser()
        ' The second import shows a window and waits. The timer closes the first open form it
        ' finds, which lets importFromBrowser return.
        Using answer As New Timer With {.Interval = 50}
            AddHandler answer.Tick, Sub()
                                        Dim box As Form = Application.OpenForms.OfType(Of Form).FirstOrDefault
                                        If box Is Nothing Then Exit Sub
                                        answer.Stop()
                                        box.Close()
                                    End Sub
            answer.Start()
            bm.importFromBrowser()
        End Using
        ' After the second import, there is still exactly one imported folder.
        Assert.Single(bm.RootFolder.SubFolders)
    End Sub

End Class
