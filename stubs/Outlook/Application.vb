' Stands in for Outlook's object model: Application and the MAPI NameSpace over the mailbox folder named by OUTLOOK_MAILBOX.
Namespace Microsoft.Office.Interop.Outlook

    Public Class Application
        Private m_session As [NameSpace]

        ' Opens the mailbox folder named by the environment variable OUTLOOK_MAILBOX.
        Public Sub New()
            ' Real Outlook's Application reads no environment variable. This stub throws
            ' COMException when OUTLOOK_MAILBOX is unset or empty, or names a folder that does not
            ' exist.
            Dim mailbox As String = Environment.GetEnvironmentVariable("OUTLOOK_MAILBOX")
            If mailbox = "" Then
                Throw New COMException("OUTLOOK_MAILBOX names no mailbox folder.")
            End If
            If Not Directory.Exists(mailbox) Then
                Throw New COMException("The mailbox folder " & mailbox & " does not exist.")
            End If
            m_session = New [NameSpace](mailbox)
        End Sub

        Public ReadOnly Property Version() As String
            Get
                ' The version is fixed here, while Outlook reports the version installed.
                Return "16.0.0.0"
            End Get
        End Property

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            If UCase(Type) <> "MAPI" Then
                Throw New COMException("Only the MAPI namespace is supported.")
            End If
            Return m_session
        End Function
    End Class

    Public Class [NameSpace]
        ' MAPI_E_NOT_FOUND, which Outlook raises when an id names no folder.
        Private Const E_NOT_FOUND As Integer = &H8004010F
        Private m_dir As String
        Private m_storeName As String

        Friend Sub New(ByVal mailbox As String)
            m_dir = Path.GetFullPath(mailbox).TrimEnd(Path.DirectorySeparatorChar)
            m_storeName = Path.GetFileName(m_dir)
            Directory.CreateDirectory(Path.Combine(m_dir, "Inbox"))
            Directory.CreateDirectory(Path.Combine(m_dir, "Sent Items"))
            Directory.CreateDirectory(Path.Combine(m_dir, "Deleted Items"))
        End Sub

        Friend ReadOnly Property DirPath() As String
            Get
                Return m_dir
            End Get
        End Property

        Friend ReadOnly Property StoreName() As String
            Get
                Return m_storeName
            End Get
        End Property

        ' The store's id: "0000000002" and the store name in UTF-8 hex.
        Friend ReadOnly Property StoreID() As String
            Get
                Return "0000000002" & ToHex(m_storeName)
            End Get
        End Property

        ' The store's root folder, the only member of the collection.
        Public ReadOnly Property Folders() As Folders
            Get
                Dim list As New List(Of MAPIFolder)
                ' Only one root folder is returned here, while Outlook's NameSpace.Folders holds
                ' one root per open store.
                list.Add(RootFolder())
                Return New Folders(list)
            End Get
        End Property

        Public ReadOnly Property [Class]() As OlObjectClass
            Get
                Return OlObjectClass.olNamespace
            End Get
        End Property

        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            Select Case FolderType
                Case OlDefaultFolders.olFolderInbox
                    Return FolderAt("Inbox")
                Case OlDefaultFolders.olFolderSentMail
                    Return FolderAt("Sent Items")
                Case OlDefaultFolders.olFolderDeletedItems
                    Return FolderAt("Deleted Items")
            End Select
            ' Only Inbox, Sent Items and Deleted Items are served here. Outlook also returns its
            ' other default folders, such as Calendar and Contacts, where this stub throws.
            Throw New COMException("No such default folder.", E_NOT_FOUND)
        End Function

        ' Raises an error when no folder of the store has that id, or the store id is another store's.
        Public Function GetFolderFromID(ByVal EntryIDFolder As String, Optional ByVal EntryIDStore As String = "") As MAPIFolder
            If EntryIDStore = "" OrElse String.Equals(EntryIDStore, StoreID, StringComparison.OrdinalIgnoreCase) Then
                For Each folder As MAPIFolder In AllFolders()
                    If String.Equals(folder.EntryID, EntryIDFolder, StringComparison.OrdinalIgnoreCase) Then
                        Return folder
                    End If
                Next
            End If
            Throw New COMException("The operation failed. An object could not be found.", E_NOT_FOUND)
        End Function

        ' Outlook's folder chooser: a modal dialog listing every folder; Nothing on Cancel.
        Public Function PickFolder() As MAPIFolder
            Using dialog As New PickFolderForm(RootFolder())
                If dialog.ShowDialog() = DialogResult.OK Then
                    Return dialog.SelectedFolder
                End If
            End Using
            Return Nothing
        End Function

        Friend Function RootFolder() As MAPIFolder
            Return New MAPIFolder(Me, "", Me)
        End Function

        ' The folder at a path relative to the mailbox folder ("Inbox\Projects").
        Friend Function FolderAt(ByVal relative As String) As MAPIFolder
            Dim folder As MAPIFolder = RootFolder()
            For Each part As String In relative.Split("\"c)
                folder = folder.Folders(part)
            Next
            Return folder
        End Function

        Friend Function AllFolders() As List(Of MAPIFolder)
            Dim list As New List(Of MAPIFolder)
            AddFolders(list, RootFolder())
            Return list
        End Function

        Private Sub AddFolders(ByVal list As List(Of MAPIFolder), ByVal folder As MAPIFolder)
            list.Add(folder)
            For Each child As MAPIFolder In folder.Folders
                AddFolders(list, child)
            Next
        End Sub

        Friend Shared Function ToHex(ByVal text As String) As String
            Dim hex As New StringBuilder
            For Each b As Byte In Encoding.UTF8.GetBytes(text)
                hex.Append(b.ToString("X2"))
            Next
            Return hex.ToString()
        End Function
    End Class

End Namespace
