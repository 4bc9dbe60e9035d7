''' <summary>
''' Base type whose export and import each take the bookmark root folder by reference.
''' </summary>
Public MustInherit Class Browser
  Public MustOverride Sub export(ByRef bookmanRoot As FolderEntry)
  Public MustOverride Sub import(ByRef bookmanRoot As FolderEntry)
End Class
