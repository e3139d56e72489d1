Imports System.ComponentModel
Imports System.Runtime.InteropServices


Friend Class frmUndo


    ''' <summary>
    ''' Outlook application used for the folder picker, the MAPI namespace and the version check; it
    ''' is cleared on OK and when the form closes.
    ''' </summary>
    Private m_olApp As Microsoft.Office.Interop.Outlook.Application

    ''' <summary>
    ''' Chosen folders, passed to PickOutlookFolders to be filled, then read by LoadIt, SaveIt and
    ''' cmdUndo_Click. Each reader uses only the values, never the keys.
    ''' </summary>
    Private m_synchronizeFolderList As Dictionary(Of String, ElnetoShared.CFolder)
    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    ''' <summary>
    ''' Run flag: set True when Undo starts and False by Cancel. It is read after each item and each
    ''' folder. Cancel can only be seen mid-run because the loop calls DoEvents.
    ''' </summary>
    Private m_keepGoing As Boolean
    ''' <summary>
    ''' Localized captions, filled on Load and looked up by numeric ID.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Engine = m_engine
        End Get
        Set(ByVal Value As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = Value
        End Set
    End Property

    Public WriteOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Set(value As Microsoft.Office.Interop.Outlook.Application)
            ' Write-once while a value is held, so later assignments are ignored. Once OK or
            ' closing clears the field, a new assignment is accepted again.
            If m_olApp Is Nothing Then
                m_olApp = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Differs from cmdMultiFolders_Click only in passing False instead of True to
    ''' PickOutlookFolders and in its error caption. The list is refreshed only when the picker
    ''' returns True.
    ''' </summary>
    Private Sub cmdSingleFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
        Dim properties As ElnetoShared.CExtendedMAPIProperties

        ' Any error here ends in a message box built from Err.Description, and the caption names
        ' the handler.
        On Error GoTo LocalError

        properties = New ElnetoShared.CExtendedMAPIProperties

        If (properties.PickOutlookFolders(m_olApp, False, m_synchronizeFolderList, "Select the folders to scan for the undo operation", "")) Then
            LoadIt()
        End If

        properties = Nothing

        Exit Sub

LocalError:

        ElnetoShared.CYSUtil.YSUtil_MsgBox($"Error occurred.  Reason: {Err.Description}", MsgBoxStyle.OkOnly, "AttachmentSave.Undo.ChooseSingleFolder")

        Err.Clear()

    End Sub

    Private Sub cmdMultiFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolder.Click
        Dim properties As ElnetoShared.CExtendedMAPIProperties

        On Error GoTo LocalError

        properties = New ElnetoShared.CExtendedMAPIProperties

        If (properties.PickOutlookFolders(m_olApp, True, m_synchronizeFolderList, "Select the folders to scan for the undo operation", "")) Then
            LoadIt()
        End If

        properties = Nothing

        Exit Sub

LocalError:

        ElnetoShared.CYSUtil.YSUtil_MsgBox($"Error occurred.  Reason: {Err.Description}", MsgBoxStyle.OkOnly, "AttachmentSave.Undo.ChooseMultiFolder")

        Err.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the list box from the dictionary in its enumeration order, showing each folder's
    ''' name only.
    ''' </summary>
    Private Sub LoadIt()
        Dim folder As ElnetoShared.CFolder


        lstFolderName.ColumnHeaders = False
        lstFolderName.ExtendRightColumn = True

        lstFolderName.ClearItems()

        For Each deKVP As KeyValuePair(Of String, ElnetoShared.CFolder) In m_synchronizeFolderList
            folder = deKVP.Value
            lstFolderName.AddItem(folder.Name)
            folder = Nothing
        Next

    End Sub

    ''' <summary>
    ''' folderIndex starts at the Integer default of 0, so the keys are zero-based. For example, two
    ''' folders give UndoFolderCount "2" and the keys UndoFolderName0, UndoFolderEntryId0,
    ''' UndoFolderStoreId0, then the same three names ending in 1.
    ''' </summary>
    Private Sub SaveIt()
        Dim folderIndex As Integer
        Dim folder As ElnetoShared.CFolder

        ' The count is written before the indexed keys, and it always equals the number of index
        ' values written below.
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "AttachmentSave", "UndoFolderCount", CStr(m_synchronizeFolderList.Count))


        For Each deKVP As KeyValuePair(Of String, ElnetoShared.CFolder) In m_synchronizeFolderList
            folder = deKVP.Value

            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "AttachmentSave", "UndoFolderName" & CStr(folderIndex), folder.Name)
            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "AttachmentSave", "UndoFolderEntryId" & CStr(folderIndex), folder.EntryId)
            SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "AttachmentSave", "UndoFolderStoreId" & CStr(folderIndex), folder.StoreId)

            folder = Nothing
            folderIndex = folderIndex + 1
        Next

    End Sub

    ''' <summary>
    ''' Only OK stores the folder list and the delete-file choice. An Undo run does not store them.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        SaveIt()
        ' CheckState is stored as its integer value, and Load reads it back with CInt, defaulting
        ' to "0" (Unchecked).
        SaveSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "UndoDeleteFile", CStr(chkDeleteFile.CheckState))
        m_olApp = Nothing
        Me.Close()

    End Sub

    Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click

        'Please note Outlook note, make sure not to use nameSpace when iterating through folders not yet installed on thsi machine
        Dim [nameSpace] As Microsoft.Office.Interop.Outlook.NameSpace
        Dim folder As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim items As Microsoft.Office.Interop.Outlook.Items
        Dim olItem As Object
        Dim numFolders As Integer
        Dim itemsProcessed As Integer

        Dim folderName As String
        Dim folderEntryId As String
        Dim storeId As String
        Dim folderType As Integer
        Dim olItemClass As String
        Dim lastLineNumber As Integer

        ' lastLineNumber holds progress markers that appear in the error message to show how far
        ' the run got. They are labels, not positions.
        lastLineNumber = 1

        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Busy")

        m_keepGoing = True
        lastLineNumber = 6

        numFolders = m_synchronizeFolderList.Count

        lastLineNumber = 24
        ' With no folders chosen, the run shows message 276, reports Ready and returns before
        ' touching Outlook.
        If (numFolders = 0) Then
            MsgBox(ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 276), , "Attachment Save")
            m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
            Exit Sub
        End If

        lastLineNumber = 26
        [nameSpace] = m_olApp.GetNamespace("MAPI")

        lblFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 237)
        ' DoEvents repaints the label and also lets a Cancel click set m_keepGoing during the run.
        System.Windows.Forms.Application.DoEvents()

        For Each deKVP2 As KeyValuePair(Of String, ElnetoShared.CFolder) In m_synchronizeFolderList
            folderName = deKVP2.Value.Name
            folderEntryId = deKVP2.Value.EntryId
            storeId = deKVP2.Value.StoreId

            lastLineNumber = 28

            On Error Resume Next
            folder = [nameSpace].GetFolderFromID(folderEntryId)
            If (folder Is Nothing) Then
                If (storeId <> "") Then
                    folder = [nameSpace].GetFolderFromID(folderEntryId, storeId)
                End If

                If (folder Is Nothing) Then
                    AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("ProcessNow", "Could not find folder " & folderName & ".  Skipping it...")
                End If
            End If
            ' Clears the lookup error and rearms the handler, so any later failure in this folder
            ' jumps to LocalError.
            Err.Clear()
            On Error GoTo LocalError

            lastLineNumber = 30
            If (Not folder Is Nothing) Then

                ' Only folders whose default item type is mail or post are scanned.
                If (folder.DefaultItemType = Microsoft.Office.Interop.Outlook.OlItemType.olMailItem) Or (folder.DefaultItemType = Microsoft.Office.Interop.Outlook.OlItemType.olPostItem) Then

                    lastLineNumber = 34
                    items = folder.Items()
                    lastLineNumber = 35
                    ' Maximum is kept above Minimum (1). For example, a folder with one item gets
                    ' Maximum 2 and Value 1. A folder with 0 items also gets 2, and then GetLast
                    ' returns Nothing, so the loop does not run.
                    Me.ProgressBar1.Minimum = 1
                    lastLineNumber = 36
                    If (items.Count > 1) Then
                        Me.ProgressBar1.Maximum = items.Count
                    Else
                        Me.ProgressBar1.Maximum = 2
                    End If
                    itemsProcessed = 1
                    lblFolder.Text = folder.Name

                    System.Windows.Forms.Application.DoEvents()

                    lastLineNumber = 37
                    ' Items are walked from last to first with GetLast and GetPrevious, and
                    ' itemsProcessed counts up from 1 to feed the progress bar.
                    olItem = items.GetLast()
                    lastLineNumber = 38

                    Do While Not olItem Is Nothing

                        lastLineNumber = 39
                        Me.ProgressBar1.Value = itemsProcessed
                        lastLineNumber = 40

                        System.Windows.Forms.Application.DoEvents()

                        olItemClass = ElnetoShared.CYSUtil.OutlookTypeName(olItem)
                        ' Hidden StorageItem entries are left alone. Every other item is passed
                        ' on, and UndoAttachments then acts only on MailItem and PostItem.
                        If (olItemClass <> "StorageItem") Then
                            UndoAttachments(olItem)
                        End If

                        olItem = Nothing
                        lastLineNumber = 42
                        olItem = items.GetPrevious

                        lastLineNumber = 44

                        itemsProcessed = itemsProcessed + 1

                        ' Exit For inside the Do loop leaves the outer For Each at once. This
                        ' skips releasing items and folder, and skips the check below, then goes
                        ' on to the completion message.
                        If m_keepGoing = False Then Exit For

                    Loop

                    lastLineNumber = 46
                    items = Nothing

                End If

            End If
            folder = Nothing

            ' Cancel between folders stops before the next folder lookup.
            If Not m_keepGoing Then Exit For
        Next

        lblFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 237)
        Application.DoEvents()

        ' The completion message is shown after a cancelled run as well.
        MsgBox(ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 277), MsgBoxStyle.OkOnly, ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 278))

        [nameSpace] = Nothing
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")

        Exit Sub

