' Stands in for Outlook's object model: MAPIFolder and Folders, one folder per directory under the mailbox folder.
Namespace Microsoft.Office.Interop.Outlook

    Public Class MAPIFolder
        Private m_session As [NameSpace]
        Private m_relative As String
        Private m_parent As Object

        ' relative is the path below the mailbox folder with "\" between names, "" for the store's root.
        Friend Sub New(ByVal session As [NameSpace], ByVal relative As String, ByVal parent As Object)
            m_session = session
            m_relative = relative
            m_parent = parent
        End Sub

        Friend ReadOnly Property Session() As [NameSpace]
            Get
                Return m_session
            End Get
        End Property

        Friend ReadOnly Property DirPath() As String
            Get
                If m_relative = "" Then
                    Return m_session.DirPath
                End If
                Return Path.Combine(m_session.DirPath, m_relative.Replace("\"c, Path.DirectorySeparatorChar))
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                If m_relative = "" Then
                    Return m_session.StoreName
                End If
                Return m_relative.Substring(m_relative.LastIndexOf("\"c) + 1)
            End Get
        End Property

        ' "0000000001" and the path below the mailbox folder in UTF-8 hex, so it stays the same
        ' from one Application to the next.
        Public ReadOnly Property EntryID() As String
            Get
                Return "0000000001" & [NameSpace].ToHex(m_relative)
            End Get
        End Property

        Public ReadOnly Property StoreID() As String
            Get
                Return m_session.StoreID
            End Get
        End Property

        ' "\\Mailbox\Inbox\Projects"
        Public ReadOnly Property FolderPath() As String
            Get
                If m_relative = "" Then
                    Return "\\" & m_session.StoreName
                End If
                Return "\\" & m_session.StoreName & "\" & m_relative
            End Get
        End Property

        ' The subfolders as they are on disk now, in name order.
        Public ReadOnly Property Folders() As Folders
            Get
                Dim names As New List(Of String)
                For Each subdir As String In Directory.GetDirectories(DirPath)
                    names.Add(Path.GetFileName(subdir))
                Next
                names.Sort(StringComparer.Ordinal)
                Dim list As New List(Of MAPIFolder)
                For Each subName As String In names
                    If m_relative = "" Then
                        list.Add(New MAPIFolder(m_session, subName, Me))
                    Else
                        list.Add(New MAPIFolder(m_session, m_relative & "\" & subName, Me))
                    End If
                Next
                Return New Folders(list)
            End Get
        End Property

        ' A snapshot of the folder's .eml files taken now.
        Public ReadOnly Property Items() As Items
            Get
                Return New Items(Me)
            End Get
        End Property

        Public ReadOnly Property DefaultItemType() As OlItemType
            Get
                ' This stub always gives olMailItem, whatever the folder holds, while Outlook
                ' gives the folder's own default item type, such as contacts for a Contacts
                ' folder.
                Return OlItemType.olMailItem
            End Get
        End Property

        ' The parent folder, or the NameSpace for the store's root folder.
        Public ReadOnly Property Parent() As Object
            Get
                Return m_parent
            End Get
        End Property

        Public ReadOnly Property [Class]() As OlObjectClass
            Get
                Return OlObjectClass.olFolder
            End Get
        End Property
    End Class

    Public Class Folders
        Implements IEnumerable

        Private m_list As List(Of MAPIFolder)

        Friend Sub New(ByVal list As List(Of MAPIFolder))
            m_list = list
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        ' 1-based position, or the folder's name.
        Default Public ReadOnly Property Item(ByVal Index As Object) As MAPIFolder
            Get
                If TypeOf Index Is String Then
                    For Each folder As MAPIFolder In m_list
                        If String.Equals(folder.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then
                            Return folder
                        End If
                    Next
                    Throw New COMException("The attempted operation failed. An object could not be found.")
                End If
                Dim position As Integer = CInt(Index)
                If position < 1 OrElse position > m_list.Count Then
                    ' Outside 1 to Count this stub throws IndexOutOfRangeException, while Outlook
                    ' raises a COMException with this message.
                    Throw New IndexOutOfRangeException("Array index out of bounds.")
                End If
                Return m_list(position - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

End Namespace
