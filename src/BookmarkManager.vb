Option Strict Off

Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.IO

'*DATA STORE*
''' <summary>
''' The Manager of all Bookmark data in this application.
''' </summary>
Public Class BookmarkManager
  ''' <summary>
  ''' The root has no Parent, so its Path is "" and it cannot be passed to moveFolder. Its folders
  ''' become the top-level groups in the file.
  ''' </summary>
  Private m_root As FolderEntry
  ''' <summary>
  ''' Creates a <b>BookmarkManager</b>, which contains the root directory.
  ''' </summary>
  Public Sub New()
    m_root = New FolderEntry
    m_root.Name = "Root"
	m_root.Description = "The root of all the bookmark folders"
  End Sub
  ''' <summary>
  ''' The root folder entry of this structural class.
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public ReadOnly Property RootFolder() As FolderEntry
	  Get
		  ' Callers get the live root object, so changes they make are what saveEntries writes.
		  Return m_root
	  End Get
  End Property
  ''' <summary>
  ''' Gets all the bookmark entries from a given <paramref name="path" />.
  ''' </summary>
  ''' <param name="path">The path to load from.</param>
  ''' <remarks></remarks>
  Public Sub getEntries(ByVal path As String)
    Dim bookmarkEntry As BookmarkEntry
    Dim folderEntry As FolderEntry
    Dim xmlDoc As New XmlDocument
    ' With no resolver, external DTDs and entities named in the file are not fetched.
    xmlDoc.XmlResolver = Nothing
    ' Load parses the whole file before loadFolder runs, so malformed XML throws and leaves the
    ' tree unchanged. Only a missing file falls back to the sample folder; a missing directory
    ' still throws.
    Try
        xmlDoc.Load(path)
        ' Entries are appended to the existing root, so loading twice lists every folder and
        ' bookmark twice. The name of the document element is not checked.
        loadFolder(xmlDoc.DocumentElement, m_root)
    Catch ex As FileNotFoundException
        ' Default values when bookmarks.xml can't be found 
        folderEntry = New FolderEntry
        folderEntry.Name = "BookIt"
        bookmarkEntry = New BookmarkEntry
        bookmarkEntry.Name = "Software Engineering"
        bookmarkEntry.URL = "http://www.bookmarks.example/se1/index.php"
        folderEntry.addBookmarkEntry(bookmarkEntry)
        ' The sample folder is attached like a loaded one, so the next saveEntries writes it to
        ' the file.
        m_root.addFolderEntry(folderEntry)
    End Try

  End Sub
  ''' <summary>
  ''' Saves the present set of bookmark entries to a given <paramref name="path" />.
  ''' </summary>
  ''' <param name="path">The path to save to.</param>
  ''' <remarks></remarks>
  Public Sub saveEntries(ByVal path As String)
    Dim xw As XmlTextWriter
    Dim folderEntry As FolderEntry
    ' Any existing file at path is overwritten, and Encoding.UTF8 also writes a byte order mark.
    xw = New XmlTextWriter(path, Encoding.UTF8)
    xw.Formatting = Formatting.Indented
    xw.WriteStartDocument()
    xw.WriteStartElement("bookmarks")
    ' Nothing in loadFolder reads this attribute back.
    xw.WriteAttributeString("version", "1.0") 'version of this application.
    ' The root gets no element of its own; each of its folders is written as a top-level group.
    For Each folderEntry In m_root.SubFolders
      xw.WriteStartElement("group")
      ' Only the title is stored, so folder descriptions come back as Nothing after a reload.
      xw.WriteAttributeString("title", folderEntry.Name)
      saveFolder(xw, folderEntry)
      xw.WriteEndElement()
    Next
    ' Every WriteStartElement above must be matched before Close, or the file ends with an
    ' unclosed element.
    xw.WriteEndElement()
    xw.Close()
  End Sub
  ''' <summary>
  ''' Loads all the <b>FolderEntry</b> objects and <b>BookmarkEntry</b> objects into the <b>BookmarkManager</b>.
  ''' </summary>
  ''' <param name="Element"></param>
  ''' <param name="Folder"></param>
  ''' <remarks></remarks>
  Private Sub loadFolder(ByVal Element As XmlElement, ByVal Folder As FolderEntry)
    Dim node As XmlElement
    Dim subFolder As FolderEntry
    Dim bookmark As BookmarkEntry

    ' Only child elements are read, so comments and text between them are skipped. Elements with
    ' other names are skipped too.
    For Each node In Element.SelectNodes("*")
      If node.Name = "group" Then
        subFolder = New FolderEntry
        ' GetAttribute returns "" when title is absent, so an untitled group loads with an empty
        ' name.
        subFolder.Name = node.GetAttribute("title")
        Folder.addFolderEntry(subFolder)
        loadFolder(node, subFolder)
      ElseIf node.Name = "bookmark" Then
          bookmark = New BookmarkEntry
          bookmark.Name = node.GetAttribute("title")
          bookmark.URL = node.GetAttribute("href")
          ' Only the presence of fav counts and its value is ignored, which matches the fav="fav"
          ' that saveFolder writes.
          bookmark.Starred = (node.HasAttribute("fav"))
          ' Refuse to eat mangled XML files
          If Not node.IsEmpty Then
              ' InnerText also takes the text of any child elements, and Trim drops surrounding
              ' whitespace, so that whitespace is lost across a save and reload.
              bookmark.Description = node.InnerText.Trim
          End If
          Folder.addBookmarkEntry(bookmark)
      End If
    Next
  End Sub
  ''' <summary>
  ''' Saves all the <b>FolderEntry</b> objects and <b>BookmarkEntry</b> objects into the <b>BookmarkManager</b>.
  ''' </summary>
  ''' <param name="xw"></param>
  ''' <param name="MainFolder"></param>
  ''' <remarks></remarks>
  Private Sub saveFolder(ByVal xw As XmlTextWriter, ByVal MainFolder As FolderEntry)
    Dim folderEntry As FolderEntry
    Dim bookmarkEntry As BookmarkEntry

    ' Write a group for each of the subgroups
    For Each folderEntry In MainFolder.SubFolders
      ' Subfolders are written before bookmarks, and each list keeps its own order through a save
      ' and load.
      xw.WriteStartElement("group")
      xw.WriteAttributeString("title", folderEntry.Name)

      saveFolder(xw, folderEntry)
      xw.WriteEndElement()
    Next
    ' Now write out the bookmarks
    For Each bookmarkEntry In MainFolder.BookmarkEntries
      xw.WriteStartElement("bookmark")
      xw.WriteAttributeString("href", bookmarkEntry.URL)
      xw.WriteAttributeString("title", bookmarkEntry.Name)
      If bookmarkEntry.Starred = True Then
          xw.WriteAttributeString("fav", "fav")
      End If
      ' In VB, Nothing compares equal to "", so an unset description writes an empty element. On
      ' load, IsEmpty is then True and Description stays Nothing.
      If bookmarkEntry.Description <> "" Then
          xw.WriteString(bookmarkEntry.Description)
      End If
      xw.WriteEndElement()
    Next
  End Sub
  ''' <summary>
  ''' Change the underlying hierarchical structure of the <paramref name="folder" /> as well, when <b>moveFolder</b> is called.
  ''' </summary>
  ''' <param name="folder">The folder to move.</param>
  ''' <param name="newParent">The folder to be moved to.</param>
  ''' <remarks></remarks>
  Public Sub moveFolder(ByVal folder As FolderEntry, ByVal newParent As FolderEntry)
    ' The removal clears Parent and the add then sets it, so swapping these lines would leave
    ' Parent as Nothing. folder.Parent must be set, so the root cannot be moved. Moving a folder
    ' to its own parent puts it last. A move into the folder itself or one of its own subfolders
    ' would cut it off from the tree in a cycle, so that move does nothing.
    If newParent.isWithin(folder) Then Exit Sub
    folder.Parent.deleteFolderEntry(folder)
    newParent.addFolderEntry(folder)
  End Sub
  ''' <summary>
  ''' Change the underlying hierarchical structure of the <paramref name="bookmark" /> as well, when <b>moveBookmark</b> is called.
  ''' </summary>
  ''' <param name="bookmark">The bookmark to move.</param>
  ''' <param name="newParent">The folder to be moved to.</param>
  ''' <remarks></remarks>
  Public Sub moveBookmark(ByVal bookmark As BookmarkEntry, ByVal newParent As FolderEntry)
    ' The order matters as in moveFolder, and bookmark.Parent must be set. Moving within the same
    ' folder puts the bookmark last.
    bookmark.Parent.deleteBookmarkEntry(bookmark)
    newParent.addBookmarkEntry(bookmark)
  End Sub
  Public Sub importFromBrowser()
    Dim browser As New InternetExplorer
    browser.import(m_root)
  End Sub
  Public Sub exportToBrowser()
    Dim browser As New InternetExplorer
    browser.export(m_root)
  End Sub
