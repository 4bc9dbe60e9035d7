''' <summary>
''' Copies bookmarks between the bookmark tree and the Internet Explorer Favorites directory named
''' in the registry. Import walks that directory with parseFolder, turning each subdirectory into a
''' folder and each .url file into a bookmark under a new folder, then attaches that folder to the
''' root only if no root subfolder has its name. Export uses writeFolder to go the other way,
''' turning each folder into a directory and each bookmark into a .url file. Both directions join
''' paths by plain concatenation, so every directory string passed around must end with a backslash.
''' </summary>
Public Class InternetExplorer
    Inherits Browser

#Region " Code "

    ''' <summary>
    ''' Returns the text after the last backslash or directory separator, cut at its last dot;
    ''' "C:\Fav\My.Site.url" gives "My.Site".
    ''' </summary>
    Private Function getFileName(ByVal flname As String) As String
        Dim idx As Integer = 0

        For i As Integer = 1 To Len(flname)
            If Mid(flname, i, 1) = "\" Or Mid(flname, i, 1) = IO.Path.DirectorySeparatorChar Then
                idx = i
            End If
        Next

        ' When no separator is found, idx stays 0 and the whole string is kept.
        getFileName = Right(flname, Len(flname) - idx)
        idx = InStrRev(getFileName, ".")

        If idx <> 0 Then
            getFileName = Left(getFileName, idx - 1)
        End If
    End Function

    ''' <summary>
    ''' Returns the trimmed text after the last dot. For "My.Site.url" the search finds dots at 3
    ''' and then 8, so extEndPosition ends at 8 and Mid from 9 gives "url".
    ''' </summary>
    Private Function getFileNameExt(ByVal fileName As String) As String
        Dim extStartPosition As Integer
        Dim extEndPosition As Integer

        If InStr(fileName, ".") = 0 Then
            getFileNameExt = ""
        Else
            extStartPosition = 1
            Do
                extStartPosition = InStr(extStartPosition, fileName, ".")
                If extStartPosition = 0 Then
                    Exit Do
                End If

                extStartPosition = extStartPosition + 1
                extEndPosition = extStartPosition - 1
            Loop

            getFileNameExt = Trim(Mid(fileName, extEndPosition + 1))
        End If

    End Function

    Private Function createFolderEntry(ByVal folderName As String) As FolderEntry
        Dim currentFolderEntry As FolderEntry
        currentFolderEntry = New FolderEntry
        currentFolderEntry.Name = folderName
        createFolderEntry = currentFolderEntry
    End Function

    Private Function createBookmarkEntry(ByVal bookmarkName As String, ByVal bookmarkDescription As String, ByVal bookmarkURL As String) As BookmarkEntry
        Dim currentBookmarkEntry As BookmarkEntry
        currentBookmarkEntry = New BookmarkEntry

        currentBookmarkEntry.Name = bookmarkName
        currentBookmarkEntry.Description = bookmarkDescription
        currentBookmarkEntry.URL = bookmarkURL
        createBookmarkEntry = currentBookmarkEntry
    End Function

    Private Sub parseFolder(ByRef currentFolderEntry As FolderEntry, ByVal currentDirectory As String)
        Dim j As Integer
        Dim q As Integer
        Dim rdr As System.IO.StreamReader
        Dim url As String = ""
        Dim subFolderEntry As FolderEntry
        Dim entryName As String
        Dim files As Collections.ObjectModel.ReadOnlyCollection(Of String)

        'search for .URL files in the current directory level
        If My.Computer.FileSystem.DirectoryExists(currentDirectory) Then
            files = My.Computer.FileSystem.GetFiles(currentDirectory)

            If files.Count > 0 Then
                For q = 0 To files.Count - 1
                    ' Files are matched by extension with case ignored, so ".URL" and ".url" are
                    ' both read.
                    If UCase(getFileNameExt(files(q))) = "URL" Then

                        rdr = My.Computer.FileSystem.OpenTextFileReader(files(q))

                        ' Lines are scanned until the first one longer than four characters that
                        ' starts with "URL=", and that prefix is cut off.
                        Do While rdr.EndOfStream <> True
                            url = rdr.ReadLine

                            If url.Length > 4 Then
                                If url.Substring(0, 4) = "URL=" Then
                                    url = url.Substring(4, url.Length - 4)
                                    Exit Do
                                End If
                            End If
                        Loop
                        rdr.Close()
                        ' The bookmark takes the file name without its extension and has an empty
                        ' description.
                        currentFolderEntry.addBookmarkEntry(createBookmarkEntry(getFileName(files(q)), "", url))
                    End If
                Next
            End If
        Else
            ' After the message, the Dir loop below still runs on the same path.
            MsgBox("Favorites directory (" & currentDirectory & ") not found!")
        End If

        ' Dir(path, Directory) starts a listing, and each later Dir() call continues it. The
        ' recursive parseFolder call starts its own listing, so the shared position is lost.
        entryName = Dir(currentDirectory, FileAttribute.Directory)
        j = 0

        Do While entryName <> "" 'get the first sub folder at this level
            If (GetAttr(currentDirectory & entryName) And FileAttribute.Directory) = FileAttribute.Directory Then 'check if the first result is a folder
                subFolderEntry = createFolderEntry(entryName) ' if so create a folder entry
                currentFolderEntry.addFolderEntry(subFolderEntry)
                parseFolder(subFolderEntry, currentDirectory & entryName & "\")
                entryName = Dir(currentDirectory, FileAttribute.Directory)
                For q = 1 To j
                    entryName = Dir()
                Next
            Else
            End If
            j = j + 1
            If entryName <> "" Then entryName = Dir() 'get the next subfolder at this level
        Loop
    End Sub

    ''' <summary>
    ''' The Favorites folder named by the registry, with the backslash that parseFolder and
    ''' writeFolder need to join names.
    ''' </summary>
    Private Function favoritesDirectory() As String
        ' The appended backslash lets callers add names straight onto the path.
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders", "Favorites", Nothing) & "\"
    End Function

    ''' <summary>
    ''' The reverse of parseFolder: a directory for each subfolder and a .url file for each bookmark.
    ''' </summary>
    Private Sub writeFolder(ByVal currentFolderEntry As FolderEntry, ByVal currentDirectory As String)
        For Each subFolderEntry As FolderEntry In currentFolderEntry.SubFolders
            My.Computer.FileSystem.CreateDirectory(currentDirectory & subFolderEntry.Name)
            writeFolder(subFolderEntry, currentDirectory & subFolderEntry.Name & "\")
        Next
        For Each bookmark As BookmarkEntry In currentFolderEntry.BookmarkEntries
            ' Any existing file of the same name is overwritten, and the text is written without a
            ' byte order mark. Only the URL is stored, so the description and Starred flag do not
            ' reach the file, and parseFolder reads back only the URL line.
            My.Computer.FileSystem.WriteAllText(currentDirectory & bookmark.Name & ".url", "[InternetShortcut]" & vbCrLf & "URL=" & bookmark.URL & vbCrLf, False, New System.Text.UTF8Encoding(False))
        Next
    End Sub

#End Region

#Region " Overrides "

    Public Overrides Sub import(ByRef bookmanRoot As FolderEntry)
        Dim browserRootFolderString As String
        ' This folder stays detached while it is filled and is dropped when the name is already
        ' taken.
        Dim browserRootFolderEntry As FolderEntry = New FolderEntry
        Dim folderNameString As String

        browserRootFolderString = favoritesDirectory()
        folderNameString = "Internet Explorer Favorites"

        browserRootFolderEntry.Name = folderNameString
        browserRootFolderEntry.Description = "Microsoft Internet Explorer Favorites Imports"
        parseFolder(browserRootFolderEntry, browserRootFolderString)

        ' The whole tree is parsed first; a folder of the root with the same name counts as a
        ' duplicate.
        If Not bookmanRoot.SubFolders.Exists(Function(folder) folder.Name = folderNameString) Then
            bookmanRoot.addFolderEntry(browserRootFolderEntry)
        Else
            MsgBox("Folder already exists")
        End If

    End Sub

    Public Overrides Sub export(ByRef bookmanRoot As FolderEntry)
        ' The root itself gets no directory; its subfolders and bookmarks are written straight
        ' into Favorites.
        writeFolder(bookmanRoot, favoritesDirectory())
    End Sub

#End Region
End Class
