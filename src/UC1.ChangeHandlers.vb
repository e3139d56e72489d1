' Holds the change handlers for a settings panel. Nearly every control's change event funnels into
' SetDirty, which marks the settings as changed and notifies m_host, but only when m_initializing
' is False, so loading values into the controls does not count as a user edit. Several handlers
' also keep dependent controls consistent: they enable or disable related controls, clear a
' checkbox that no longer applies, or switch filtering to optFilteringRuleSaveOnly when a filter
' criterion is entered. Button handlers open a dialog and write the result back into a control or
' into m_hotkeyKeystroke, with captions taken from m_langStrings by index.
Option Strict Off
Option Explicit On
Imports ElnetoInterfaceEngine
Imports ElnetoShared.CYSUtil
Imports Microsoft.Win32
Imports HookLibrary
Imports System.ComponentModel

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

#Region "Properties"

#End Region

    ''' <summary>
    ''' Marks the settings as changed and tells the host so it can update its status. The
    ''' m_initializing guard stops programmatic filling of controls from counting as an edit.
    ''' RefreshErrorState is outside that guard, so it runs on every call, including during
    ''' initialization. Any runtime error is shown in a message box with Err.Description instead of
    ''' propagating to the control that raised the event.
    ''' </summary>
    Private Sub SetDirty()
        On Error GoTo ErrHandler

        If Not m_initializing Then
            m_isDirty = True
            ' The host is optional here; without one the flag is still set and the error state
            ' still refreshed.
            If Not m_host Is Nothing Then
                m_host.OnStatusChange()
            End If
        End If

        RefreshErrorState()

        Exit Sub
ErrHandler:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.SetDirty")
    End Sub

    ''' <summary>
    ''' VB's relaxed delegate conversion allows a Handles clause on a method with no parameters, so
    ''' the event arguments are simply dropped.
    ''' </summary>
    Private Sub lstFolderName_Change() Handles lstFolderName.TextChanged
        SetDirty()
    End Sub

    Private Sub cboLinkLocation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLinkLocation.TextChanged
        SetDirty()
    End Sub

    ''' <summary>
    ''' Picking a list item can raise both this event and TextChanged, so SetDirty may run twice per
    ''' selection; the flag ends the same, but m_host.OnStatusChange is called each time.
    ''' </summary>
    Private Sub cboLinkLocation_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboLinkLocation.SelectedIndexChanged
        SetDirty()
    End Sub

    Private Sub chkAddURL_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAddURL.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkAutomatic_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutomatic.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkAutomaticReattachWanted_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutomaticReattachWanted.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkAutomaticRename_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAutomaticRename.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkOverwriteWanted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOverwriteWanted.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkEnableButton_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnableButton.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkEnableHotkey_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnableHotkey.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkErrorPrompt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkErrorPrompt.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkExecute_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkExecute.CheckStateChanged
        SetDirty()

        ' Any state other than Unchecked, including Indeterminate, enables the execute-program
        ' controls. Disabling them leaves their values in place.
        If chkExecute.CheckState <> CheckState.Unchecked Then
            cboExecuteOn.Enabled = True
            txtExecuteCommandLine.Enabled = True
            cmdExecuteBrowseForProgram.Enabled = True
            grpExecuteProgramOptions.Enabled = True
        Else
            cboExecuteOn.Enabled = False
            txtExecuteCommandLine.Enabled = False
            cmdExecuteBrowseForProgram.Enabled = False
            grpExecuteProgramOptions.Enabled = False
        End If
    End Sub

    Private Sub cboExecuteOn_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboExecuteOn.TextChanged
        SetDirty()
    End Sub

    Private Sub chkSaveEmailsWanted_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveEmailsWanted.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub cboEmailFormats1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmailFormats1.TextChanged
        SetDirty()
    End Sub

    Private Sub cboEmailFormats2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmailFormats2.TextChanged
        SetDirty()
    End Sub

    Private Sub cboEmailFormats1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmailFormats1.SelectedIndexChanged
        SetDirty()
    End Sub

    Private Sub cboEmailFormats2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboEmailFormats2.SelectedIndexChanged
        SetDirty()
    End Sub

    Private Sub txtExecuteCommandLine_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExecuteCommandLine.TextChanged
        SetDirty()
    End Sub

    Private Sub cboDOSCommands_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDOSCommands.TextChanged
        SetDirty()
    End Sub

    Private Sub txtDOSDestinationPath_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDOSDestinationPath.TextChanged
        SetDirty()
    End Sub

    Private Sub optManualCommand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optManualCommand.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optDOSCommand_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDOSCommand.CheckedChanged
        SetDirty()
    End Sub

    Private Sub chkImitate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkImitate.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkIncludeMailboxName_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeMailboxName.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkPromptToSave_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPromptToSave.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkRemoveAttachment_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRemoveAttachment.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkRetainPaperclip_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRetainPaperclip.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkSaveAttachmentsWanted_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveAttachmentsWanted.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub chkSendRemoveAttachments_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSendRemoveAttachments.CheckStateChanged
        SetDirty()
        ' Deleting attachments is offered only while removing them on send is selected. Unchecking
        ' here forces the delete option off as well, and that assignment raises
        ' chkSendDeleteAttachments_CheckStateChanged, which calls SetDirty again.
        If chkSendRemoveAttachments.CheckState <> CheckState.Unchecked Then
            chkSendDeleteAttachments.Enabled = True
        Else
            chkSendDeleteAttachments.Enabled = False
            chkSendDeleteAttachments.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
    End Sub

    Private Sub chkSendDeleteAttachments_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSendDeleteAttachments.CheckStateChanged
        SetDirty()
    End Sub

    Private Sub cmdChooseHotkeys_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChooseHotkeys.Click
        Dim result As MsgBoxResult
        Dim tmpKeyStroke As HookLibrary.KeyStroke
        ' The current hotkey is copied into a temporary that is passed to the host. Only an Ok
        ' result stores it back and updates the label, so a cancelled dialog leaves
        ' m_hotkeyKeystroke and the dirty flag unchanged.
        tmpKeyStroke = m_hotkeyKeystroke
        result = m_host.ChooseHotkey("AttachmentSave", tmpKeyStroke)
        If result = MsgBoxResult.Ok Then
            m_hotkeyKeystroke = tmpKeyStroke
            lblHotkey.Text = YSUtil_GetHotkeyDisplayText(tmpKeyStroke)
            SetDirty()
        End If
    End Sub

    Private Sub cmdExecuteBrowseForProgram_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecuteBrowseForProgram.Click
        Dim fileName As String = ""
        Dim result As System.Windows.Forms.DialogResult

        ' OpenFileDialog1 is a shared instance, so every property is reset on each use rather than
        ' relying on values left by an earlier browse.
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = "exe"
        OpenFileDialog1.Title = YSUtil_GetHelpForControl(m_langStrings, 182)
        OpenFileDialog1.Filter = YSUtil_GetHelpForControl(m_langStrings, 183)
        OpenFileDialog1.CheckFileExists = True

        result = OpenFileDialog1.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
        End If

        ' The chosen program gets " %1" appended, e.g. picking C:\Tools\view.exe yields
        ' "C:\Tools\view.exe %1". A cancelled dialog leaves fileName empty and the command line
        ' untouched.
        If fileName <> "" Then
            txtExecuteCommandLine.Text = fileName & " %1"
            SetDirty()
        End If
    End Sub

    Private Sub cmdBrowseForDOSCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowseForDOSCommand.Click
        Dim res As String
        ' An empty result means no folder was chosen. Assigning a path raises
        ' txtDOSDestinationPath_TextChanged, which marks the settings dirty, so no explicit
        ' SetDirty call is needed.
        res = YSUtil_ChooseFolder_Display(GetActiveWindow, YSUtil_GetHelpForControl(m_langStrings, 311), True, "")

        If res <> "" Then
            txtDOSDestinationPath.Text = res
        End If
    End Sub

    Private Sub cmdRenameOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRenameOptions.Click
        ' The dialog's result is not examined, and this handler does not call SetDirty.
        Dim tmpForm As New frmRenameOptions

        tmpForm.LangStrings = m_langStrings
        tmpForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fires both when this option becomes checked and when it becomes unchecked.
    ''' eventSender.Checked is resolved late-bound, which Option Strict Off permits.
    ''' </summary>
    Private Sub optFilteringRuleSaveAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleSaveAll.CheckedChanged
        ' if 'save all', clear out all saving options as they will be ignored anyway
        If eventSender.Checked Then
            ' Clearing these boxes raises their CheckStateChanged handlers. Those act only on
            ' Checked, so they do not switch the option back to "save only".
            chkSaveByFrom.CheckState = CheckState.Unchecked
            chkSaveByName.CheckState = CheckState.Unchecked
            chkSaveBySubject.CheckState = CheckState.Unchecked
        Else
            ' When "save all" is turned off, each criterion that still has text is checked again.
            ' Each re-check runs that box's handler, which selects optFilteringRuleSaveOnly and
            ' moves focus to its text box. Attachment size and received date are not restored
            ' here.
            If txtSaveByName.Text <> "" Then
                chkSaveByName.CheckState = CheckState.Checked
            End If
            If txtSaveBySubject.Text <> "" Then
                chkSaveBySubject.CheckState = CheckState.Checked
            End If
            If txtSaveByFrom.Text <> "" Then
                chkSaveByFrom.CheckState = CheckState.Checked
            End If
        End If
        SetDirty()
    End Sub

    Private Sub optPostProcessMarkAsRead_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessMarkAsRead.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optPostProcessMarkAsUnread_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessMarkAsUnread.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optPostProcessDelete_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPostProcessDelete.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optReadWriteStatusDontChange_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optReadWriteStatusDontChange.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optReadWriteStatusReadOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optReadWriteStatusReadOnly.CheckedChanged
        SetDirty()
    End Sub

    Private Sub optReadWriteStatusReadWrite_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optReadWriteStatusReadWrite.CheckedChanged
        SetDirty()
    End Sub

    Private Sub txtExclusionList_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtExclusionList.TextChanged
        SetDirty()
    End Sub

    Private Sub txtSaveByAttachmentSize_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtSaveByAttachmentSize.Validating
        ' The incoming Cancel value is read but then overwritten with False, so only the checks
        ' below decide the outcome.
        Dim cancel As Boolean = eventArgs.Cancel
        Dim attachValue As Double

        'if we are checked, make sure the value entered is a valid
        'filesize
        cancel = False

        ' Nothing is validated while initializing, and blank or whitespace-only text is accepted
        ' without a message.
        If Not m_initializing Then
            If Trim(txtSaveByAttachmentSize.Text) <> "" Then
                If IsNumeric(txtSaveByAttachmentSize.Text) Then
                    ' IsNumeric accepts decimals, and they are rounded as CInt does, e.g. "1.5" becomes 2 and
                    ' "2.5" becomes 2.
                    attachValue = Math.Round(CDbl(txtSaveByAttachmentSize.Text))
                    ' The range test applies to the rounded value, so "0.4" rounds to 0 and is
                    ' rejected, "0.6" rounds to 1 and is accepted, and 999999999 or more is
                    ' rejected.
                    If attachValue > 0 And attachValue < 999999999 Then
                        'let it ride - assume in KB
                        cancel = False
                    Else
                        'not a valid size (too small or big)
                        MsgBox(YSUtil_GetHelpForControl(m_langStrings, 266), MsgBoxStyle.OkOnly, "Attachment Save")
                        cancel = True
                    End If
                Else
                    'not numeric, or otherwise an error
                    MsgBox(YSUtil_GetHelpForControl(m_langStrings, 266), MsgBoxStyle.OkOnly, "Attachment Save")
                    cancel = True
                End If
            End If
        End If
        ' Setting Cancel to True makes WinForms keep focus in the text box until the entry is
        ' valid or cleared.
        eventArgs.Cancel = cancel
    End Sub

    Private Sub txtSaveBySubject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySubject.TextChanged
        ' Entering non-empty text checks the matching box and selects "save only". Clearing the
        ' text does not uncheck the box.
        If Not m_initializing Then
            If txtSaveBySubject.Text <> "" Then
                ' Checking the box raises chkSaveBySubject_CheckStateChanged, which also selects
                ' "save only" and focuses this text box.
                chkSaveBySubject.CheckState = CheckState.Checked
                ' If this unchecks optFilteringRuleSaveAll, that option's handler takes its else
                ' branch and re-checks every box whose text is non-empty.
                optFilteringRuleSaveOnly.Checked = True
            End If
        End If
        SetDirty()
    End Sub

    Private Sub txtSaveByName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByName.TextChanged
        If Not m_initializing Then
            If txtSaveByName.Text <> "" Then
                chkSaveByName.CheckState = CheckState.Checked
                optFilteringRuleSaveOnly.Checked = True
            End If
        End If
        SetDirty()
    End Sub

    Private Sub txtSaveByFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByFrom.TextChanged
        If Not m_initializing Then
            If txtSaveByFrom.Text <> "" Then
                chkSaveByFrom.CheckState = CheckState.Checked
                optFilteringRuleSaveOnly.Checked = True
            End If
        End If
        SetDirty()
    End Sub

    Private Sub txtSaveByAttachmentSize_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByAttachmentSize.TextChanged
        If Not m_initializing Then
            If txtSaveByAttachmentSize.Text <> "" Then
                chkSaveByAttachmentSize.CheckState = CheckState.Checked
                optFilteringRuleSaveOnly.Checked = True
                ' Focus is returned to this box after chkSaveByAttachmentSize_CheckStateChanged
                ' has already focused it, so editing continues here.
                txtSaveByAttachmentSize.Focus()
            End If
        End If
        SetDirty()
    End Sub

    Private Sub chkSaveByFrom_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByFrom.CheckStateChanged
        ' And evaluates both operands. Both are plain property reads, so the result equals a
        ' short-circuit test. Only a change to Checked acts; unchecking leaves the filtering
        ' option as it is.
        If Not m_initializing And chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleSaveOnly.Checked = True
            ' Moving focus to the matching text box lets the user type the criterion straight
            ' after ticking the box.
            txtSaveByFrom.Focus()
        End If
        SetDirty()
    End Sub

    Private Sub chkSaveByName_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByName.CheckStateChanged
        If Not m_initializing And chkSaveByName.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleSaveOnly.Checked = True
            txtSaveByName.Focus()
        End If
        SetDirty()
    End Sub

    Private Sub chkSaveBySubject_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySubject.CheckStateChanged
        If Not m_initializing And chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleSaveOnly.Checked = True
            txtSaveBySubject.Focus()
        End If
        SetDirty()
    End Sub

    Private Sub chkSaveByAttachmentSize_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByAttachmentSize.CheckStateChanged
        If Not m_initializing And chkSaveByAttachmentSize.CheckState = System.Windows.Forms.CheckState.Checked Then
            optFilteringRuleSaveOnly.Checked = True
            txtSaveByAttachmentSize.Focus()
        End If
        SetDirty()
    End Sub

    Private Sub chkSaveByReceivedDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSaveByReceivedDate.CheckedChanged
        If Not m_initializing Then
            ' Unlike the other criteria, this one also enables or disables its combo box, but only
            ' outside initialization. The combo's enabled state during loading is therefore
            ' whatever the control already had.
            If chkSaveByReceivedDate.CheckState = System.Windows.Forms.CheckState.Checked Then
                optFilteringRuleSaveOnly.Checked = True
                cboSaveByReceivedDate.Enabled = True
                ' Focus moves to the date combo so a range can be picked straight away.
                cboSaveByReceivedDate.Focus()
            Else
                cboSaveByReceivedDate.Enabled = False
            End If
        End If
        SetDirty()
    End Sub

    Private Sub txtSaveFolder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveFolder.TextChanged
        SetDirty()
    End Sub

End Class
