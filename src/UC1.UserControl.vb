' Loads the AttachmentSave settings from the application's settings store into the option page's
' controls, and answers the host's queries about this module. LoadValues reads each key with a
' fallback default and turns it into a check state, a radio choice, a list selection or text. It
' refills each choice list before setting its selection. It also rebuilds m_synchronizeFolderList
' from the indexed folder keys, and when m_CheckFolderList is set it checks each folder through
' CAttachmentSave and writes the ids back. SendPropMessage decides "configured" from SavePath
' alone, and RefreshErrorState keeps the first validation message in m_errorState.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports C1.Win.C1Command
Imports System.Windows.Forms.VisualStyles
Imports ElnetoShared
Imports ElnetoInterfaceEngine
Imports AttachmentSave
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.ComponentModel
Imports System.Linq
Imports Microsoft.Office.Interop

Partial Public Class UC1
    Inherits UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

#Region "Routines that need to be filled in"


    ' Initialize all of the values.
    Public Sub LoadValues() Implements ElnetoInterfaceEngine.IModulePropAPI.LoadValues

        ' Loop index for the indexed folder keys, so i also forms the key suffix used for reading
        ' and writing back.
        Dim i As Integer
        Dim nErrBreak As Integer
        ' Any error skips the rest of the load. nErrBreak records the last marker passed so the message
        ' can show how far loading got. Settings between two markers share one number.
        On Error GoTo ErrHandler

        nErrBreak = 3
        ' The stored text is parsed to 0, 1 or 2 and assigned straight to CheckState (Unchecked,
        ' Checked, Indeterminate), which Option Strict Off allows. Text that is not a number
        ' throws, so the error handler skips every later setting.
        chkAutomatic.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AutomaticMode", Default:="0"))

        nErrBreak = 4
        lstFolderName.ColumnHeaders = False
        lstFolderName.ExtendRightColumn = True
        ' The list is emptied before refilling so that calling LoadValues again does not duplicate
        ' entries.
        lstFolderName.ClearItems()
        ' FolderCount is the number of indexed slots to read, so 3 reads FolderName0 to
        ' FolderName2. With 0 the loop does not run and the list and dictionary stay empty.
        Dim nFolderCount As Integer = Integer.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderCount", Default:="0"))
        ' A fresh dictionary replaces any earlier one, so only folders found in this load remain.
        m_synchronizeFolderList = New Dictionary(Of String, CFolder)

        For i = 0 To nFolderCount - 1
            ' "Not Found" marks a missing key. A slot with no name is skipped without renumbering,
            ' which keeps i matching the stored key suffix.
            Dim FolderName As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderName" + i.ToString(), Default:="Not Found")
            If FolderName <> "Not Found" Then
                Dim FolderEntryID As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderEntryId" + i.ToString(), Default:="Not Found")
                Dim FolderStoreId As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderStoreId" + i.ToString(), Default:="Not Found")
                Dim FolderPath As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderFullPath" + i.ToString(), Default:="Not Found")
                ' ********************************************************************************************
                ' We could check FolderEntryID here and have an issue if one or the other, but not both, are found.
                ' ********************************************************************************************
                If FolderEntryID <> "Not Found" Then
                    ' A folder is shown and tracked only when both its name and its entry id are
                    ' stored. A missing store id or path does not drop it.
                    Me.lstFolderName.AddItem(FolderName)
                    Dim newFolderObj As CFolder = New CFolder
                    newFolderObj.Name = FolderName
                    newFolderObj.EntryId = FolderEntryID
                    newFolderObj.StoreId = FolderStoreId
                    ' The check runs only while m_CheckFolderList is True, and the end of
                    ' LoadValues clears it. Folder checking therefore happens on the first load
                    ' after the flag is set.
                    If (m_CheckFolderList = True) Then
                        'check the folder here. if the folder is missing, we will change the option to FolderSelection user option this folder
                        If (FolderPath <> "Not Found") Then 'we have a with this key, if we don't have just update the list
                            Dim blnFolderExist As Boolean = False
                            ' A new CAttachmentSave is made for each folder checked, and the
                            ' host's Outlook application is passed in for the lookup by path.
                            Dim objAttachmentSave As CAttachmentSave = New CAttachmentSave
                            Dim oOutlook As Outlook.Application = m_host.OutlookApplication
                            objAttachmentSave.CheckAndFixFolder(newFolderObj, blnFolderExist, FolderPath, oOutlook)
                            ' When the folder is reported to exist, the ids now held by
                            ' newFolderObj are saved under the same index i. The next load then
                            ' reads them without needing this check.
                            If (blnFolderExist = True) Then
                                SaveSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderEntryId" + i.ToString(), setting:=newFolderObj.EntryId)
                                SaveSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="FolderStoreId" + i.ToString(), setting:=newFolderObj.StoreId)
                            End If
                        End If
                    End If
                    ' The key joins entry id and store id with a colon, for example "A1:S9". A
                    ' missing store id gives "A1:Not Found". Two slots with the same pair make Add
                    ' throw, which ends the load at marker 4.
                    m_synchronizeFolderList.Add(newFolderObj.EntryId + ":" + newFolderObj.StoreId, newFolderObj)
                    ' Only the local reference is cleared. The dictionary still holds the folder
                    ' object.
                    newFolderObj = Nothing
                End If
            End If
        Next i

        nErrBreak = 6
        ' Only "1" selects save all. Anything else selects save only matching.
        Dim SaveAllAttachments As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SaveAllAttachments", Default:="1")
        If SaveAllAttachments = "1" Then
            optFilteringRuleSaveAll.Checked = True
        Else
            optFilteringRuleSaveOnly.Checked = True
        End If

        nErrBreak = 8
        chkSaveBySubject.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SubjectLineEnabled", Default:="0"))
        ' Subject text defaults to "Save Attachment", so the subject filter has a value even
        ' before it is first saved.
        txtSaveBySubject.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SubjectLine", Default:="Save Attachment")

        nErrBreak = 10
        chkSaveByName.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AttachmentNameEnabled", Default:="0"))
        txtSaveByName.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AttachmentName", Default:="")

        nErrBreak = 12
        chkSaveByFrom.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="EmailFromEnabled", Default:="0"))
        txtSaveByFrom.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="EmailFrom", Default:="")

        nErrBreak = 14
        chkSaveByAttachmentSize.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AttachmentSizeEnabled", Default:="0"))
        txtSaveByAttachmentSize.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AttachmentSize", Default:="")

        nErrBreak = 16
        chkSaveByReceivedDate.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ReceivedDateEnabled", Default:="0"))
        ' Only Checked enables the day list. A stored 2 (Indeterminate) leaves it disabled, unlike
        ' the execute fields further down.
        If chkSaveByReceivedDate.CheckState = System.Windows.Forms.CheckState.Checked Then
            cboSaveByReceivedDate.Enabled = True
        Else
            cboSaveByReceivedDate.Enabled = False
        End If
        ' The day choices are rebuilt before the stored value is applied. The default "30" matches
        ' one of them.
        cboSaveByReceivedDate.Items.Clear()
        cboSaveByReceivedDate.Items.Add("7")
        cboSaveByReceivedDate.Items.Add("14")
        cboSaveByReceivedDate.Items.Add("30")
        cboSaveByReceivedDate.Items.Add("60")
        cboSaveByReceivedDate.Items.Add("90")
        cboSaveByReceivedDate.Items.Add("120")
        cboSaveByReceivedDate.Items.Add("180")
        cboSaveByReceivedDate.Items.Add("365")
        cboSaveByReceivedDate.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ReceivedDate", Default:="30")

        'DE1266 Change default location for where saved attachments are stored.
        nErrBreak = 18
        'DNE 3088 - do not create the Saved Attachemnts folder in default mailbox - it is not used anymore.
        Dim strDefaultSaveAttachmentLocation As String = YSUtil_GetUserDefaultFolder() + "Saved Attachments" + System.IO.Path.DirectorySeparatorChar
        ' The default is the user's default folder plus "Saved Attachments" and a trailing
        ' separator. It is used only when no SavePath is stored.
        Dim strSavedAttachmentsLocation As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SavePath", Default:=strDefaultSaveAttachmentLocation)
        ' The stored path may hold environment variables. They are expanded for display, so the
        ' text box shows the resolved path.
        txtSaveFolder.Text = YSUtil_ExpandEnvironmentStrings(strSavedAttachmentsLocation)
        'DE1266 End of chnages

        nErrBreak = 20
        chkRemoveAttachment.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="RemoveAttachment", Default:="1"))

        nErrBreak = 22
        chkRetainPaperclip.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="RetainPaperclip", Default:="1"))

        nErrBreak = 24
        chkAddURL.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AddURL", Default:="1"))

        nErrBreak = 26
        Dim PostProcess As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="PostProcess", Default:="1")
        ' "0" selects mark as read and "2" selects delete. Every other value, including the
        ' default "1", selects mark as unread.
        If PostProcess = "0" Then
            optPostProcessMarkAsRead.Checked = True
        ElseIf PostProcess = "2" Then
            optPostProcessDelete.Checked = True
        Else
            optPostProcessMarkAsUnread.Checked = True
        End If

        ' No new marker is set here, so a failure anywhere from here to the next marker is
        ' reported as 26.
        chkSaveEmailsWanted.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SaveEmailsWanted", Default:="0"))
        ' The six format names come from language strings 184 to 189, and the stored value is an
        ' index into this list. The items must be added before SelectedIndex is set.
        cboEmailFormats1.Items.Clear()
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 184))
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 185))
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 186))
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 187))
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 188))
        cboEmailFormats1.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 189))
        ' The integer default is converted to the string "0" under Option Strict Off. A stored
        ' index outside 0 to 5 throws and ends the load.
        cboEmailFormats1.SelectedIndex = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SaveEmailsAs1", Default:=0))

        cboEmailFormats2.Items.Clear()
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 184))
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 185))
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 186))
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 187))
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 188))
        cboEmailFormats2.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 189))
        ' The default 5 selects the last of the six formats, so the two lists start with different
        ' choices.
        cboEmailFormats2.SelectedIndex = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SaveEmailsAs2", Default:=5))

        ' 'DE 3953, save attachment as
        nErrBreak = 29
        chkSaveAttachmentsWanted.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SaveAttachmentsWanted", Default:="1"))

        ' 20150619
        nErrBreak = 30
        chkImitate.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ImitateOutlookFolders", Default:="1"))

        chkIncludeMailboxName.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="IncludeMailboxName", Default:="1"))


        nErrBreak = 32
        chkAutomaticRename.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AutomaticRename", Default:="1"))

        nErrBreak = 33
        chkOverwriteWanted.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="OverwriteWanted", Default:="0"))

        nErrBreak = 34
        chkErrorPrompt.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ErrorPrompt", Default:="1"))

        nErrBreak = 36
        ' The OptionalRenameWanted key drives the prompt-to-save box.
        chkPromptToSave.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="OptionalRenameWanted", Default:="1"))

        ' "1" means read-only, "2" means read-write, and any other value means don't change.
        Dim ReadWrite As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ReadWrite", Default:="0")
        If ReadWrite = "1" Then
            optReadWriteStatusReadOnly.Checked = True
        ElseIf ReadWrite = "2" Then
            optReadWriteStatusReadWrite.Checked = True
        Else
            optReadWriteStatusDontChange.Checked = True
        End If

        ' The exclusion list is loaded as raw text, with no parsing here.
        txtExclusionList.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ExclusionList", Default:="")

        chkAutomaticReattachWanted.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="AutomaticReattachWanted", Default:="1"))

        ' Three trigger choices come from language strings 190 to 192. The default index 1 below
        ' selects the second one, and it works only because the items are added first.
        cboExecuteOn.Items.Clear()
        cboExecuteOn.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 190))
        cboExecuteOn.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 191))
        cboExecuteOn.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 192))

        chkExecute.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ExecuteWanted", Default:="0"))
        cboExecuteOn.SelectedIndex = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ExecuteOn", Default:=1))
        txtExecuteCommandLine.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="ExecuteCommandLine", Default:="")
        ' Both Checked and Indeterminate enable the command fields.
        If chkExecute.CheckState <> CheckState.Unchecked Then
            cboExecuteOn.Enabled = True
            txtExecuteCommandLine.Enabled = True
            cmdExecuteBrowseForProgram.Enabled = True
        Else
            cboExecuteOn.Enabled = False
            txtExecuteCommandLine.Enabled = False
            cmdExecuteBrowseForProgram.Enabled = False
        End If

        ' DE908 options.
        LoadDOSCommands()
        txtDOSDestinationPath.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="DOSDestinationPath", Default:="")
        ' CInt throws on a stored value that is not numeric. Only 1 selects the DOS command
        ' option, and any other number selects the manual command.
        Dim DOSSelectedOption = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="DOSSelectedOption", Default:="0")
        If (CInt(DOSSelectedOption) = 1) Then
            optDOSCommand.Checked = True
        Else
            optManualCommand.Checked = True
        End If

        ' Hotkey options
        nErrBreak = 40
        chkEnableHotkey.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="HotkeyEnabled", Default:="0"))
        lblHotkey.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="HotkeyKeystroke", Default:=Keys.F3)
        ' The hotkey field is derived from the label text just loaded, so the label and
        ' m_hotkeyKeystroke agree after loading.
        m_hotkeyKeystroke = YSUtil_ConvertToHotkey(lblHotkey.Text)

        nErrBreak = 50
        chkEnableButton.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="EnableButton", Default:="1"))

        chkSendRemoveAttachments.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SendRemoveAttachments", Default:="0"))
        chkSendDeleteAttachments.CheckState = System.Int32.Parse(GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SendDeleteAttachments", Default:="0"))
        ' Delete depends on remove. When remove is Unchecked, delete is forced Unchecked and
        ' disabled, which overrides its stored value. Indeterminate counts as on.
        If chkSendRemoveAttachments.CheckState <> CheckState.Unchecked Then
            chkSendDeleteAttachments.Enabled = True
        Else
            chkSendDeleteAttachments.CheckState = CheckState.Unchecked
            chkSendDeleteAttachments.Enabled = False
        End If

        cboLinkLocation.Items.Clear()
        cboLinkLocation.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 193))
        cboLinkLocation.Items.Add(YSUtil_GetHelpForControl(m_langStrings, 194))
        ' The stored text is applied after the two language entries are added. The default is
        ' "Bottom".
        cboLinkLocation.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="LinkLocation", Default:="Bottom")

        ' These resets, including clearing m_CheckFolderList so folder checking happens once, run
        ' only when the whole load succeeds. The error path leaves both flags and the cursor as
        ' they were.
        m_needToWarn = False
        m_CheckFolderList = False
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub

