''' <summary>
''' Firefox overrides export and import with empty bodies, so neither call reads or changes the
''' tree.
''' </summary>
Public Class Firefox
  Inherits Browser
  Public Overrides Sub export(ByRef bookmanRoot As FolderEntry)
  End Sub
  Public Overrides Sub import(ByRef bookmanRoot As FolderEntry)
  End Sub

End Class
