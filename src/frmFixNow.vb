Option Strict Off
Option Explicit On
Imports Microsoft.office.Interop
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports ElnetoShared.CYSUtil

Friend Class frmFixNow
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by the load, execute and exit paths. Load and cmdExecute_Click each create a new
    ''' Outlook.Application when this is Nothing, and exit and close clear it.
    ''' </summary>
    Private m_olApp As Outlook.Application
    ''' <summary>
    ''' Has no default value, so a caller must set Engine before the execute button is clicked.
    ''' Every status message goes through it.
    ''' </summary>
    Private m_engine As IEngineAPI
    ''' <summary>
    ''' Filled by YSUtil_LoadLanguageStrings in the Load handler. The numeric ids passed to
    ''' YSUtil_GetHelpForControl are looked up in this table.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

    Public Property Engine() As IEngineAPI
        Get
            Return m_engine
        End Get
        Set(ByVal value As IEngineAPI)
            m_engine = value
        End Set
    End Property

    Public WriteOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Set(ByVal value As Microsoft.Office.Interop.Outlook.Application)
            ' The first value set is kept and later ones are ignored. Because Load creates its own
            ' application when none is present, this must be set before the form loads for the
            ' value to be used.
            If m_olApp Is Nothing Then
                m_olApp = value
            End If
        End Set
    End Property

    Private Sub cmdExecute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecute.Click
        On Error GoTo ErrorHandler
        Dim nMsg As String
        Dim lastLineNumber As Integer
        Dim ctr, nCount As Integer
        Dim vResult As Object
        Dim FolderId As String
        Dim FolderName As String
        Dim FolderStoreId As String
        Dim nUCount As Integer
        Dim olFolder As Outlook.MAPIFolder
        Dim strSetting As String
        Dim strMsg As String

        ' From here on, each exit path sends "Ready" again: the no-folders return, the normal end
        ' and the error handler.
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Busy")

        ' lastLineNumber is a step marker shown as "Last line number" in the error message.
        lastLineNumber = 2
        If m_olApp Is Nothing Then
            lastLineNumber = 3
            m_olApp = New Outlook.Application
        End If

        Dim mapi As Outlook.NameSpace

        lastLineNumber = 4
        mapi = m_olApp.GetNamespace("MAPI")

        lastLineNumber = 6
        ' The count defaults to "0" when the setting is absent, which leads to the early return
        ' below. A value that is not numeric makes CInt raise an error, which goes to the handler.
        nCount = CInt(GetSetting(YSUtil_GetAppTitle(), "AttachmentSave", "FolderCount", "0"))

        lastLineNumber = 24
        If nCount = 0 Then
            MsgBox(YSUtil_GetHelpForControl(m_langStrings, 276), , "Attachment Save")
            m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
            Exit Sub
        End If

        lastLineNumber = 26
        nUCount = 0
        ' Folder entries are indexed from 0 to FolderCount-1. For example, a count of 2 reads
        ' FolderName0/FolderEntryId0/FolderStoreId0 and then the same keys ending in 1.
        For ctr = 0 To nCount - 1
            FolderName = GetSetting(YSUtil_GetAppTitle(), "AttachmentSave", "FolderName" & CStr(ctr), "Not Found")
            FolderId = GetSetting(YSUtil_GetAppTitle(), "AttachmentSave", "FolderEntryId" & CStr(ctr), "Not Found")
            FolderStoreId = GetSetting(YSUtil_GetAppTitle(), "AttachmentSave", "FolderStoreId" & CStr(ctr), "Not Found")
            ' An entry is skipped when its name or entry ID is missing. A missing store ID is
            ' allowed.
            If FolderName <> "Not Found" And FolderId <> "Not Found" Then
                ' "Uninitialized" is a marker value that stands for the default Inbox instead of a
                ' stored entry ID.
                If FolderId = "Uninitialized" Then
                    olFolder = mapi.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
                Else
                    lastLineNumber = 28
                    ' Errors are suppressed while the folder is looked up. The lookup is tried
                    ' first by entry ID alone and then with the store ID, and a failure only logs
                    ' the folder and moves on to the next entry.
                    On Error Resume Next
                    olFolder = mapi.GetFolderFromID(FolderId)
                    If olFolder Is Nothing Then
                        If FolderStoreId <> "Not Found" Then
                            olFolder = mapi.GetFolderFromID(FolderId, FolderStoreId)
                        End If
                        If olFolder Is Nothing Then
                            WriteToLog("FixNow", "Could not find folder " & FolderName & ".  Skipping it...")
                        End If
                    End If
                    Err.Clear()
                    On Error GoTo ErrorHandler
                End If
                lastLineNumber = 30
                If (Not olFolder Is Nothing) Then
                    lblFolder.Text = olFolder.Name
                    lblFolder.Refresh()
                    ' Folders whose default item type is not mail or post, such as calendar or
                    ' contacts, are passed over.
                    If (olFolder.DefaultItemType = Outlook.OlItemType.olMailItem Or olFolder.DefaultItemType = Outlook.OlItemType.olPostItem) Then
                        nUCount += Execute(olFolder)
                    End If
                End If
                ' This reset is required: under Resume Next a failed GetFolderFromID leaves
                ' olFolder unchanged, so without it the previous entry's folder would be processed
                ' a second time.
                olFolder = Nothing

            End If
        Next ctr

        strMsg = YSUtil_GetHelpForControl(m_langStrings, 138) & CStr(nUCount) & YSUtil_GetHelpForControl(m_langStrings, 139)
        MsgBox(strMsg, , YSUtil_GetHelpForControl(m_langStrings, 286))

        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")

        Exit Sub
' Reached by any unhandled error in the loop, which ends the whole run. The folders done before
' the error keep their saved changes, but no count is shown.
ErrorHandler:
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
        strMsg = "Error occurred.  Last line number: " & CStr(lastLineNumber) & "; Reason: " & Err.Description
        YSUtil_MsgBox(strMsg, MsgBoxStyle.OkOnly, "")
    End Sub

    ''' <summary>
    ''' Returns the number of items saved in this folder. Items whose type name is "MailItem" or
    ''' "PostItem" are wrapped and handed to UpdateEmailBody, and the other item types are left
    ''' untouched.
    ''' </summary>
    Private Function Execute(ByRef olFolder As Outlook.MAPIFolder) As Integer
        On Error GoTo ErrorHandler
        Dim olItems As Outlook.Items
        Dim olItem As Object
        Dim olEmail As Object
        Dim ctr As Integer
        Dim nUCount As Integer
        Dim bEmailUpdated As Boolean
        Dim lastLineNumber As Integer
        Dim strMsg As String

        lastLineNumber = 2
        olItems = olFolder.Items
        lastLineNumber = 4
        If olItems.Count > 0 Then
            lastLineNumber = 5
            ' The bar runs from 1 to the item count. With a single item the range is 1 to 2, so
            ' the maximum stays above the minimum.
            If olItems.Count = 1 Then
                ProgressBar1.Maximum = 2
            Else
                ProgressBar1.Maximum = olItems.Count
            End If
            lastLineNumber = 6
            ProgressBar1.Minimum = 1
            lastLineNumber = 8
            nUCount = 0
            ' Outlook collections are indexed from 1, so the loop runs from 1 to Count.
            For ctr = 1 To olItems.Count
                ' Lets the form repaint the folder label and the progress bar while the loop runs
                ' on the UI thread.
                System.Windows.Forms.Application.DoEvents()
                lastLineNumber = 10
                ProgressBar1.Value = ctr
                lastLineNumber = 12
                olItem = olItems(ctr)
                lastLineNumber = 14
                If CYSUtil.OutlookTypeName(olItem) = "MailItem" Or CYSUtil.OutlookTypeName(olItem) = "PostItem" Then
                    lastLineNumber = 16
                    ' The item is reached through a late-bound COM wrapper created with
                    ' CreateObject. Its body, attachments and Save are used in place of the raw
                    ' item.
                    olEmail = CreateObject("SSOutlook.SSSafeMailItem")
                    lastLineNumber = 18
                    olEmail.Item = olItem
                    lastLineNumber = 20
                    bEmailUpdated = UpdateEmailBody(olEmail)
                    lastLineNumber = 22
                    ' Items with no change are not saved, so their stored contents stay as they
                    ' were.
                    If bEmailUpdated = True Then
                        olEmail.Save()
                        nUCount += 1
                        WriteToLog("FixURLUtility", "Saved Email.  Updated Count: " & CStr(nUCount))
                    End If
                    olEmail = Nothing
                End If
                olItem = Nothing
            Next ctr
            lastLineNumber = 58
            ProgressBar1.Value = ProgressBar1.Minimum
        End If
        olItems = Nothing

        Execute = nUCount
        Exit Function

