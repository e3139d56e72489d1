' Attachment Save's folder check: finds a watched folder again by its Outlook path when its ids no longer do.
Imports Microsoft.Office.Interop
Imports ElnetoShared
Imports AttachmentSave.AttachmentSaveShared

Namespace Global.AttachmentSave

    Public Class CAttachmentSave

        ''' <summary>
        ''' Looks folder up by its ids, else by fullPath ("\\Mailbox\Inbox\Projects"), and puts the ids of
        ''' the folder found into folder; exists says whether one was found.
        ''' </summary>
        Public Sub CheckAndFixFolder(ByRef folder As CFolder, ByRef exists As Boolean, ByVal fullPath As String, ByVal outlookApp As Outlook.Application)
            Dim mapi As Outlook.NameSpace
            Dim found As Outlook.MAPIFolder = Nothing
            Dim child As Outlook.MAPIFolder
            Dim parts() As String
            Dim i As Integer

            ' A lookup that fails leaves its variable Nothing.
            On Error Resume Next
            mapi = outlookApp.GetNamespace("MAPI")
            found = mapi.GetFolderFromID(folder.EntryId)
            If found Is Nothing And folder.StoreId <> "" Then found = mapi.GetFolderFromID(folder.EntryId, folder.StoreId)
            If found Is Nothing Then
                ' The store's root folder by name, then each subfolder by name.
                parts = Split(fullPath.TrimStart("\"c), "\")
                For i = 0 To UBound(parts)
                    child = Nothing
                    If i = 0 Then child = mapi.Folders.Item(parts(0)) Else child = found.Folders.Item(parts(i))
                    found = child
                    If found Is Nothing Then Exit For
                Next i
                If Not found Is Nothing Then WriteToLog("CheckAndFixFolder", "Found " & fullPath & " again by its path")
            End If
            Err.Clear()

            exists = Not found Is Nothing
            If exists Then
                folder.EntryId = found.EntryID
                folder.StoreId = found.StoreID
            End If
        End Sub

    End Class

End Namespace
