' Apply saves the options on this control to the application's settings under the "AttachmentSave"
' section and tells the engine's AttachmentSave module when the hotkey or button settings change.
' It does nothing if RefreshErrorState reports an error. The old hotkey and button values are read
' before they are overwritten, so a change can be detected and the message sent after the new
' values are stored. The save folder is expanded, given a trailing slash and, if the user agrees,
' created. A runtime error stops the remaining writes, but settings already written stay saved.
Imports System.Math


Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports ElnetoShared.CYSUtil

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

    Public Sub Apply() Implements ElnetoInterfaceEngine.IModulePropAPI.Apply
        ' Any failure jumps straight to ErrorHandler without resuming, so every setting after the
        ' failing line is left unwritten and m_isDirty keeps its value.
        On Error GoTo ErrorHandler
        Dim Folder As String
        Dim settingValue As String

        Dim response As MsgBoxResult
        Dim Temp As String
        ' check error state
        Dim theEngine As ElnetoInterfaceEngine.IEngineAPI

        Dim originalHotkey As Integer
        Dim originalHotkeyKeystroke As String
        Dim newHotkeyKeystroke As String

        Dim originalEnableButton As Integer

        ' RefreshErrorState fills m_errorState, and any non-empty text means the form has invalid
        ' input, so the method returns before a single setting is written.
        RefreshErrorState()
        If m_errorState <> "" Then
            MsgBox(m_errorState, MsgBoxStyle.OkOnly, "Attachment Save")
            Exit Sub
        End If

        If Me.optFilteringRuleSaveAll.Checked Then
            settingValue = "1"
        Else
            settingValue = "0"
        End If

        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveAllAttachments", settingValue)

        ' Registry - Ctrl-F3 Hotkey
        theEngine = m_host.Engine
        ' The old values must be read before the writes below, because the comparison below needs
        ' the value from before this apply. The stored string is converted to Integer, so a stored
        ' value that is not a number goes to the handler.
        originalHotkey = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "HotkeyEnabled", "0")
        ' When nothing is stored yet, the default is the name of the F3 key, the same text form
        ' that YSUtil_GetHotkeyDisplayText produces.
        originalHotkeyKeystroke = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "HotkeyKeystroke", System.Windows.Forms.Keys.F3.ToString)
        ' store the new information in the registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "HotkeyEnabled", CStr(Me.chkEnableHotkey.CheckState))
        ' The keystroke is stored as display text, the same form as the default read above.
        newHotkeyKeystroke = CYSUtil.YSUtil_GetHotkeyDisplayText(m_hotkeyKeystroke)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "HotkeyKeystroke", newHotkeyKeystroke)
        ' do the work for the Control Panel
        ' check the old value against the new value
        theEngine = m_host.Engine
        ' RefreshHotkey is sent when the enabled state differs from the stored one, or when the
        ' keystroke of an enabled hotkey changed. CheckState gives 0, 1 or 2 (indeterminate).
        If (originalHotkey <> Me.chkEnableHotkey.CheckState) Or (Me.chkEnableHotkey.CheckState = CheckState.Checked And originalHotkeyKeystroke <> newHotkeyKeystroke) Then
            ' The keystroke from before this apply is stored as OldHotkeyKeystroke before
            ' RefreshHotkey is sent.
            Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "OldHotkeyKeystroke", originalHotkeyKeystroke)
            ' Example: stored HotkeyEnabled "1", box still checked, keystroke changed from "F3" to
            ' "F4", so the first test is False and the second is True, and the message is sent. If
            ' the box is unchecked, 1 <> 0 sends it whatever the keystroke is.
            theEngine.YSSendMessageToModule("AttachmentSave", "RefreshHotkey")
        End If

        ' Registry - Button
        originalEnableButton = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "EnableButton", "1")
        ' store the new information in the registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "EnableButton", CStr(Me.chkEnableButton.CheckState))
        ' do the work for the Control Panel
        ' check the old value against the new value
        If (originalEnableButton <> Me.chkEnableButton.CheckState) Then
            ' send messages to the modules
            theEngine.YSSendMessageToModule("AttachmentSave", "RefreshButton")

        End If
        ' The engine reference is released here because the rest of the method sends no more
        ' messages.
        theEngine = Nothing

        ' registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SubjectLineEnabled", CStr(Me.chkSaveBySubject.CheckState))
        ' Filter texts are stored exactly as typed. Only the size and received-date values are
        ' trimmed of surrounding spaces.
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SubjectLine", Me.txtSaveBySubject.Text)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AttachmentNameEnabled", CStr(Me.chkSaveByName.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AttachmentName", Me.txtSaveByName.Text)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "EmailFromEnabled", CStr(Me.chkSaveByFrom.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "EmailFrom", Me.txtSaveByFrom.Text)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AttachmentSizeEnabled", CStr(Me.chkSaveByAttachmentSize.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AttachmentSize", Trim(Me.txtSaveByAttachmentSize.Text))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ReceivedDateEnabled", CStr(Me.chkSaveByReceivedDate.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ReceivedDate", Trim(Me.cboSaveByReceivedDate.Text))
        ' If you are switching FROM OFF TO ON, then warn, otherwise no warning
        If (Me.chkAutomatic.CheckState <> CInt(GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticMode", "0"))) And (Me.chkAutomatic.CheckState = CheckState.Checked) Then
            m_needToWarn = True
        End If
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticMode", CStr(Me.chkAutomatic.CheckState))

        ' expand
        Folder = YSUtil_ExpandEnvironmentStrings(Me.txtSaveFolder.Text)
        ' The check looks at the expanded path. Example: "C:\Saves" becomes "C:\Saves\", while
        ' "C:\Saves/" or "C:\Saves\" is kept as is.
        Temp = Strings.Right(Folder, 1)
        If (Temp = "/" Or Temp = "\") Then
            ' Caller wants Slash at end
            Temp = Folder
        Else
            ' Not in string so add
            Temp = Folder & "\"
        End If
        ' The existence test uses the slash-terminated path. If the user answers No, that path is
        ' still saved below, even though the folder does not exist.
        If (My.Computer.FileSystem.DirectoryExists(Temp) = False) Then
            ' The prompt text and caption come from the language strings, with the path and a
            ' question mark appended to the text.
            response = MsgBox(YSUtil_GetHelpForControl(m_langStrings, "267") & Temp & "?", MsgBoxStyle.YesNo, YSUtil_GetHelpForControl(m_langStrings, "268"))
            If (response = MsgBoxResult.Yes) Then
                ' response is YES so create folders
                Call YSUtil_MakeFullPath(Temp)
            End If
        Else
            ' Caller wants Slash at end
            ' PEG 38 - modify
            Temp = Strings.Right(Folder, 1)
            ' This branch builds the same slash-terminated value from Folder, so Temp ends the
            ' same way whichever branch runs.
            If (Temp = "/" Or Temp = "\") Then
                Temp = Folder
            Else
                Temp = Folder & "\"
            End If
        End If
        ' The text box is given the expanded, slash-terminated form, so the user sees the path
        ' that was actually stored.
        Me.txtSaveFolder.Text = Temp
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SavePath", Temp)

        ' registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "RemoveAttachment", CStr(Me.chkRemoveAttachment.CheckState))
        ' Each CheckState is stored as its number: "0" unchecked, "1" checked, "2" indeterminate.
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ImitateOutlookFolders", CStr(Me.chkImitate.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "IncludeMailboxName", CStr(Me.chkIncludeMailboxName.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ErrorPrompt", CStr(Me.chkErrorPrompt.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AddURL", CStr(Me.chkAddURL.CheckState))

        ' registry
        ' PEG 541
        If (Me.optPostProcessMarkAsRead.Checked = True) Then
            ' PostProcess codes: "0" mark as read, "2" delete, and "1" (move) whenever neither of
            ' those two options is checked.
            settingValue = "0"
        Else
            If (Me.optPostProcessDelete.Checked = True) Then
                settingValue = "2"
            Else
                settingValue = "1" ' move email
            End If
        End If
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "PostProcess", settingValue)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ExecuteWanted", CStr(Me.chkExecute.CheckState))

        ' The combo is stored by SelectedIndex, so "-1" is written when nothing is selected, and
        ' reordering its items changes what a stored index means.
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ExecuteOn", CStr(Me.cboExecuteOn.SelectedIndex))

        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ExecuteCommandLine", Me.txtExecuteCommandLine.Text)

        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSCommand", Me.cboDOSCommands.Text)
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSDestinationPath", Me.txtDOSDestinationPath.Text)
        ' DOSManualOption and DOSSelectedOption are always written as an opposite pair, "1"/"0" or
        ' "0"/"1".
        If Me.optManualCommand.Checked Then
            Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSManualOption", "1")
            Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSSelectedOption", "0")
        Else
            Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSManualOption", "0")
            Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "DOSSelectedOption", "1")
        End If

        ' registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveEmailsWanted", CStr(Me.chkSaveEmailsWanted.CheckState))
        ' Both email format choices are stored by index, not text, like ExecuteOn above.
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveEmailsAs1", CStr(Me.cboEmailFormats1.SelectedIndex))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveEmailsAs2", CStr(Me.cboEmailFormats2.SelectedIndex))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveAttachmentsWanted", CStr(Me.chkSaveAttachmentsWanted.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticRename", CStr(Me.chkAutomaticRename.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "OverwriteWanted", CStr(Me.chkOverwriteWanted.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "RetainPaperclip", CStr(Me.chkRetainPaperclip.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "OptionalRenameWanted", CStr(Me.chkPromptToSave.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ExclusionList", Me.txtExclusionList.Text)

        ' registry
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SendRemoveAttachments", CStr(Me.chkSendRemoveAttachments.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SendDeleteAttachments", CStr(Me.chkSendDeleteAttachments.CheckState))
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticReattachWanted", CStr(Me.chkAutomaticReattachWanted.CheckState))

        ' registry
        If (Me.optReadWriteStatusReadOnly.Checked = True) Then
            ' ReadWrite codes: "1" read-only, "2" read-write, and "0" when neither option is
            ' checked.
            settingValue = "1"
        Else
            If (Me.optReadWriteStatusReadWrite.Checked = True) Then
                settingValue = "2"
            Else
                settingValue = "0"
            End If
        End If
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "ReadWrite", settingValue)
        ' Unlike the other combos, the link location is stored by its text rather than its index.
        Call SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "LinkLocation", Me.cboLinkLocation.Text)

        ' begin PEG 36
        If (m_needToWarn = True) Then
            ' The warning is shown only after every setting is saved. Clearing the flag stops a
            ' later apply from repeating it unless automatic mode is switched on again.
            MsgBox(YSUtil_GetHelpForControl(m_langStrings, "269"), MsgBoxStyle.MsgBoxSetForeground, "Attachment Save")
            m_needToWarn = False
        End If
        ' end PEG 36
        ' clean off the dirty flag
        m_isDirty = False

        ' Leaving here keeps the normal path out of the handler. m_isDirty is cleared only when
        ' every write above has succeeded.
        Exit Sub
ErrorHandler:
        ' The handler only reports Err.Description and returns, so the form stays dirty and can be
        ' applied again.
        Call YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.Apply")

    End Sub


End Class