' Any error ends this folder's loop. The items saved before it still count as updated.
ErrorHandler:
        ' Returns the count reached so far, so cmdExecute_Click still adds the saves made before
        ' the error and goes on to the next folder.
        Execute = nUCount
        strMsg = "An error occurred processing an item." & vbCrLf &
            "Last Line Number: " & CStr(lastLineNumber) & vbCrLf &
            "Reason: " & Err.Description
        YSUtil_MsgBox(strMsg, MsgBoxStyle.OkOnly, "Fix URL Utility")

    End Function

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Clears the reference before closing. FormClosed clears it again on every other way of
        ' closing.
        m_olApp = Nothing
        Me.Close()
    End Sub

    Private Sub frmFixNow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If m_olApp Is Nothing Then
            m_olApp = New Outlook.Application
        End If
        YSUtil_SetTheme(Me)

        ' The strings must be loaded before SetControlsWithLocalStrings, which reads them from
        ' m_langStrings.
        YSUtil_LoadLanguageStrings(m_langStrings, "AttachmentSave")
        SetControlsWithLocalStrings()


    End Sub

    Private Sub frmFixNow_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_olApp = Nothing
    End Sub

    ''' <summary>
    ''' Returns True when at least one link in the body was wrapped and written back. It acts only
    ''' on items with exactly one attachment named "paperclip.ico" (compared in lower case) whose
    ''' editor format is TEXT or RTF. Errors are reported and swallowed, so Execute goes on to the
    ''' next item.
    ''' </summary>
    Private Function UpdateEmailBody(ByRef email As Object) As Boolean
        On Error GoTo ErrorHandler
        Dim Attachments As Object
        Dim attachment As Object
        Dim FileName As String
        Dim strBody As String
        Dim foundPos As Integer
        Dim linkStart As Integer
        Dim EditorFormat As CEditorFormat
        Dim sEditorFormat As String
        Dim FileExt As String
        Dim linkEnd As Integer
        Dim SearchFor As String
        Dim ReplaceWith As String
        Dim startPos As Integer
        Dim charBefore As String
        Dim FileExtCh As String
        Dim bKeepSearching As Boolean
        Dim strMsg As String
        Dim lastLineNumber As Integer

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        UpdateEmailBody = False

        lastLineNumber = 2
        Attachments = email.Attachments
        If Attachments.Count = 1 Then
            attachment = Attachments.Item(1)
            FileName = attachment.fileName
            FileName = LCase(FileName)
            WriteToLog("FixURLUtility", "Entering UpdateEmailBody with subject '" & email.Subject & "'")
            WriteToLog("FixURLUtility", "Filename: " & FileName)
            If FileName = "paperclip.ico" Then
                EditorFormat = New CEditorFormat
                sEditorFormat = EditorFormat.GetEditorFormat(email)
                EditorFormat = Nothing
                WriteToLog("FixURLUtility", "Email Format: " & sEditorFormat)

                ' Other formats, such as HTML, are left unchanged and the function returns False.
                If sEditorFormat = "TEXT" Or sEditorFormat = "RTF" Then
                    lastLineNumber = 30
                    If sEditorFormat = "TEXT" Then
                        strBody = email.body
                    Else
                        strBody = email.RTFBody
                    End If
                    lastLineNumber = 32
                    bKeepSearching = True
                    startPos = 1
                    Do While bKeepSearching = True
                        foundPos = InStr(startPos, strBody, "file:///", CompareMethod.Text)
                        WriteToLog("FixURLUtility", "Searching for URL starting indicator at " & CStr(startPos))
                        startPos = foundPos + 1
                        If foundPos <> 0 Then
                            WriteToLog("FixURLUtility", "Found URL starting indicator at " & CStr(foundPos))
                            ' A link at the very start of the body has no character before it, so
                            ' it counts as not bracketed.
                            If foundPos > 1 Then charBefore = Mid(strBody, foundPos - 1, 1) Else charBefore = ""
                            If charBefore = "<" Then
                                WriteToLog("FixURLUtility", "Found " & charBefore & " character, rest of URL ok")
                            Else
                                WriteToLog("FixURLUtility", "Failed to find starting bracket")
                                linkStart = foundPos
                                ' foundPos now marks the first "." after the link start, not the link
                                ' start. FileExt is the four characters after that dot.
                                foundPos = InStr(foundPos, strBody, ".")
                                FileExt = Mid(strBody, foundPos + 1, 4)
                                WriteToLog("FixURLUtility", "FileExt: " & FileExt)
                                FileExtCh = Strings.Right(FileExt, 1)
                                If FileExtCh = " " Or FileExtCh = vbCr Or FileExtCh = vbLf Or FileExtCh = "\" Then
                                    linkEnd = foundPos + 3
                                    SearchFor = Mid(strBody, linkStart, linkEnd - linkStart + 1)
                                    ReplaceWith = "<" & SearchFor & ">"
                                    If sEditorFormat = "RTF" Then
                                        WriteToLog("FixURLUtility", "ReplaceWith (before): " & ReplaceWith)
                                        ' In RTF, any "\par" control word inside the wrapped text
                                        ' is removed so that the brackets surround the link alone.
                                        ReplaceWith = Replace(ReplaceWith, "\par", "")
                                    End If
                                    WriteToLog("FixURLUtility", "SearchFor: " & SearchFor)
                                    WriteToLog("FixURLUtility", "ReplaceWith: " & ReplaceWith)
                                    ' Only this occurrence is wrapped; a copy already in brackets
                                    ' stays as it is.
                                    strBody = Strings.Left(strBody, linkStart - 1) & ReplaceWith & Mid(strBody, linkEnd + 1)
                                    lastLineNumber = 34
                                    If sEditorFormat = "TEXT" Then
                                        email.body = strBody
                                    Else
                                        email.RTFBody = strBody
                                    End If
                                    ' Set as soon as the body is written, so the item is saved by
                                    ' Execute even if a later link in the same body fails.
                                    UpdateEmailBody = True
                                    WriteToLog("FixURLUtility", "Updated " & sEditorFormat & " body")
                                Else
                                    ' A link whose fourth character after the dot is ">" is left
                                    ' alone without a message. Any other ending shows a message
                                    ' naming the item's subject.
                                    If Strings.Right(FileExt, 1) <> ">" Then
                                        WriteToLog("FixURLUtility", "Could not find the end of the URL for email with subject: '" & email.Subject & "'")
                                        WriteToLog("FixURLUtility", "Body: " & strBody)
                                        MsgBox(YSUtil_GetHelpForControl(m_langStrings, 287) & vbCrLf &
                                                YSUtil_GetHelpForControl(m_langStrings, 289) & "'" & email.Subject & "'" & vbCrLf, , YSUtil_GetHelpForControl(m_langStrings, 93))
                                    End If
                                End If

                            End If
                        Else
                            WriteToLog("FixURLUtility", "Did not find URL starting indicator")
                            bKeepSearching = False
                        End If
                    Loop

                End If

            End If
            WriteToLog("FixURLUtility", "Leaving UpdateEmailBody")
            attachment = Nothing
        End If
        Attachments = Nothing

        lastLineNumber = 40
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Function
' Resets the cursor and reports the error. The return value is whatever had been set before the
' error, so an item already changed is still saved.
ErrorHandler:
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        strMsg = "An error occurred updating URL" & vbCrLf &
            "with subject '" & email.Subject & "'." & vbCrLf &
            "LastLineNumber: " & lastLineNumber & vbCrLf &
            "Reason: " & Err.Description & vbCrLf &
            "Continuing..."
        YSUtil_MsgBox(strMsg, MsgBoxStyle.OkOnly, "Fix URL Utility")

    End Function

    ''' <summary>
    ''' A new CLog is created for each message. Each entry is written under "AttachmentSave", with
    ''' moduleName as the second argument.
    ''' </summary>
    Public Sub WriteToLog(ByRef moduleName As String, ByRef message As String)
        Dim objLog As CLog
        objLog = New CLog
        objLog.SaveMessage("AttachmentSave", moduleName, message, False)
        objLog = Nothing
    End Sub

    ''' <summary>
    ''' Applies the localized caption for each control. It must run after the language table is
    ''' loaded.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()

        Me.Text = YSUtil_GetHelpForControl(m_langStrings, 93)

        Frame3.Text = YSUtil_GetHelpForControl(m_langStrings, 94)
        Label5.Text = YSUtil_GetHelpForControl(m_langStrings, 95)

        cmdExecute.Text = YSUtil_GetHelpForControl(m_langStrings, 96)

        Label1.Text = YSUtil_GetHelpForControl(m_langStrings, 97)
        Frame1.Text = YSUtil_GetHelpForControl(m_langStrings, 98)
        cmdExit.Text = YSUtil_GetHelpForControl(m_langStrings, 99)


    End Sub

    Private Sub frmFixNow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The Escape key (ASCII 27) closes the form.
        If KeyAscii = 27 Then
            Me.Close()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' KeyAscii is never changed here, so a key press is marked handled only when the character
        ' it carries is 0.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
End Class
