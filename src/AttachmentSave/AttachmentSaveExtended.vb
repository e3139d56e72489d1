' Attachment Save's Undo helpers: find, re-attach and erase the links that CheckForAttachments wrote.
Imports System.IO
Imports System.Net

Namespace Global.AttachmentSave.AttachmentSaveShared

    Public Module AttachmentSaveExtended

        Private Const m_textLink As String = "Attachment saved to <file:///"
        Private Const m_htmlLink As String = "Attachment saved to <a href=""file:///"

        ''' <summary>
        ''' Finds the next link at or after position (1-based) in a body of that format (RTF items are
        ''' searched in their plain Body), puts its path in urlLink and moves position past it.
        ''' </summary>
        Public Function CheckForLink(ByVal body As String, ByRef position As Integer, ByVal format As String, ByRef urlLink As String, ByVal oldOutlook As Boolean) As Boolean
            Dim marker As String = If(format = "HTML", m_htmlLink, m_textLink)
            Dim first As Integer
            Dim last As Integer

            first = InStr(position, body, marker, CompareMethod.Text)
            If first = 0 Then Return False
            first = first + Len(marker)
            last = InStr(first, body, If(format = "HTML", """", ">"))
            If last = 0 Then Return False
            urlLink = Mid(body, first, last - first)
            If format = "HTML" Then urlLink = WebUtility.HtmlDecode(urlLink)
            position = last + 1
            Return True
        End Function

        ' Attaches the file a link points to again when it is still there.
        Public Function TestAttachmentLink(ByRef item As Object, ByVal urlLink As String) As Boolean
            If Not File.Exists(urlLink) Then
                WriteToLog("TestAttachmentLink", "File not found, not re-attached: " & urlLink)
                Return False
            End If
            item.Attachments.Add(urlLink, 1, 1, urlLink.Substring(urlLink.LastIndexOfAny({"\"c, "/"c}) + 1))
            WriteToLog("TestAttachmentLink", "Re-attached " & urlLink)
            Return True
        End Function

        ' The body without its first link, with the line (TEXT), paragraph (RTF) or <p> (HTML) it was written as.
        Public Function EraseString(ByVal body As String, ByVal format As String) As String
            Dim first As Integer
            Dim last As Integer

            If format = "HTML" Then
                first = InStr(1, body, "<p>" & m_htmlLink, CompareMethod.Text)
                If first = 0 Then Return body
                last = InStr(first, body, "</p>", CompareMethod.Text) + 3
            Else
                first = InStr(1, body, m_textLink, CompareMethod.Text)
                If first = 0 Then Return body
                last = InStr(first, body, ">")
                If format = "RTF" Then
                    If first > 6 AndAlso String.Equals(Mid(body, first - 6, 6), "\pard ", StringComparison.OrdinalIgnoreCase) Then first = first - 6
                    If String.Equals(Mid(body, last + 1, 4), "\par", StringComparison.OrdinalIgnoreCase) Then last = last + 4
                End If
                If Mid(body, last + 1, 1) = vbCr Then last = last + 1
                If Mid(body, last + 1, 1) = vbLf Then last = last + 1
            End If
            Return Strings.Left(body, first - 1) & Mid(body, last + 1)
        End Function

    End Module

End Namespace
