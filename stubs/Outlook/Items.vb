' Stands in for Outlook's object model: Items, a snapshot of a folder's .eml files in file-name order.
Namespace Microsoft.Office.Interop.Outlook

    Public Class Items
        Private m_folder As MAPIFolder
        Private m_files As List(Of String)
        Private m_loaded As Object()
        Private m_position As Integer

        Friend Sub New(ByVal folder As MAPIFolder)
            m_folder = folder
            m_files = New List(Of String)(Directory.GetFiles(folder.DirPath, "*.eml"))
            m_files.Sort(StringComparer.Ordinal)
            ReDim m_loaded(m_files.Count)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return m_files.Count
            End Get
        End Property

        ' 1-based; each file is read when its item is first asked for.
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Object
            Get
                If Index < 1 OrElse Index > m_files.Count Then
                    ' Outside 1 to Count this stub throws IndexOutOfRangeException, while Outlook
                    ' raises a COMException with this message.
                    Throw New IndexOutOfRangeException("Array index out of bounds.")
                End If
                If m_loaded(Index) Is Nothing Then
                    m_loaded(Index) = OutlookItem.Load(m_files(Index - 1), m_folder)
                End If
                Return m_loaded(Index)
            End Get
        End Property

        Public Function GetLast() As Object
            m_position = m_files.Count
            If m_position = 0 Then
                Return Nothing
            End If
            Return Item(m_position)
        End Function

        Public Function GetPrevious() As Object
            If m_position <= 1 Then
                m_position = 0
                Return Nothing
            End If
            m_position -= 1
            Return Item(m_position)
        End Function
    End Class

End Namespace
