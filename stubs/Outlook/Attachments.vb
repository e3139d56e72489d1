' Stands in for Outlook's object model: Attachments and Attachment, the MIME attachment parts of an item's .eml file.
Namespace Microsoft.Office.Interop.Outlook

    Public Class Attachments
        Friend ReadOnly Entries As New List(Of Attachment)

        Friend Sub New()
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return Entries.Count
            End Get
        End Property

        ' 1-based.
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Attachment
            Get
                If Index < 1 OrElse Index > Entries.Count Then
                    ' Outside 1 to Count this stub throws IndexOutOfRangeException, while Outlook
                    ' raises a COMException with this message.
                    Throw New IndexOutOfRangeException("Array index out of bounds.")
                End If
                Return Entries(Index - 1)
            End Get
        End Property

        ' Attaches a copy of the file Source; Type and Position are accepted and not used. The
        ' item's Save writes it to the .eml file.
        Public Function Add(ByVal Source As Object, Optional ByVal [Type] As Object = Nothing, Optional ByVal Position As Object = Nothing, Optional ByVal DisplayName As Object = Nothing) As Attachment
            ' Source is read only as a file path here, while Outlook's Attachments.Add also
            ' accepts an Outlook item to attach.
            Dim file As String = CStr(Source)
            Dim part As New MimePart(MimeTypes.GetMimeType(file))
            part.Content = New MimeContent(New MemoryStream(System.IO.File.ReadAllBytes(file)))
            part.ContentDisposition = New ContentDisposition(ContentDisposition.Attachment)
            part.ContentTransferEncoding = ContentEncoding.Base64
            part.FileName = file.Substring(file.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
            Dim attached As New Attachment(part, Me)
            If DisplayName IsNot Nothing Then
                attached.DisplayName = CStr(DisplayName)
            End If
            Entries.Add(attached)
            Return attached
        End Function

        Public Sub Remove(ByVal Index As Integer)
            Entries.Remove(Item(Index))
        End Sub
    End Class

    Public Class Attachment
        Private m_entity As MimeEntity
        Private m_parent As Attachments

        Friend Sub New(ByVal entity As MimeEntity, ByVal parent As Attachments)
            m_entity = entity
            m_parent = parent
        End Sub

        Friend ReadOnly Property Entity() As MimeEntity
            Get
                Return m_entity
            End Get
        End Property

        Public ReadOnly Property FileName() As String
            Get
                Dim name As String = Nothing
                If m_entity.ContentDisposition IsNot Nothing Then
                    name = m_entity.ContentDisposition.FileName
                End If
                If name Is Nothing Then
                    name = m_entity.ContentType.Name
                End If
                Return If(name, "")
            End Get
        End Property

        ' Kept in the part's Content-Description header; FileName unless set.
        Public Property DisplayName() As String
            Get
                Dim description As String = m_entity.Headers("Content-Description")
                If description Is Nothing Then
                    Return FileName
                End If
                Return description.Trim()
            End Get
            Set(ByVal value As String)
                m_entity.Headers("Content-Description") = value
            End Set
        End Property

        ' The decoded size in bytes.
        Public ReadOnly Property Size() As Integer
            Get
                Using content As New MemoryStream()
                    WriteContent(content)
                    Return CInt(content.Length)
                End Using
            End Get
        End Property

        Public Sub SaveAsFile(ByVal Path As String)
            Using target As FileStream = File.Create(Path)
                WriteContent(target)
            End Using
        End Sub

        ' Removes the attachment from its item; the item's Save writes the change.
        Public Sub Delete()
            m_parent.Entries.Remove(Me)
        End Sub

        Private Sub WriteContent(ByVal target As Stream)
            Dim part As MimePart = TryCast(m_entity, MimePart)
            If part IsNot Nothing Then
                If part.Content IsNot Nothing Then
                    part.Content.DecodeTo(target)
                End If
            ElseIf TypeOf m_entity Is MessagePart Then
                DirectCast(m_entity, MessagePart).Message.WriteTo(target)
            End If
        End Sub
    End Class

End Namespace
