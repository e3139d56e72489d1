Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Outlook
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging
Imports ElnetoShared
Imports ElnetoShared.CYSUtil
Imports ElnetoShared.CExtendedMAPIProperties
Imports ElnetoInterfaceEngine
Imports AttachmentSave.AttachmentSaveShared
Imports AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines

Friend Class frmProcessNow
	Inherits System.Windows.Forms.Form
	Private m_olApp As Microsoft.Office.Interop.Outlook.Application
    Private m_engine As IEngineAPI
    Private m_synchronizeFolderList As Dictionary(Of String, CFolder) 'A list of the folders that should be synchronized
    Private Const m_demoLimit As Integer = 10
    Private m_demoCount As Integer
    Private m_keepGoing As Boolean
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
        Set(ByVal Value As Microsoft.Office.Interop.Outlook.Application)
            ' Once m_olApp is set, further assignments are ignored until Exit or FormClosed clears
            ' it.
            If m_olApp Is Nothing Then
                m_olApp = Value
            End If
        End Set
    End Property

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  The user presses the cmdChooseSingleFolder button.
    '               This command tells Outlook to display a folder selector.
    '               Allow the user to select only one folder.
    '               Then, store the selected folder and display it on the user interface.
    '               
    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub cmdSingleFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
        On Error GoTo ErrorHandler
        ' False asks for a single folder. The picker works on m_synchronizeFolderList directly,
        ' and when it returns False the list box is not refreshed.
        If (False = New CExtendedMAPIProperties().PickOutlookFolders(m_olApp, False, m_synchronizeFolderList, "Select the folders to scan for processing", "")) Then
            'Can't find the folder, so exit this function
            Exit Sub
        Else
            LoadIt()
        End If
        Exit Sub
ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, vbOKOnly, "AttachmentSave.Undo.ChooseSingleFolder")
        Err.Clear()
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  The user presses the cmdChooseMultiFoldersdButton.
    '               This command tells Outlook to display a folder selector.
    '               Allow the user to select one or more folder.
    '               Then, store the selected folder and display it on the user interface.
    '               
    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub cmdMultiFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolder.Click
        On Error GoTo ErrorHandler
        ' True allows several folders to be picked; otherwise this matches the single-folder
        ' handler.
        If (False = New CExtendedMAPIProperties().PickOutlookFolders(m_olApp, True, m_synchronizeFolderList, "Select the folders to scan for processing", "")) Then
            'Can't find the folder, so exit this function
            Exit Sub
        Else
            LoadIt()
        End If
        Exit Sub
ErrorHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, vbOKOnly, "AttachmentSave.Undo.ChooseMultiFolder")
        Err.Clear()
    End Sub

    Private Sub LoadIt()

        lstFolderName.ColumnHeaders = False
        lstFolderName.ExtendRightColumn = True
        lstFolderName.ClearItems()
        For Each folder As CFolder In m_synchronizeFolderList.Values
            lstFolderName.AddItem(folder.Name)
        Next
    End Sub

    Private Sub saveIt()
        Dim i As Integer
        ' The count is written first, and entries are numbered 0 to Count-1. Entries from an
        ' earlier, longer list are not removed, so the count is the only bound for reading them
        ' back.
        SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ProcessNowFolderCount", m_synchronizeFolderList.Count)
        i = 0
        For Each folder As CFolder In m_synchronizeFolderList.Values
            SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ProcessNowFolderName" & i, folder.Name)
            SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ProcessNowFolderEntryId" & i, folder.EntryId)
            SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ProcessNowFolderStoreId" & i, folder.StoreId)
            i = i + 1
        Next
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  The user presses the cmdOk button.
    '               Close the form.

    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Only Exit saves the folder selection; closing with Esc or the title bar does not.
        saveIt()
        m_olApp = Nothing
        m_engine = Nothing
        Me.Close()
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  The user presses the cmdProcessNow Command button.
    '               This button checks the selected folders for e-mail to process.

    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub cmdProcessNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProcessNow.Click
        On Error GoTo ErrorHandler
        Dim l_olNS As Microsoft.Office.Interop.Outlook.NameSpace
        Dim l_olFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim l_itmItems As Microsoft.Office.Interop.Outlook.Items
        Dim l_olItem As Object
        Dim l_intSaveAll As Integer
        Dim l_intPostProcess As Integer
        Dim l_intErrorPrompt As Integer
        Dim l_intAddURL As Integer
        Dim l_intRemoveAttachment As Integer
        Dim l_intReadWriteChange As Integer
        Dim l_strSavePath As String
        Dim l_intAutoRename As Integer
        Dim l_folderName As String
        Dim l_folderEntryId As String
        Dim l_folderStoreId As String
        Dim l_intImitateOutlookFolders As Integer
        Dim l_intIncludeMailboxName As Integer
        Dim l_intCount As Integer
        Dim l_strRootSavePath As String
        Dim l_intLastLineNo As Integer
        Dim l_bProcessingSentItems As Boolean
        Dim demoMode As Boolean
        Dim l_strFolderPath As String

        ' The engine is told the module is busy; labelExit and ErrorHandler report it Ready again.
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Busy")

        l_strRootSavePath = ""

        ' l_intLastLineNo is a breadcrumb that ErrorHandler shows to tell which step failed. The
        ' values are markers, not source line numbers.
        l_intLastLineNo = 2
        If m_olApp Is Nothing Then
            l_intLastLineNo = 3
            m_olApp = New Microsoft.Office.Interop.Outlook.Application
        End If

        ' If earlier runs on this form already used up the trial limit, nothing is processed, and
        ' labelExit still reports the module as Ready.
        If m_engine.YSSendMessageToModule("engine", "isInDemo") = "yes" Then
            demoMode = True
            If m_demoCount >= m_demoLimit Then
                MsgBox(YSUtil_GetHelpForControl(m_langStrings, 282) & "Attachment Save" & YSUtil_GetHelpForControl(m_langStrings, 283) & m_demoLimit & YSUtil_GetHelpForControl(m_langStrings, 284), MsgBoxStyle.OkOnly, YSUtil_GetHelpForControl(m_langStrings, 285))
                GoTo labelExit
            End If
        End If
        ' Reset on every run so a cancel from an earlier run does not stop this one. Process Now
        ' and Exit stay disabled until the run ends, so neither can act in the middle of it.
        m_keepGoing = True
        cmdCancel.Enabled = True
        cmdProcessNow.Enabled = False
        cmdOK.Enabled = False
        l_olNS = m_olApp.GetNamespace("MAPI")
        l_intLastLineNo = 6
        ' GetSetting returns a string, and assigning it to an Integer converts it. A stored value
        ' that is not a number raises an error handled by ErrorHandler.
        l_intSaveAll = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveAllAttachments", "1")

        l_intLastLineNo = 8
        l_intPostProcess = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "PostProcess", 1)

        l_intLastLineNo = 10
        l_intRemoveAttachment = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "RemoveAttachment", "0")

        l_intLastLineNo = 11
        l_intImitateOutlookFolders = CInt(GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "ImitateOutlookFolders", "0"))
        l_intIncludeMailboxName = CInt(GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "IncludeMailboxName", "0"))

        l_intLastLineNo = 12
        l_intErrorPrompt = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "ErrorPrompt", "0")

        l_intLastLineNo = 16
        l_intAddURL = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "AddURL", "0")

        l_intLastLineNo = 18
        l_strSavePath = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "SavePath", YSUtil_GetUserDefaultFolder(False) & "Saved Attachments\")

        l_intLastLineNo = 20
        l_intAutoRename = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticRename", "1")
        l_intReadWriteChange = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "ReadWrite", "0")

        WriteToLog("AttachmentSaveButton", "Save All Attachments: " & l_intSaveAll)
        WriteToLog("AttachmentSaveButton", "Post Pocessing (read, unread, delete): " & l_intPostProcess)
        WriteToLog("AttachmentSaveButton", "Remove Attachment After Processing: " & l_intRemoveAttachment)
        WriteToLog("AttachmentSaveButton", "Mimic Outlook Folders: " & l_intImitateOutlookFolders)
        WriteToLog("AttachmentSaveButton", "Include Mailbox Name: " & l_intIncludeMailboxName)
        WriteToLog("AttachmentSaveButton", "Display Prompt: " & l_intErrorPrompt)
        WriteToLog("AttachmentSaveButton", "Add URL: " & l_intAddURL)
        WriteToLog("AttachmentSaveButton", "Root Save Path: " & l_strRootSavePath)
        WriteToLog("AttachmentSaveButton", "Read write change (none, ro, rw): " & l_intReadWriteChange)
        WriteToLog("AttachmentSaveButton", "Automatic Rename: " & l_intAutoRename)

        l_intCount = m_synchronizeFolderList.Count

        l_intLastLineNo = 24
        If l_intCount = 0 Then
            MsgBox(YSUtil_GetHelpForControl(m_langStrings, 276), MsgBoxStyle.OkOnly, "Attachment Save")
            GoTo labelExit
        End If

        l_intLastLineNo = 26
        l_olNS = m_olApp.GetNamespace("MAPI")

        For Each folder As CFolder In m_synchronizeFolderList.Values
            l_folderName = folder.Name
            l_folderEntryId = folder.EntryId
            l_folderStoreId = folder.StoreId

            'We want to ignore any errors that may occur in getting the folder not found, so use inline error trapping
            'after a folder not found error occurs, set err.clear to clear out the error.
            l_intLastLineNo = 28
            On Error Resume Next
            ' Under On Error Resume Next a failing GetFolderFromID leaves l_olFolder unchanged,
            ' so the Is Nothing test relies on it being Nothing when each pass starts. The reset
            ' at the end of each processed folder provides that.
            l_olFolder = l_olNS.GetFolderFromID(l_folderEntryId)
            If l_olFolder Is Nothing Then 'Couldnt get it, try the store ID
                If l_folderStoreId <> "" Then
                    l_olFolder = l_olNS.GetFolderFromID(l_folderEntryId, l_folderStoreId)
                End If
                If l_olFolder Is Nothing Then
                    'it is too common to display a msgbox for unattended processing
                    WriteToLog("ProcessNow", "Could not find folder " & l_folderName & ".  Skipping it...")
                End If
            End If
            ' Clears the lookup error before trapping switches back to ErrorHandler, so a missing
            ' folder is only logged and skipped.
            Err.Clear()

            On Error GoTo ErrorHandler
            l_intLastLineNo = 30
            If Not l_olFolder Is Nothing Then
                If l_intImitateOutlookFolders Then
                    Dim subFolderPathStart As Integer
                    l_intLastLineNo = 322
                    l_strFolderPath = l_olFolder.FolderPath

                    l_intLastLineNo = 324
                    If l_strFolderPath <> "" Then
                        If l_intIncludeMailboxName = 0 Then
                            ' Drops the mailbox segment. For "\\Box\Inbox\Projects" the first
                            ' separator at or after index 3 is at index 5, leaving
                            ' "\Inbox\Projects". With no later separator the path is kept whole.
                            If l_strFolderPath.StartsWith("\\") Then
                                subFolderPathStart = l_strFolderPath.IndexOf("\"c, 3)
                                If subFolderPathStart <> -1 Then
                                    l_strFolderPath = l_strFolderPath.Substring(subFolderPathStart)
                                End If
                            End If
                        End If
                        l_strFolderPath = MakeValidPath(l_strFolderPath, "-")
                        ' l_strSavePath is expected to end with "\", as the default does. A
                        ' doubled separator, as in "C:\Saved\" & "\Inbox", is collapsed just
                        ' below.
                        l_strRootSavePath = l_strSavePath & l_strFolderPath & "\"
                    Else
                        l_intLastLineNo = 326
                        ' With no FolderPath, the folder's display name becomes the directory
                        ' without passing through MakeValidPath.
                        l_strRootSavePath = l_strSavePath & l_olFolder.Name & "\"
                    End If

                    Dim isUncPath As Boolean = False
                    ' The Replace below collapses every "\\", which would turn a UNC save path
                    ' such as "\\server\share\\Inbox\" into "\server\share\Inbox\". One backslash
                    ' is put back in front to restore "\\server\share\Inbox\".
                    If l_strRootSavePath.StartsWith("\\") Then
                        isUncPath = True
                    End If
                    l_strRootSavePath = l_strRootSavePath.Replace("\\", "\")
                    If isUncPath Then
                        l_strRootSavePath = "\" & l_strRootSavePath
                    End If

                    l_intLastLineNo = 328
                    'Root directory must contain root folder name, so append this to l_strRootSavePath
                    WriteToLog("ProcessNow", "Include Mailbox Name Path: " & l_strRootSavePath)

                    'Make sure this root save path (with directory structure) actually exists
                    YSUtil_MakeFullPath(l_strRootSavePath)
                Else
                    'Root directory does not contain root folder name or directory structure
                    l_strRootSavePath = l_strSavePath
                End If

                l_intLastLineNo = 34
                l_itmItems = l_olFolder.Items

                l_intLastLineNo = 35
                ProgressBar1.Minimum = 1

                l_intLastLineNo = 36
                ' Value starts at 1 and counts items, so Maximum follows the item count, with 2 as
                ' the floor for folders holding 0 or 1 items. A Value beyond Maximum raises an
                ' error, which ends the run through ErrorHandler.
                If l_itmItems.Count <= 1 Then
                    ProgressBar1.Maximum = 2
                Else
                    ProgressBar1.Maximum = l_itmItems.Count
                End If

                Dim l_loopCount As Integer = 1
                lblFolder.Text = l_olFolder.Name
                System.Windows.Forms.Application.DoEvents()
                l_bProcessingSentItems = False
                ' Only a folder whose display name is exactly "Sent Items" is treated as sent
                ' mail.
                If l_olFolder.Name = "Sent Items" Then
                    l_bProcessingSentItems = True
                End If
                WriteToLog("ProcessNow", "Folder Name: " & l_olFolder.Name)
                WriteToLog("ProcessNow", "Processing Sent Items: " & l_bProcessingSentItems)
                l_intLastLineNo = 37
                ' Walks the items from last to first; the loop ends when GetPrevious returns
                ' Nothing.
                l_olItem = l_itmItems.GetLast()

                Dim iLastAttachedCount As Integer
                l_intLastLineNo = 38
                Do While Not l_olItem Is Nothing
                    l_intLastLineNo = 39
                    ProgressBar1.Value = l_loopCount
                    l_intLastLineNo = 40
                    ' StorageItem entries are passed over but still advance the progress count.
                    If OutlookTypeName(l_olItem) <> "StorageItem" Then
                        'Call the function that checks for attachments and saves them.
                        iLastAttachedCount = CheckForAttachments(l_olItem, l_intSaveAll, l_intPostProcess, l_intErrorPrompt, l_intAddURL, l_intRemoveAttachment, l_intReadWriteChange _
                             , l_strRootSavePath, l_bProcessingSentItems)
                        ' In trial mode only messages for which CheckForAttachments returns 1
                        ' count toward the limit. m_demoCount is a field, so the count carries
                        ' over between runs of this form. Reaching the limit jumps to labelExit
                        ' without the completion message.
                        If demoMode = True Then
                            If iLastAttachedCount = 1 Then
                                m_demoCount += 1
                                If m_demoCount >= m_demoLimit Then
                                    MsgBox(YSUtil_GetHelpForControl(m_langStrings, 282) & "Attachment Save" & YSUtil_GetHelpForControl(m_langStrings, 283) & m_demoLimit & YSUtil_GetHelpForControl(m_langStrings, 284), MsgBoxStyle.OkOnly, YSUtil_GetHelpForControl(m_langStrings, 285))
                                    GoTo labelExit
                                End If
                            End If
                        End If
                    End If

                    'Just to give the user a break have the program do other events while reading the email.
                    System.Windows.Forms.Application.DoEvents()

                    l_olItem = Nothing
                    l_intLastLineNo = 42
                    l_olItem = l_itmItems.GetPrevious()
                    l_intLastLineNo = 44
                    ' Exit For inside this Do loop also leaves the enclosing For Each. A cancel
                    ' therefore takes effect after the current item, skips the per-folder cleanup
                    ' and still ends with the Done label and the completion message.
                    l_loopCount = l_loopCount + 1
                    'See if the user has pressed the cancel button

                    If Not m_keepGoing Then Exit For
                Loop

                l_intLastLineNo = 46
                l_itmItems = Nothing
                l_olFolder = Nothing
            End If

            If Not m_keepGoing Then Exit For
        Next folder


        lblFolder.Text = "Done"
        System.Windows.Forms.Application.DoEvents()
        MsgBox("Processing complete", vbOKOnly, "Attachment Save Processing Status")

labelExit:

        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")

        cmdCancel.Enabled = False
        cmdProcessNow.Enabled = True
        cmdOK.Enabled = True
        l_olNS = Nothing
        l_olItem = Nothing
        l_itmItems = Nothing

        Exit Sub
ErrorHandler:
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
        YSUtil_MsgBox("Error occurred.  LastLineNumber: " & CStr(l_intLastLineNo) & ";  Reason: " & Err.Description, vbOKOnly, "ProcessNow")
        cmdCancel.Enabled = False
        cmdProcessNow.Enabled = True
        cmdOK.Enabled = True
    End Sub

    ' change strings to be allowable as directory
    Private Function MakeValidPath(ByRef newDir As String, Optional ByRef replacementChar As String = "-") As String
        On Error Resume Next
        Dim invalidChars As String
        Dim invalidChar As Char
        Dim i As Integer
        Dim includeColon As Boolean
        Dim validDir As String

        validDir = newDir
        includeColon = False
        If Mid(newDir, 2, 1) = ":" Then includeColon = True
        invalidChars = "#/:*?<>|" & Chr(34) 'Chr(34) is a double-quote character
        For i = 1 To Len(invalidChars)
            validDir = Replace(validDir, Mid(invalidChars, i, 1), replacementChar)
        Next i

        For Each invalidChar In Path.GetInvalidPathChars()
            validDir = Replace(validDir, invalidChar, replacementChar)
        Next
        ' Pairs of backslashes collapse to one, so a leading "\\" from a mailbox FolderPath
        ' becomes "\".
        validDir = validDir.Replace("\\", "\")

        If includeColon = True Then
            Mid(validDir, 2, 1) = ":"
        End If

        Return validDir

    End Function

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  Use folder.FolderPath if Outlook 2000 or higher.
    '               Use folder.Name if Outlook 97 or lower.
    '               Also, Outlook 97 or lower does not return \ as a folder separator.
    '               Therefore create your own by making a recursive call to every folder.Parent
    '               until you reach the root folder tree.
    '               
    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Function FolderPath(ByRef olFolderItem As Object) As String
        'error trapping
        On Error GoTo ErrorHandler
        FolderPath = ""


        If olFolderItem.Class = OlObjectClass.olFolder Then
            If VB.Left(m_olApp.Version, 1) = "1" Then
                FolderPath = olFolderItem.FolderPath
                While VB.Left(FolderPath, 1) = "\"
                    FolderPath = VB.Right(FolderPath, Len(FolderPath) - 1)
                End While
            Else
                If olFolderItem.Parent.Class = OlObjectClass.olFolder Then
                    FolderPath = FolderPath(olFolderItem.Parent) & "\" & YSUtil_NormalizePath(olFolderItem.Name, "-")
                Else
                    FolderPath = YSUtil_NormalizePath(olFolderItem.Name, "-")
                End If
            End If
        End If
        Exit Function
ErrorHandler:
        Exit Function

    End Function
    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  Call SetControlsWithLocalStrings to replace Resource file key.
    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++


    Private Sub frmProcessNow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        YSUtil_SetTheme(Me)
        YSUtil_LoadLanguageStrings(m_langStrings, "AttachmentSave")
        SetControlsWithLocalStrings()
        lstFolderName.ClearItems()
        ' The selection always starts empty here. The button handlers use this dictionary without
        ' a Nothing check, so it must exist before they run.
        m_synchronizeFolderList = New Dictionary(Of String, CFolder)
        cmdCancel.Enabled = False
    End Sub

    '++++++++++++++++++++++++++++++++++++++++++++++++++
    ' DESCRIPTION:  Set all form level object to Nothing.
    ' PARAMETERS:   Sender 
    '               EA Structure            
    '++++++++++++++++++++++++++++++++++++++++++++++++++

    Private Sub frmProcessNow_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing m_olApp lets the OutlookApplication setter accept a new value if this instance
        ' is shown again.
        m_synchronizeFolderList = Nothing
        m_olApp = Nothing
        m_engine = Nothing
        m_langStrings = Nothing
    End Sub

    Private Sub SetControlsWithLocalStrings()
        Me.Text = YSUtil_GetHelpForControl(m_langStrings, 100)
        Label1.Text = YSUtil_GetHelpForControl(m_langStrings, 101)
        Frame2.Text = YSUtil_GetHelpForControl(m_langStrings, 102)
        lblDetails.Text = YSUtil_GetHelpForControl(m_langStrings, 103)
        cmdProcessNow.Text = YSUtil_GetHelpForControl(m_langStrings, 104)
        Label3.Text = YSUtil_GetHelpForControl(m_langStrings, 105)
        Frame1.Text = YSUtil_GetHelpForControl(m_langStrings, 106)
        lblFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 107)
        cmdOK.Text = YSUtil_GetHelpForControl(m_langStrings, 108)
        cmdSingleFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 9)
        cmdMultiFolder.Text = YSUtil_GetHelpForControl(m_langStrings, 7)
        cmdCancel.Text = YSUtil_GetHelpForControl(m_langStrings, 275)
    End Sub

    Private Sub frmProcessNow_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' KeyPreview is set on the form, so Esc (27) closes it from any control, without saving
        ' the folder selection; like Exit, not while a run is going on.
        If KeyAscii = 27 And cmdOK.Enabled Then
            Me.Close()
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only sets a flag; the running loop stops after the item it is on.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        m_keepGoing = False
    End Sub
End Class
