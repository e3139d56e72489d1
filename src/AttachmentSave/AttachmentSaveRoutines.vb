' Attachment Save's log and its per-item routine: save the attachments, link them, remove them, post-process the item.
Imports System.IO
Imports System.Net
Imports ElnetoShared
Imports ElnetoShared.CYSUtil

Namespace Global.AttachmentSave.AttachmentSaveShared

    Public Module AttachmentSaveRoutines

        ''' <summary>
        ''' Marks the paperclip icon that this module attaches. An attachment with this name is
        ''' never saved, and finding one stops a second icon from being added.
        ''' </summary>
        Private Const m_paperclipDisplayName As String = "Paperclip retained by Attachment Save"

        ''' <summary>
        ''' Each call creates its own CLog and passes the module name, the calling function's name
        ''' and the message.
        ''' </summary>
        Public Sub WriteToLog(ByVal functionName As String, ByVal message As String)
            Dim objLog As CLog
            objLog = New CLog
            objLog.SaveMessage("AttachmentSave", functionName, message, False)
            objLog = Nothing
        End Sub

        ''' <summary>
        ''' Saves the attachments of a mail or post item under rootSavePath as the page's options say and
        ''' returns 1 when at least one was saved, else 0.
        ''' </summary>
        Public Function CheckForAttachments(ByRef item As Object, ByVal saveAll As Integer, ByVal postProcess As Integer, ByVal errorPrompt As Integer, ByVal addURL As Integer, ByVal removeAttachment As Integer, ByVal readWriteChange As Integer, ByVal rootSavePath As String, ByVal processingSentItems As Boolean) As Integer
            Dim attachments As Object
            Dim attachment As Object
            Dim savedPaths As New List(Of String)
            Dim removeIndexes As New List(Of Integer)
            Dim hasPaperclip As Boolean
            Dim itemPasses As Boolean
            Dim savedPath As String
            Dim i As Integer

            ' Any runtime error jumps to ErrorHandler, which reports it. The function then returns
            ' the value set so far: 0 unless the save count was already recorded.
            On Error GoTo ErrorHandler
            CheckForAttachments = 0
            ' Only MailItem and PostItem items are processed. Any other item returns 0 unchanged,
            ' as does an item without attachments.
            If OutlookTypeName(item) <> "MailItem" And OutlookTypeName(item) <> "PostItem" Then Exit Function
            attachments = item.Attachments
            If attachments.Count = 0 Then Exit Function

            ' The item filters are evaluated once for all attachments. saveAll skips both these
            ' filters and the attachment filters, but the exclusion list still applies.
            itemPasses = saveAll <> 0 OrElse ItemPassesFilters(item)
            For i = 1 To attachments.Count
                ' These 1-based indexes are the ones later passed to Remove.
                attachment = attachments.Item(i)
                If attachment.DisplayName = m_paperclipDisplayName Then
                    hasPaperclip = True
                ElseIf itemPasses AndAlso Not IsExcluded(attachment.FileName) AndAlso (saveAll <> 0 OrElse AttachmentPassesFilters(attachment)) Then
                    ' With SendDeleteAttachments set, a sent attachment is only marked for
                    ' removal. It is not saved, gets no link and does not count toward the result.
                    If processingSentItems AndAlso Flag("SendDeleteAttachments", "0") Then
                        WriteToLog("CheckForAttachments", "Removing sent attachment without saving it: " & attachment.FileName)
                        removeIndexes.Add(i)
                    ElseIf Flag("SaveAttachmentsWanted", "1") Then
                        savedPath = SaveAttachment(item, attachment, rootSavePath, readWriteChange, errorPrompt)
                        ' An empty path means the save failed and was already reported. That
                        ' attachment is kept and gets no link.
                        If savedPath <> "" Then
                            savedPaths.Add(savedPath)
                            ' In Sent Items the sent-items option decides the removal instead of removeAttachment.
                            If If(processingSentItems, Flag("SendRemoveAttachments", "0"), removeAttachment = 1) Then removeIndexes.Add(i)
                        End If
                    End If
                End If
                attachment = Nothing
            Next i

            ' Links are added only when at least one file was saved and addURL is 1. The body
            ' format decides the form of each link.
            If savedPaths.Count > 0 And addURL = 1 Then AddLinks(item, New CEditorFormat().GetEditorFormat(item), savedPaths)

            ' From the highest index down, so the lower indexes still point at the same attachments.
            For i = removeIndexes.Count - 1 To 0 Step -1
                attachments.Remove(removeIndexes(i))
            Next i
            ' The icon file next to the assembly is attached when something was removed, the item
            ' has no paperclip yet, and RetainPaperclip (on by default) is set. That way the item
            ' still shows an attachment.
            If removeIndexes.Count > 0 And Not hasPaperclip And Flag("RetainPaperclip", "1") Then
                attachments.Add(Path.Combine(Path.GetDirectoryName(GetType(AttachmentSaveRoutines).Assembly.Location), "paperclip.ico"), 1, 1, m_paperclipDisplayName)
            End If

            ' The result and the read state depend only on saved files. postProcess 0 marks the
            ' item read, 1 marks it unread, and other values leave it.
            If savedPaths.Count > 0 Then
                CheckForAttachments = 1
                If postProcess = 0 Then
                    item.UnRead = False
                ElseIf postProcess = 1 Then
                    item.UnRead = True
                End If
            End If
            ' The item is saved whenever anything changed, including removals with nothing saved.
            ' postProcess 2 deletes it only after that save and only when a file was saved.
            If savedPaths.Count > 0 Or removeIndexes.Count > 0 Then
                item.Save()
                If savedPaths.Count > 0 And postProcess = 2 Then item.Delete()
            End If
            attachments = Nothing
            Exit Function