ErrHandler:
        ' The marker shows how far loading got. For example, a non-numeric SubjectLineEnabled
        ' reports 8, because 8 was the last marker passed.
        YSUtil_MsgBox("Error occurred.  Reason: " + Err.Description + "  LastLineNumber: " + nErrBreak.ToString(), MsgBoxStyle.OkOnly, "AttachmentSave.LoadValues")
    End Sub

    ''' <summary>
    ''' Switches the command list to AddItem mode before adding entries, offers only Copy and Move,
    ''' and then shows the stored DOSCommand (default "Copy").
    ''' </summary>
    Private Sub LoadDOSCommands()

        cboDOSCommands.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        cboDOSCommands.ExtendRightColumn = True
        cboDOSCommands.ClearItems()
        cboDOSCommands.AddItem("Copy")
        cboDOSCommands.AddItem("Move")
        cboDOSCommands.Text = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="DOSCommand", Default:="Copy")
    End Sub

    ''' <summary>
    ''' The reply starts as "ok", so any message not handled below, and "ResetHelpText", return
    ''' "ok".
    ''' </summary>
    Public Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage

        SendPropMessage = "ok"
        If theMessage = "ResetHelpText" Then
            m_lastHotHelp = ""
            Exit Function
        End If
        If theMessage = "ModuleConfiguredCorrectly" Then
            ' Compatibility with older versions.  This way, no data migration is needed.
            Dim theTextString As String = GetSetting(appname:=YSUtil_GetAppTitle, section:="AttachmentSave", Key:="SavePath", Default:="")
            If Trim(theTextString) = "" Then
                SendPropMessage = "no"
            End If
            Exit Function
        End If

    End Function

    ' Verify that all of the fields have allowable values.  This is for circular references, too.
    Private Sub RefreshErrorState()

        ' An empty m_errorState means no problem. The checks run in a fixed order and only the
        ' first failure is kept, so with an empty subject and an empty save folder only the
        ' subject message is reported. Only the Checked state triggers a filter check, so
        ' Indeterminate passes.
        m_errorState = ""
        If chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveBySubject.Text = "" Then
            m_errorState = "You have 'If Subject Contains' checked, but haven't entered any subject text in the edit field to the right"
            'DE9075
        ElseIf chkSaveByName.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByName.Text = "" Then
            m_errorState = "You have 'If Filename Contains' checked, but haven't entered any attachment names in the edit field to the right"
        ElseIf chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByFrom.Text = "" Then
            m_errorState = "You have 'If From: Contains' checked, but haven't entered any name text in the edit field to the right."
        ElseIf chkSaveByAttachmentSize.CheckState = System.Windows.Forms.CheckState.Checked And txtSaveByAttachmentSize.Text = "" Then
            m_errorState = "You have 'If Attachment Size is greater than' checked, but haven't entered any size in the edit field to the right."
            'DE9075
        ElseIf txtSaveFolder.Text = "" Then
            m_errorState = "You must supply a location, on disk, to store the attachments."
        End If
        ' HandleMouseMove is called after m_errorState is final, whether or not a message was set,
        ' so that call sees the current error state.
        HandleMouseMove("")

    End Sub

#End Region


End Class