End Class

''' <summary>
''' The hierarchical, folder-styled entries of the bookmarks. Each <b>FolderEntry</b> object contains <b>FolderEntry</b> objects as nodes and leaf upon instantiation.
''' </summary>
Public Class FolderEntry
  ''' <summary>
  ''' Creates a <b>FolderEntry</b> with an empty name and empty collections of folders and bookmarks.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    m_name = ""
  End Sub
  Private m_name As String
  ''' <summary>
  ''' The name of the specific folder.
  ''' </summary>
  ''' <value>The <b>String</b></value>
  Public Property Name() As String
	Get
		Return m_name
	End Get
	Set(ByVal Value As String)
		m_name = Value
	End Set
  End Property

  Private m_description As String
  ''' <summary>
  ''' The description of the specific folder.
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property Description() As String
	  Get
		  Return m_description
	  End Get
	  Set(ByVal Value As String)
		  m_description = Value
	  End Set
  End Property
  ''' <summary>
  ''' The collection of bookmark entries that belongs to this object.
  ''' </summary>
  Private m_bookmarkEntries As New List(Of BookmarkEntry) 'tree property			
  Private m_subFolders As New List(Of FolderEntry)
  ''' <summary>
  ''' The folder entries nested in the specific folder.
  ''' </summary>
  ''' <value></value>
  ''' <returns>The <b>List</b> of <b>FolderEntry</b>.</returns>
  ''' <remarks></remarks>
  Public ReadOnly Property SubFolders() As List(Of FolderEntry)
	  Get
		  ' This returns the live list. A folder added to it directly keeps the wrong Parent, so
		  ' use addFolderEntry.
		  Return m_subFolders
	  End Get
  End Property

  ''' <summary>
  ''' The bookmarked entries nested in the specific folder.
  ''' </summary>
  ''' <value></value>
  ''' <returns>The <b>List</b> of <b>bookmarkEntry</b>.</returns>
  ''' <remarks></remarks>
  Public ReadOnly Property BookmarkEntries() As List(Of BookmarkEntry)
	  Get
		  Return m_bookmarkEntries
	  End Get
  End Property
  Private m_parent As FolderEntry
  ''' <summary>
  ''' The parent folder of the specific folder.
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property Parent() As FolderEntry
	  Get
		  Return m_parent
	  End Get
	  Set(ByVal Value As FolderEntry)
		  m_parent = Value
	  End Set
  End Property
  '#################Methods###################
  ''' <summary>
  ''' Adds <paramref name="newEntry" /> into the <b>BookmarkEntries</b> collection of the folder entry.
  ''' </summary>
  ''' <param name="newEntry">The <b>BookmarkEntry</b> object.</param>
  ''' <remarks></remarks>
  Public Sub addBookmarkEntry(ByVal newEntry As BookmarkEntry)
    ' There is no duplicate check and the entry is not removed from any old folder. Use
    ' moveBookmark for an entry that is already placed.
    newEntry.Parent = Me
    m_bookmarkEntries.Add(newEntry)
  End Sub
  ''' <summary>
  ''' Deletes a specific book mark entry in the collection in the <b>BookmarkEntries</b> collection.
  ''' </summary>
  ''' <param name="bookmark">The <b>BookmarkEntry</b> object.</param>
  ''' <remarks></remarks>
  Public Sub deleteBookmarkEntry(ByVal bookmark As BookmarkEntry)
    ' Remove compares by reference because BookmarkEntry does not override Equals. Parent is
    ' cleared even when the entry was not in this list.
    m_bookmarkEntries.Remove(bookmark)
    bookmark.Parent = Nothing
  End Sub
  ''' <summary>
  ''' Displays the hierarchical structure in the <b>TreeView</b> given.
  ''' </summary>
  ''' <param name="tv">The <b>TreeView</b> given.</param>
  ''' <remarks></remarks>
  Public Sub displayHierarchy(ByVal tv As TreeView, ByVal DefaultSelection As FolderEntry)
	  Dim folder As FolderEntry
	  ' The folder this runs on gets no node of its own; its subfolders become the top-level
	  ' nodes. Bookmarks are never shown.
	  tv.Nodes.Clear()

	  For Each folder In SubFolders
        displayHierarchy(tv.Nodes, folder, DefaultSelection)
      Next
  End Sub
  ''' <summary>
  ''' The recursive method that takes in the root in the <b>TreeView.Nodes</b> collection, and will be recursive and invoked recursively until the entire tree it traversed.Rather, it is a Depth First-Search (DFS) algorithm to traverse a tree.
  ''' </summary>
  ''' <param name="tvNodes">The nodes of the <b>TreeView</b></param>
  ''' <param name="folder">The folder object that resides on each node.</param>
  ''' <param name="DefaultSelection">The item that is selected by default.</param>
  ''' <remarks></remarks>
  Public Shared Sub displayHierarchy(ByVal tvNodes As TreeNodeCollection, ByVal folder As FolderEntry, ByVal DefaultSelection As FolderEntry)
      Dim node As New TreeNode(folder.Name)
      Dim subFolder As FolderEntry
      ' Tag maps a selected node back to its FolderEntry.
      node.Tag = folder
      ' The node is added before it is selected, because node.TreeView is Nothing until the node
      ' belongs to a tree.
      tvNodes.Add(node)
      ' Compare if we are displaying the last loaded node in the session
      ' If we are, set it as the focused item
      If Object.ReferenceEquals(folder, DefaultSelection) Then
          node.TreeView.SelectedNode = node
      End If
      For Each subFolder In folder.SubFolders
          displayHierarchy(node.Nodes, subFolder, DefaultSelection)
      Next
  End Sub
  ''' <summary>
  ''' The path to this folder. A method to get the full path.
  ''' </summary>
  ''' <value>The path of object, represented by a <b>String</b>.</value>
  ''' <remarks>With this method, the file system structure is incorporated in this implementation.</remarks>
  Public ReadOnly Property Path() As String
    Get
      If m_parent Is Nothing Then Return ""
      ' For example, BookIt under the root gives "BookIt/", and Work inside it gives
      ' "BookIt/Work/". Names are not escaped, so a "/" inside a name reads like a level break.
      Return m_parent.Path & m_name & "/"
    End Get
  End Property
  ''' <summary>
  ''' True when this folder is <paramref name="folder" /> or lies anywhere under it.
  ''' </summary>
  Public Function isWithin(ByVal folder As FolderEntry) As Boolean
    Dim ancestor As FolderEntry = Me
    Do While ancestor IsNot Nothing
      If ancestor Is folder Then Return True
      ancestor = ancestor.Parent
    Loop
    Return False
  End Function
  ''' <summary>
  ''' Adds a <b>newFolder</b> into the <b>SubFolders</b> List for the calling <b>FolderEntry</b>.
  ''' </summary>
  ''' <param name="newFolder">The <b>FolderEntry</b> object to add.</param>
  ''' <remarks></remarks>
  Public Sub addFolderEntry(ByVal newFolder As FolderEntry)
    ' newFolder is not removed from any previous parent; use moveFolder for a folder that is
    ' already placed.
    newFolder.Parent = Me
    m_subFolders.Add(newFolder)
  End Sub
  ''' <summary>
  ''' Deletes a given <paramref name="folder" /> from the  <b>SubFolders</b> List.
  ''' </summary>
  ''' <param name="folder">The <b>FolderEntry</b> object to remove.</param>
  ''' <remarks></remarks>
  Public Sub deleteFolderEntry(ByVal folder As FolderEntry)
    m_subFolders.Remove(folder)
    folder.Parent = Nothing
  End Sub