ErrorHandler:
            ReportError("CheckForAttachments", "Error processing the email '" & item.Subject & "'.  Reason: " & Err.Description, errorPrompt)
        End Function

        ' Saves one attachment (renamed, overwriting or taking a free name, read-only or read/write
        ' as asked) and returns its full path, or "" after reporting an error.
        Private Function SaveAttachment(ByRef item As Object, ByRef attachment As Object, ByVal rootSavePath As String, ByVal readWriteChange As Integer, ByVal errorPrompt As Integer) As String
            Dim fileName As String
            Dim target As String
            Dim copyNumber As Integer

            On Error GoTo ErrorHandler
            ' Set first so the function returns "" on every early exit as well as from the
            ' handler.
            SaveAttachment = ""
            fileName = attachment.FileName
            ' AutomaticRename is on by default. The template is filled before the name is passed
            ' to YSUtil_NormalizePath.
            If Flag("AutomaticRename", "1") Then fileName = RenameByTemplate(item, fileName)
            fileName = YSUtil_NormalizePath(fileName, "-")

            ' rootSavePath is joined without a separator, so it must already end with one.
            target = rootSavePath & fileName
            If Flag("OverwriteWanted", "0") Then
                ' A read-only copy from an earlier run would refuse to be overwritten.
                If File.Exists(target) Then File.SetAttributes(target, FileAttributes.Normal)
            Else
                ' Copy numbers start at 2. For report.pdf, with report.pdf and report (2).pdf
                ' present, the loop tries report (2).pdf, then report (3).pdf, and keeps that one.
                copyNumber = 1
                Do While File.Exists(target)
                    copyNumber = copyNumber + 1
                    target = rootSavePath & Path.GetFileNameWithoutExtension(fileName) & " (" & copyNumber & ")" & Path.GetExtension(fileName)
                Loop
            End If

            attachment.SaveAsFile(target)
            ' readWriteChange 1 sets read-only and 2 clears it. Any other value leaves the
            ' attributes SaveAsFile produced.
            If readWriteChange = 1 Then
                File.SetAttributes(target, File.GetAttributes(target) Or FileAttributes.ReadOnly)
            ElseIf readWriteChange = 2 Then
                File.SetAttributes(target, File.GetAttributes(target) And Not FileAttributes.ReadOnly)
            End If
            WriteToLog("CheckForAttachments", "Saved attachment to " & target)
            SaveAttachment = target
            Exit Function

