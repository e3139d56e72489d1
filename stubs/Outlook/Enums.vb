' Stands in for Outlook's object model: the enumerations the add-in uses, with Outlook's values.
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlDefaultFolders
        olFolderDeletedItems = 3
        olFolderSentMail = 5
        olFolderInbox = 6
    End Enum

    Public Enum OlItemType
        olMailItem = 0
        olPostItem = 6
    End Enum

    Public Enum OlObjectClass
        olNamespace = 1
        olFolder = 2
    End Enum

    Public Enum OlBodyFormat
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum

    Public Enum OlAttachmentType
        olByValue = 1
    End Enum

End Namespace
