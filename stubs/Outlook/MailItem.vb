' Stands in for Outlook's object model: the items (MailItem, PostItem, ...), each one .eml file read and written with MimeKit.
Namespace Microsoft.Office.Interop.Outlook

    ' What all the item classes share; X-Message-Class picks the class.
    Public MustInherit Class OutlookItem
        Private m_file As String
        Private m_folder As MAPIFolder
        Private m_message As MimeMessage
        Private m_text As String
        Private m_html As String
        Private m_rtf As String
        Private m_attachments As Attachments

        Friend Sub New()
        End Sub

        Friend Shared Function Load(ByVal file As String, ByVal folder As MAPIFolder) As OutlookItem
            Dim message As MimeMessage = MimeMessage.Load(file)
            Dim item As OutlookItem
            Dim messageClass As String = message.Headers("X-Message-Class")
            If IsClass(messageClass, "IPM.Post") Then
                item = New PostItem()
            ElseIf IsClass(messageClass, "IPM.Contact") Then
                item = New ContactItem()
            ElseIf IsClass(messageClass, "IPM.Appointment") Then
                item = New AppointmentItem()
            ElseIf IsClass(messageClass, "IPM.Task") Then
                item = New TaskItem()
            ElseIf IsClass(messageClass, "IPM.StorageItem") Then
                item = New StorageItem()
            Else
                item = New MailItem()
            End If
            item.m_file = file
            item.m_folder = folder
            item.m_message = message
            item.m_attachments = New Attachments()
            If message.Body IsNot Nothing Then
                item.ReadPart(message.Body)
            End If
            Return item
        End Function

        Private Shared Function IsClass(ByVal messageClass As String, ByVal name As String) As Boolean
            If messageClass Is Nothing Then
                Return False
            End If
            messageClass = messageClass.Trim()
            Return String.Equals(messageClass, name, StringComparison.OrdinalIgnoreCase) OrElse
                messageClass.StartsWith(name & ".", StringComparison.OrdinalIgnoreCase)
        End Function

        ' The first plain, HTML and RTF text parts that are not attachments make the body; every
        ' other part is an attachment.
        Private Sub ReadPart(ByVal entity As MimeEntity)
            Dim multi As Multipart = TryCast(entity, Multipart)
            If multi IsNot Nothing Then
                For Each child As MimeEntity In multi
                    ReadPart(child)
                Next
                Return
            End If
            Dim textPart As TextPart = TryCast(entity, TextPart)
            If textPart IsNot Nothing AndAlso Not textPart.IsAttachment Then
                If textPart.IsPlain AndAlso m_text Is Nothing Then
                    m_text = BodyText.ToCrLf(textPart.Text)
                    Return
                ElseIf textPart.IsHtml AndAlso m_html Is Nothing Then
                    m_html = BodyText.ToCrLf(textPart.Text)
                    Return
                ElseIf textPart.IsRichText AndAlso m_rtf Is Nothing Then
                    m_rtf = textPart.Text
                    Return
                End If
            End If
            m_attachments.Entries.Add(New Attachment(entity, m_attachments))
        End Sub

        ''' <summary>
        ''' Subject is read-only in this stub, while Outlook's item Subject can also be set.
        ''' </summary>
        Public ReadOnly Property Subject() As String
            Get
                Return If(m_message.Subject, "")
            End Get
        End Property

        Public ReadOnly Property SenderName() As String
            Get
                For Each sender As MailboxAddress In m_message.From.Mailboxes
                    If sender.Name <> "" Then
                        Return sender.Name
                    End If
                    Return sender.Address
                Next
                Return ""
            End Get
        End Property

        Public ReadOnly Property SenderEmailAddress() As String
            Get
                For Each sender As MailboxAddress In m_message.From.Mailboxes
                    Return sender.Address
                Next
                Return ""
            End Get
        End Property

        ' From the Date header; without one, Outlook's "none" date.
        Public ReadOnly Property ReceivedDate() As Date
            Get
                If m_message.Headers.Contains(HeaderId.Date) Then
                    Return m_message.Date.LocalDateTime
                End If
                Return #1/1/4501#
            End Get
        End Property

        Public ReadOnly Property BodyFormat() As OlBodyFormat
            Get
                If m_html IsNot Nothing Then
                    Return OlBodyFormat.olFormatHTML
                ElseIf m_rtf IsNot Nothing Then
                    Return OlBodyFormat.olFormatRichText
                End If
                Return OlBodyFormat.olFormatPlain
            End Get
        End Property

        ' The plain text; for an RTF item the RTF's text. Setting it rewrites the HTML or RTF
        ' body from the text, as Outlook does.
        Public Property Body() As String
            Get
                Select Case BodyFormat
                    Case OlBodyFormat.olFormatRichText
                        Return BodyText.RtfToText(m_rtf)
                    Case OlBodyFormat.olFormatHTML
                        If m_text Is Nothing Then
                            Return BodyText.HtmlToText(m_html)
                        End If
                End Select
                Return If(m_text, "")
            End Get
            Set(ByVal value As String)
                value = If(value, "")
                Select Case BodyFormat
                    Case OlBodyFormat.olFormatHTML
                        m_html = BodyText.TextToHtml(value)
                        m_text = value
                    Case OlBodyFormat.olFormatRichText
                        m_rtf = BodyText.TextToRtf(value)
                        If m_text IsNot Nothing Then
                            m_text = value
                        End If
                    Case Else
                        m_text = value
                End Select
            End Set
        End Property

        ' Setting it makes the item an HTML item.
        Public Property HTMLBody() As String
            Get
                If m_html IsNot Nothing Then
                    Return m_html
                End If
                Return BodyText.TextToHtml(Body)
            End Get
            Set(ByVal value As String)
                m_html = If(value, "")
                m_rtf = Nothing
                If m_text IsNot Nothing Then
                    m_text = BodyText.HtmlToText(m_html)
                End If
            End Set
        End Property

        ' The text/rtf part as a String. Setting it makes the item an RTF item.
        Public Property RTFBody() As String
            Get
                If m_rtf IsNot Nothing Then
                    Return m_rtf
                End If
                Return BodyText.TextToRtf(Body)
            End Get
            Set(ByVal value As String)
                m_rtf = If(value, "")
                m_html = Nothing
                If m_text IsNot Nothing Then
                    m_text = BodyText.RtfToText(m_rtf)
                End If
            End Set
        End Property

        ' Kept in the header X-Unread.
        Public Property UnRead() As Boolean
            Get
                Dim value As String = m_message.Headers("X-Unread")
                If value Is Nothing Then
                    Return False
                End If
                Select Case LCase(value.Trim())
                    Case "true", "1", "yes"
                        Return True
                End Select
                Return False
            End Get
            Set(ByVal value As Boolean)
                m_message.Headers("X-Unread") = If(value, "True", "False")
            End Set
        End Property

        Public ReadOnly Property Attachments() As Attachments
            Get
                Return m_attachments
            End Get
        End Property

        ' The folder that holds the item.
        Public ReadOnly Property Parent() As Object
            Get
                Return m_folder
            End Get
        End Property

        ' Writes the item back to its .eml file: the body (plain, RTF, HTML, as alternatives),
        ' then the attachments.
        Public Sub Save()
            Dim parts As New List(Of MimeEntity)
            If m_text IsNot Nothing Then
                parts.Add(NewTextPart("plain", m_text))
            End If
            If m_rtf IsNot Nothing Then
                parts.Add(NewTextPart("rtf", m_rtf))
            End If
            If m_html IsNot Nothing Then
                parts.Add(NewTextPart("html", m_html))
            End If
            If parts.Count = 0 Then
                parts.Add(NewTextPart("plain", ""))
            End If
            Dim body As MimeEntity = parts(0)
            If parts.Count > 1 Then
                Dim alternative As New Multipart("alternative")
                For Each part As MimeEntity In parts
                    alternative.Add(part)
                Next
                body = alternative
            End If
            If m_attachments.Count > 0 Then
                Dim mixed As New Multipart("mixed")
                mixed.Add(body)
                For Each attached As Attachment In m_attachments.Entries
                    mixed.Add(attached.Entity)
                Next
                body = mixed
            End If
            m_message.Body = body
            m_message.Prepare(EncodingConstraint.SevenBit)
            Dim options As FormatOptions = FormatOptions.Default.Clone()
            options.NewLineFormat = NewLineFormat.Dos
            m_message.WriteTo(options, m_file)
        End Sub

        ' Moves the file to Deleted Items; in Deleted Items it removes the file.
        Public Sub Delete()
            Dim deleted As String = Path.Combine(m_folder.Session.DirPath, "Deleted Items")
            If String.Equals(Path.GetFullPath(Path.GetDirectoryName(m_file)).TrimEnd(Path.DirectorySeparatorChar), deleted, StringComparison.Ordinal) Then
                File.Delete(m_file)
                Return
            End If
            Directory.CreateDirectory(deleted)
            Dim target As String = Path.Combine(deleted, Path.GetFileName(m_file))
            Dim copy As Integer = 1
            Do While File.Exists(target)
                copy += 1
                target = Path.Combine(deleted, Path.GetFileNameWithoutExtension(m_file) & " (" & copy & ").eml")
            Loop
            File.Move(m_file, target)
            m_file = target
            m_folder = m_folder.Session.FolderAt("Deleted Items")
        End Sub

        Private Shared Function NewTextPart(ByVal subtype As String, ByVal text As String) As TextPart
            Dim part As New TextPart(subtype)
            part.SetText("utf-8", text)
            Return part
        End Function
    End Class

    Public Class MailItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

    Public Class PostItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

    Public Class ContactItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

    Public Class AppointmentItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

    Public Class TaskItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

    Public Class StorageItem
        Inherits OutlookItem
        Friend Sub New()
        End Sub
    End Class

End Namespace