ErrorHandler:
            ReportError("SaveAttachment", "Could not save the attachment '" & attachment.FileName & "' of the email '" & item.Subject & "'.  Reason: " & Err.Description, errorPrompt)
            ' The caller treats "" as not saved, so this attachment is neither linked nor removed.
            SaveAttachment = ""
        End Function

        Private Sub ReportError(ByVal functionName As String, ByVal message As String, ByVal errorPrompt As Integer)
            ' Every error is logged. A message box is also shown only when errorPrompt is 1.
            WriteToLog(functionName, message)
            If errorPrompt = 1 Then YSUtil_MsgBox(message, MsgBoxStyle.OkOnly, "Attachment Save")
        End Sub

        Private Function Setting(ByVal key As String, ByVal defaultValue As String) As String
            ' Values come from VB's GetSetting store under the application title and the
            ' AttachmentSave section. defaultValue is returned when the key is absent.
            Return GetSetting(YSUtil_GetAppTitle, "AttachmentSave", key, defaultValue)
        End Function

        Private Function Flag(ByVal key As String, ByVal defaultValue As String) As Boolean
            ' Val reads the leading number, so "1" is true, while "0", "" and non-numeric text are
            ' false.
            Return Val(Setting(key, defaultValue)) <> 0
        End Function

        ' The "save only" rules that look at the email: subject, sender, received date.
        Private Function ItemPassesFilters(ByRef item As Object) As Boolean
            Dim from As String = Setting("EmailFrom", "")
            ' Each enabled filter must match and a disabled one passes. Matching is a
            ' case-insensitive substring test; & "" turns a Nothing property into "". An empty
            ' search text always matches, because InStr then returns the start position.
            If Flag("SubjectLineEnabled", "0") AndAlso InStr(1, item.Subject & "", Setting("SubjectLine", "Save Attachment"), CompareMethod.Text) = 0 Then Return False
            ' The sender text may occur in either the display name or the address.
            If Flag("EmailFromEnabled", "0") AndAlso InStr(1, item.SenderName & "", from, CompareMethod.Text) = 0 AndAlso InStr(1, item.SenderEmailAddress & "", from, CompareMethod.Text) = 0 Then Return False
            ' Only items at least ReceivedDate days old pass. With 30, an item received 10 days
            ' ago is later than Now minus 30 days and is skipped.
            If Flag("ReceivedDateEnabled", "0") AndAlso CDate(item.ReceivedDate) > Now.AddDays(-Val(Setting("ReceivedDate", "30"))) Then Return False
            Return True
        End Function

        ' The "save only" rules that look at the attachment: name and size in KB.
        Private Function AttachmentPassesFilters(ByRef attachment As Object) As Boolean
            If Flag("AttachmentNameEnabled", "0") AndAlso InStr(1, attachment.FileName & "", Setting("AttachmentName", ""), CompareMethod.Text) = 0 Then Return False
            ' The attachment must be larger than the limit. With "100" it needs more than 102400;
            ' an empty setting gives 0, so any attachment with a size above 0 passes.
            If Flag("AttachmentSizeEnabled", "0") AndAlso attachment.Size <= Val(Setting("AttachmentSize", "")) * 1024 Then Return False
            Return True
        End Function

        ' ExclusionList holds file names or *.ext entries separated by ";".
        Private Function IsExcluded(ByVal fileName As String) As Boolean
            Dim entry As String
            ' Entries are trimmed and blanks skipped. "thumbs.db; *.tmp" excludes Thumbs.db by its
            ' exact name, ignoring case, and any name ending in ".tmp".
            For Each listed As String In Split(Setting("ExclusionList", ""), ";")
                entry = Trim(listed)
                If entry <> "" AndAlso (String.Equals(fileName, entry, StringComparison.OrdinalIgnoreCase) OrElse (entry.StartsWith("*.") AndAlso fileName.EndsWith(entry.Substring(1), StringComparison.OrdinalIgnoreCase))) Then Return True
            Next
            Return False
        End Function

        ' Fills the AutomaticRenameKeywords template; the attachment's extension is kept.
        Private Function RenameByTemplate(ByRef item As Object, ByVal fileName As String) As String
            ' A blank template falls back to the attachment's own name. Every placeholder is
            ' replaced wherever it occurs, ignoring case.
            Dim name As String = Setting("AutomaticRenameKeywords", "<attachment name>")
            If Trim(name) = "" Then name = "<attachment name>"
            name = Replace(name, "<attachment name>", fileName, 1, -1, CompareMethod.Text)
            name = Replace(name, "<subject>", item.Subject & "", 1, -1, CompareMethod.Text)
            name = Replace(name, "<sender name>", item.SenderName & "", 1, -1, CompareMethod.Text)
            name = Replace(name, "<sender address>", item.SenderEmailAddress & "", 1, -1, CompareMethod.Text)
            ' The default date format contains "/" and ":". The finished name still passes through
            ' YSUtil_NormalizePath in SaveAttachment.
            name = Replace(name, "<received date>", CDate(item.ReceivedDate).ToString(Setting("AutomaticRenameDateTimeFormat", "MM/dd/yyyy h:mm tt")), 1, -1, CompareMethod.Text)
            ' For a.pdf with template "<subject>" and subject Invoice, the result is Invoice.pdf.
            ' A name without an extension gets nothing appended, since EndsWith("") is true.
            If Not name.EndsWith(Path.GetExtension(fileName), StringComparison.OrdinalIgnoreCase) Then name = name & Path.GetExtension(fileName)
            Return name
        End Function

        ' Writes one link per saved file in the item's body format, at the top or the bottom as
        ' LinkLocation says. AttachmentSaveExtended reads these exact forms back for Undo.
        Private Sub AddLinks(ByRef item As Object, ByVal format As String, ByVal paths As List(Of String))
            ' LinkLocation "Top" in any case puts the links first. Any other value, or none, puts
            ' them at the end.
            Dim atTop As Boolean = String.Equals(Setting("LinkLocation", "Bottom"), "Top", StringComparison.OrdinalIgnoreCase)
            Dim links As String = ""
            Dim body As String
            Dim position As Integer

            For Each savedPath As String In paths
                Select Case format
                    Case "HTML"
                        ' The path is HTML-encoded in both the href and the visible text.
                        ' CheckForLink decodes the href, and EraseString removes the whole <p>.
                        links = links & "<p>Attachment saved to <a href=""file:///" & WebUtility.HtmlEncode(savedPath) & """>file:///" & WebUtility.HtmlEncode(savedPath) & "</a></p>"
                    Case "RTF"
                        ' The path is escaped for RTF. Each link is its own \pard ... \par
                        ' paragraph, which EraseString strips along with its line break.
                        links = links & "\pard Attachment saved to <file:///" & RtfEscape(savedPath) & ">\par" & vbCrLf
                    Case Else
                        ' Plain text holds the path unchanged, one link per line.
                        links = links & "Attachment saved to <file:///" & savedPath & ">" & vbCrLf
                End Select
            Next

            Select Case format
                Case "HTML"
                    body = item.HTMLBody & ""
                    If atTop Then
                        ' Just after the <body ...> tag, or at the very start without one.
                        position = InStr(1, body, "<body", CompareMethod.Text)
                        ' InStr gives the 1-based position of ">", which used as a 0-based Insert
                        ' index lands just past it. For "<body>x" that is 6, so the links go
                        ' before x. Without a body tag, position stays 0, the start.
                        If position > 0 Then position = InStr(position, body, ">")
                    Else
                        ' Minus 1 turns the 1-based match into the 0-based index of "</body>", so
                        ' the links go just before it. With no match, 0 - 1 = -1 and the links are
                        ' appended at the end.
                        position = InStrRev(body, "</body>", -1, CompareMethod.Text) - 1
                        If position < 0 Then position = body.Length
                    End If
                    item.HTMLBody = body.Insert(position, links)
                Case "RTF"
                    body = item.RTFBody & ""
                    ' RtfFirstParagraph returns -1 when there is no body text. Top placement then
                    ' falls back to the bottom.
                    position = If(atTop, RtfFirstParagraph(body), -1)
                    If position < 0 Then
                        ' Before the document's closing brace, after ending its last paragraph if it is open.
                        position = body.LastIndexOf("}")
                        ' If the last paragraph is still open, "\par " ends it so the first link
                        ' starts its own paragraph.
                        If Not body.Substring(0, position).TrimEnd().EndsWith("\par") Then links = "\par " & links
                    End If
                    item.RTFBody = body.Insert(position, links)
                Case Else
                    body = item.Body & ""
                    If atTop Then
                        body = links & body
                    Else
                        ' A line break is added first unless the body is empty or already ends
                        ' with one, so the first link starts on a new line.
                        If body <> "" And Not body.EndsWith(vbLf) Then body = body & vbCrLf
                        body = body & links
                    End If
                    item.Body = body
            End Select
        End Sub

        ' Index where a paragraph can go before the document's first one: at its first top-level
        ' \pard, else after the header groups ahead of the first text; -1 when there is no text.
        Private Function RtfFirstParagraph(ByVal rtf As String) As Integer
            ' depth counts open braces, and 1 is the document's top level. The scan stops at the
            ' first sign of body text.
            Dim depth As Integer
            ' Index just past the last group that closed back to the top level, or -1 while none
            ' has.
            Dim afterGroup As Integer = -1
            Dim i As Integer
            Dim j As Integer
            Do While i < rtf.Length
                Select Case rtf(i)
                    Case "{"c
                        depth = depth + 1
                        i = i + 1
                    Case "}"c
                        depth = depth - 1
                        i = i + 1
                        If depth = 1 Then afterGroup = i
                    Case "\"c
                        j = i + 1
                        Do While j < rtf.Length AndAlso Char.IsLetter(rtf(j))
                            j = j + 1
                        Loop
                        ' A backslash followed by a non-letter is a control symbol, which is taken
                        ' as the start of text.
                        If depth = 1 And j = i + 1 Then Return If(afterGroup < 0, i, afterGroup)
                        ' A top-level \pard opens the first paragraph, so the links go right
                        ' before it. For {\rtf1{\fonttbl...}\pard Hi} that is the index of \pard.
                        If depth = 1 And rtf.Substring(i + 1, j - i - 1) = "pard" Then Return i
                        ' A \par before any \pard also means text has begun. The insertion goes
                        ' after the header groups, or at the \par if none closed.
                        If depth = 1 And rtf.Substring(i + 1, j - i - 1) = "par" Then Return If(afterGroup < 0, i, afterGroup)
                        ' Skips the control symbol's two characters, or a word's optional "-",
                        ' digits and one delimiting space. For example, "\fs24 " advances 6.
                        If j = i + 1 Then
                            j = j + 1
                        Else
                            If j < rtf.Length AndAlso rtf(j) = "-"c Then j = j + 1
                            Do While j < rtf.Length AndAlso Char.IsDigit(rtf(j))
                                j = j + 1
                            Loop
                            If j < rtf.Length AndAlso rtf(j) = " "c Then j = j + 1
                        End If
                        i = j
                    ' Line breaks in the RTF source are not text.
                    Case ControlChars.Cr, ControlChars.Lf
                        i = i + 1
                    Case Else
                        ' Any other top-level character is text. The insertion goes after the last
                        ' header group, or at the character itself when none closed.
                        If depth = 1 Then Return If(afterGroup < 0, i, afterGroup)
                        i = i + 1
                End Select
            Loop
            Return -1
        End Function

        Private Function RtfEscape(ByVal text As String) As String
            Dim result As String = ""
            For Each c As Char In text
                If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                    result = result & "\" & c
                ElseIf AscW(c) > 127 Then
                    result = result & "\u" & If(AscW(c) > 32767, AscW(c) - 65536, AscW(c)) & "?"
                Else
                    result = result & c
                End If
            Next
            Return result
        End Function

    End Module

End Namespace