End Class

''' <summary>
''' Standalone individual bookmarks that leaf off the <b>FolderEntries</b>.
''' </summary>
Public Class BookmarkEntry
  Public Sub New()
		MyBase.New()
		' Name starts as "", while URL and Description start as Nothing.
		m_name = ""
	End Sub
	''' <summary>
	''' The <b>Description</b> property contains the description of the bookmark.
	''' </summary>
	''' <value>The description of the <see cref="BookmarkEntry">bookmark</see>.</value>
	''' <returns>The <b>String</b> that represents the bookmarked entry.</returns>
	''' <remarks></remarks>
	Private m_description As String
	Public Property Description() As String
		Get
			Return m_description
		End Get
		Set(ByVal Value As String)
			m_description = Value
		End Set
  End Property

  Private m_name As String
  ''' <summary>
  ''' The <b>Name</b> property contains the name of the bookmark.
  ''' </summary>
  ''' <value>The name of the <see cref="BookmarkEntry">bookmark</see>.</value>
  ''' <returns>The name of the bookmark.</returns>
  ''' <remarks></remarks>
  Public Property Name() As String
	Get
		Return m_name
	End Get
	Set(ByVal Value As String)
		m_name = Value
	End Set
  End Property
  Private m_url As String
  ''' <summary>
  ''' The <b>URL</b> property contains the URL of the bookmark.
  ''' </summary>
  ''' <value>The URL of a bookmark of the <see cref="BookmarkEntry">bookmark</see>.</value>
  ''' <returns>The URL of a bookmark in a <b>String</b> format.</returns>
  ''' <remarks></remarks>
  Public Property URL() As String
	Get
		Return m_url
	End Get
	Set(ByVal Value As String)
		m_url = Value
	End Set
  End Property
  Private m_starred As Boolean
  ''' <summary>
  ''' The <b>Starred</b> property represents if the bookmark is starred. Smpl as in the Favorites in IE.
  ''' </summary>
  ''' <value>The Boolean value to determine if the bookmark is starred.</value>
  ''' <returns>True if the given bookmark is starred.</returns>
  ''' <remarks>This is a simple feature I added on to the program that may not be shown in current version of BookIt.</remarks>
  Public Property Starred() As Boolean
    Get
      Return m_starred
    End Get
    Set(ByVal Value As Boolean)
      m_starred = Value
    End Set
  End Property
  Private m_parent As FolderEntry
  ''' <summary>
  ''' The <b>Parent</b> property contains the parent of the bookmark, to which the book is nested or leaf off from.
  ''' This implementation allows easy deletion and move of bookmarks.
  ''' </summary>
  ''' <value>The parent of the given <see cref="BookmarkEntry">bookmark</see>.</value>
  ''' <returns>The parent folder of the given <see cref="BookmarkEntry">BookmarkEntry</see>.</returns>
  ''' <remarks></remarks>
  Public Property Parent() As FolderEntry
	  Get
		  Return m_parent
	  End Get
	  Set(ByVal Value As FolderEntry)
		  m_parent = Value
	  End Set
  End Property


End Class
