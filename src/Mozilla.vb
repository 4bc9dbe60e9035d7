''' <summary>
''' Browser subclass whose export and import overrides have empty bodies, leaving bookmanRoot
''' unchanged.
''' </summary>
Public Class Mozilla
    Inherits Browser

#Region " Overrides "

    Public Overrides Sub export(ByRef bookmanRoot As FolderEntry)

    End Sub

    Public Overrides Sub import(ByRef bookmanRoot As FolderEntry)

    End Sub

#End Region
End Class
