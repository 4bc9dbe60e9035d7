<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDeleteFolder = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ilFolders = New System.Windows.Forms.ImageList(Me.components)
        Me.tvHierarchy = New System.Windows.Forms.TreeView
        Me.lvBookmarks = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.colAddress = New System.Windows.Forms.ColumnHeader
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuBookmark, Me.mnuFolder, Me.mnuHelp})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(600, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImport, Me.mnuExport, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuImport
        '
        Me.mnuImport.Name = "mnuImport"
        Me.mnuImport.Text = "&Import from Internet Explorer"
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Text = "&Export to Internet Explorer"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuBookmark
        '
        Me.mnuBookmark.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewBookmark, Me.mnuEditBookmark, Me.mnuDeleteBookmark})
        Me.mnuBookmark.Name = "mnuBookmark"
        Me.mnuBookmark.Text = "&Bookmark"
        '
        'mnuNewBookmark
        '
        Me.mnuNewBookmark.Name = "mnuNewBookmark"
        Me.mnuNewBookmark.Text = "&New Bookmark..."
        '
        'mnuEditBookmark
        '
        Me.mnuEditBookmark.Name = "mnuEditBookmark"
        Me.mnuEditBookmark.Text = "&Edit Bookmark..."
        '
        'mnuDeleteBookmark
        '
        Me.mnuDeleteBookmark.Name = "mnuDeleteBookmark"
        Me.mnuDeleteBookmark.Text = "&Delete Bookmark"
        '
        'mnuFolder
        '
        Me.mnuFolder.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewFolder, Me.mnuEditFolder, Me.mnuDeleteFolder})
        Me.mnuFolder.Name = "mnuFolder"
        Me.mnuFolder.Text = "F&older"
        '
        'mnuNewFolder
        '
        Me.mnuNewFolder.Name = "mnuNewFolder"
        Me.mnuNewFolder.Text = "&New Folder..."
        '
        'mnuEditFolder
        '
        Me.mnuEditFolder.Name = "mnuEditFolder"
        Me.mnuEditFolder.Text = "&Edit Folder..."
        '
        'mnuDeleteFolder
        '
        Me.mnuDeleteFolder.Name = "mnuDeleteFolder"
        Me.mnuDeleteFolder.Text = "&Delete Folder"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About"
        '
        'ilFolders
        '
        Me.ilFolders.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFolders.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFolders.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'tvHierarchy
        '
        Me.tvHierarchy.AllowDrop = True
        Me.tvHierarchy.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvHierarchy.HideSelection = False
        Me.tvHierarchy.ImageList = Me.ilFolders
        Me.tvHierarchy.Location = New System.Drawing.Point(0, 24)
        Me.tvHierarchy.Name = "tvHierarchy"
        Me.tvHierarchy.Size = New System.Drawing.Size(200, 376)
        Me.tvHierarchy.TabIndex = 1
        '
        'lvBookmarks
        '
        Me.lvBookmarks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName, Me.colAddress})
        Me.lvBookmarks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvBookmarks.FullRowSelect = True
        Me.lvBookmarks.HideSelection = False
        Me.lvBookmarks.Location = New System.Drawing.Point(200, 24)
        Me.lvBookmarks.MultiSelect = False
        Me.lvBookmarks.Name = "lvBookmarks"
        Me.lvBookmarks.Size = New System.Drawing.Size(400, 376)
        Me.lvBookmarks.TabIndex = 2
        Me.lvBookmarks.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Text = "Name"
        Me.colName.Width = 150
        '
        'colAddress
        '
        Me.colAddress.Text = "Address"
        Me.colAddress.Width = 240
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.lvBookmarks)
        Me.Controls.Add(Me.tvHierarchy)
        Me.Controls.Add(Me.mnuMain)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bookmark Manager"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteBookmark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilFolders As System.Windows.Forms.ImageList
    Friend WithEvents tvHierarchy As System.Windows.Forms.TreeView
    Friend WithEvents lvBookmarks As System.Windows.Forms.ListView
    Friend WithEvents colName As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAddress As System.Windows.Forms.ColumnHeader
End Class
