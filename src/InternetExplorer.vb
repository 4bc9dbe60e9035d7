''' <summary>
''' This interface declares no members and is unrelated to the Browser base class.
''' </summary>
Interface InternetExplorer

End Interface
