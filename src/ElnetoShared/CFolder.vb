' An Outlook folder as the suite stores it: its name and the ids that find it again.
Namespace Global.ElnetoShared

    Public Class CFolder
        Public Name As String
        Public EntryId As String
        Public StoreId As String
    End Class

End Namespace