' Reports Ready first so the engine is not left Busy, then shows the last marker with the error
' text. The Outlook references held at that point are not released here.
LocalError:
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
        ElnetoShared.CYSUtil.YSUtil_MsgBox($"Error occurred.  LastLineNumber: {lastLineNumber};  Reason: {Err.Description}", MsgBoxStyle.OkOnly, "Undo")

    End Sub


    ''' <summary>
    ''' The folder list starts empty on every open. Saved folders are not reloaded here; only the
    ''' delete-file checkbox is restored from settings.
    ''' </summary>
    Private Sub frmUndo_Load(
        ByVal eventSender As System.Object,
        ByVal eventArgs As System.EventArgs) _
        Handles MyBase.Load

        ElnetoShared.CYSUtil.YSUtil_SetTheme(Me)

        ' Strings must be loaded before SetControlsWithLocalStrings and every later caption lookup
        ' read m_langStrings.
        ElnetoShared.CYSUtil.YSUtil_LoadLanguageStrings(m_langStrings, "AttachmentSave")
        SetControlsWithLocalStrings()

        chkDeleteFile.CheckState = CInt(GetSetting(ElnetoShared.CYSUtil.YSUtil_GetAppTitle(), "AttachmentSave", "UndoDeleteFile", "0"))
        lstFolderName.ClearItems()
        m_synchronizeFolderList = New Dictionary(Of String, ElnetoShared.CFolder)

    End Sub

    Private Sub frmUndo_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        m_synchronizeFolderList = Nothing
        m_olApp = Nothing
    End Sub

    ''' <summary>
    ''' For MailItem and PostItem only. It deletes attachments with the retained-paperclip display
    ''' name, saves the item, then reads the body for the editor format. It loops CheckForLink over
    ''' that body and erases each link it finds, optionally recycling the linked file. It saves
    ''' again at the end if any link was handled.
    ''' </summary>
    Private Function UndoAttachments(ByRef olItem As Object) As Boolean
        Dim specialLink As Boolean
        Dim lineNum As Integer
        Dim formatType As String
        Dim body As String = ""
        Dim htmlBody As String
        Dim urlLink As String = ""
        htmlBody = ""
        Dim attachmentsProperty As Object
        Dim attachment As Object
        Dim itemIndex As Integer
        Dim log As ElnetoShared.CLog
        Dim editorFormat As ElnetoShared.CEditorFormat
        Dim version As String
        Dim linkExists As Boolean

        ' An error shows lineNum and the error text. Changes already saved to the item stay in
        ' place.
        On Error GoTo localError

        If ElnetoShared.CYSUtil.OutlookTypeName(olItem) = "MailItem" Or ElnetoShared.CYSUtil.OutlookTypeName(olItem) = "PostItem" Then

            lineNum = 2

            editorFormat = New ElnetoShared.CEditorFormat
            formatType = editorFormat.GetEditorFormat(olItem)
            editorFormat = Nothing

            lineNum = 4

            log = New ElnetoShared.CLog
            log.SaveMessage("AttachmentSave", "UndoAttachments", "Undo...Format Type (before): " & formatType, False)

            lineNum = 6

            lineNum = 8

            lineNum = 10

            itemIndex = 1

            lineNum = 12
            lineNum = 14

            attachmentsProperty = olItem.Attachments

            lineNum = 16

            ' Counts down because Delete shifts later indexes. For example, ascending over 3
            ' attachments and deleting #2 would move #3 into slot 2 and skip it.
            For itemIndex = attachmentsProperty.Count To 1 Step -1

                lineNum = 18

                attachment = attachmentsProperty.Item(itemIndex)

                lineNum = 20
                If attachment.DisplayName = "Paperclip retained by Attachment Save" Then
                    log.SaveMessage("AttachmentSave", "UndoAttachments", "Undo removing " & attachment.fileName, False)
                    attachment.Delete()
                End If

                attachment = Nothing
            Next itemIndex

            attachmentsProperty = Nothing

            lineNum = 22
            ' A failing save after the attachment deletions is ignored, and processing continues.
            On Error Resume Next
            olItem.Save()
            Err.Clear()
            On Error GoTo localError

            lineNum = 24
            ' Any format other than TEXT, RTF or HTML leaves body and htmlBody empty.
            Select Case formatType
                Case "TEXT"
                    lineNum = 26
                    body = olItem.body
                Case "RTF"
                    lineNum = 28
                    body = olItem.body
                Case "HTML"
                    lineNum = 30
                    body = olItem.HTMLBody
                    htmlBody = olItem.HTMLBody
            End Select

            itemIndex = 1

            lineNum = 32
            linkExists = False
            ' Takes the first two characters of the version. For example, "16.0..." gives "16" and
            ' oldOutlook True. Only "9." sets oldOutlook False.
            version = Strings.Left(m_olApp.Version, 2)
            Dim oldOutlook As Boolean
            If (version = "9.") Then
                oldOutlook = False
            Else
                oldOutlook = True
            End If
            ' CheckForLink receives the body, the position itemIndex starting at 1, the format and
            ' oldOutlook. The urlLink value after each call is used below as the link text and the
            ' file path. The loop ends when CheckForLink returns False.
            Do While AttachmentSave.AttachmentSaveShared.AttachmentSaveExtended.CheckForLink(body, itemIndex, formatType, urlLink, oldOutlook)

                lineNum = 34
                specialLink = AttachmentSave.AttachmentSaveShared.AttachmentSaveExtended.TestAttachmentLink(olItem, urlLink)

                lineNum = 36
                If specialLink Then
                    linkExists = True
                End If


                ' Removes the link with its trailing newline first, then any left without one,
                ' such as a link at the very end. Each Replace removes all occurrences (-1) and
                ' ignores case. Only for version "10" are leading CRLF pairs then stripped one by
                ' one.
                If formatType = "TEXT" Then
                    AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("UndoAttachments", "Erasing url text '" & urlLink & "'")
                    htmlBody = olItem.body
                    htmlBody = Replace(htmlBody, "Attachment saved to <file:///" & urlLink & ">" & vbNewLine, "", 1, -1, CompareMethod.Text)
                    htmlBody = Replace(htmlBody, "Attachment saved to <file:///" & urlLink & ">", "", 1, -1, CompareMethod.Text)

                    If version = "10" Then
                        Do While Strings.Left(htmlBody, 2) = vbNewLine
                            htmlBody = Strings.Right(htmlBody, Len(htmlBody) - 2)
                        Loop
                    End If

                    olItem.body = htmlBody
                    olItem.Save()
                ElseIf formatType = "RTF" Then
                    AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("UndoAttachments", "Erasing url rtf '" & urlLink & "'")
                    ' Version "9." edits the plain body the same way as TEXT. Other versions pass
                    ' the RTF body to EraseString.
                    If version = "9." Then 'we used the default editor in Outlook to insert the url-based file name in the email
                        htmlBody = olItem.body
                        htmlBody = Replace(htmlBody, "Attachment saved to <file:///" & urlLink & ">" & vbNewLine, "", 1, -1, CompareMethod.Text)
                        htmlBody = Replace(htmlBody, "Attachment saved to <file:///" & urlLink & ">", "", 1, -1, CompareMethod.Text)
                        olItem.body = htmlBody
                        olItem.Save()
                    Else 'we used Word to insert the url-based file name in the email
                        htmlBody = olItem.RTFBody
                        htmlBody = AttachmentSave.AttachmentSaveShared.AttachmentSaveExtended.EraseString(htmlBody, "RTF")
                        olItem.RTFBody = htmlBody
                        olItem.Save()
                    End If
                ElseIf formatType = "HTML" Then
                    ' Works on the htmlBody copy read before the loop, so erasures build up across
                    ' links. The item is not saved here; linkExists forces the final save.
                    htmlBody = AttachmentSave.AttachmentSaveShared.AttachmentSaveExtended.EraseString(htmlBody, "HTML")
                    olItem.HTMLBody = htmlBody
                    linkExists = True
                End If

                lineNum = 38
                ' Runs for any state other than Unchecked, including Indeterminate, and only when
                ' urlLink names an existing local file.
                If chkDeleteFile.CheckState <> CheckState.Unchecked Then
                    If System.IO.File.Exists(urlLink) = True Then
                        ElnetoShared.CYSUtil.YSUtil_DeleteToRecycleBin(urlLink)
                    End If
                End If

            Loop

            lineNum = 40
            ' The final save happens only when some link was found to be special or an HTML edit
            ' was made. The attachment count is logged before and after that save.
            If linkExists = True Then
                log.SaveMessage("AttachmentSave", "UndoAttachments", "Raw attachment count before save: " & olItem.Attachments.Count, False)
                olItem.Save()
                log.SaveMessage("AttachmentSave", "UndoAttachments", "Raw attachment count after save: " & olItem.Attachments.Count, False)
            End If

            lineNum = 42
            log.SaveMessage("AttachmentSave", "UndoAttachments", "Undo Complete", False)

        End If

        Exit Function

localError:
        ElnetoShared.CYSUtil.YSUtil_MsgBox("Error occurred.  Last Line Number: " & lineNum & "; Reason: " & Err.Description, , "Undo Save Attachments")

    End Function

    ''' <summary>
    ''' Maps numeric string IDs to each control's caption.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()
        Me.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 109)
        Label1.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 110)
        chkDeleteFile.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 111)
        cmdUndo.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 112)
        Frame1.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 113)
        lblFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 114)
        cmdOK.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 115)
        cmdSingleFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 9)
        cmdMultiFolder.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 7)
        cmdCancel.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 275)
        Frame2.Text = ElnetoShared.CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 124)
    End Sub


    ''' <summary>
    ''' Escape (27) closes the form. KeyChar is written back unchanged, and a zero key code is
    ''' marked handled.
    ''' </summary>
    Private Sub frmUndo_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If KeyAscii = 27 Then
            Me.Close()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Cancel only clears the flag, and the form stays open. The Undo loop stops at its next check,
    ''' after the current item.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        m_keepGoing = False
    End Sub

End Class
