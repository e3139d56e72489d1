Option Strict Off
Option Explicit On

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports ElnetoInterfaceEngine

Partial Public Class UC1
    Inherits UserControl
    Implements IModulePropAPI

#Region "ToolTip Help"

    '*************** beginning of ToolTip Help Code

    Private Sub lblHotkey_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblHotkey.MouseMove
        ' MouseMove fires on every pointer movement over the control, not once on entry, so
        ' HandleMouseMove gets the same name many times in a row while the pointer stays over it.
        ' The name comes from this handler's own field, not from eventSender, so each handler
        ' always sends one fixed string. Any extra control added to its Handles clause would
        ' report this control's name.
        Dim name = lblHotkey.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' A button sends its own name, separate from its label's. The pointer over the caption and the
    ''' pointer over the button can therefore be told apart, and each text needs its own entry under
    ''' that name.
    ''' </summary>
    Private Sub cmdChooseHotkeys_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdChooseHotkeys.MouseMove
        Dim name = cmdChooseHotkeys.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkEnableButton_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkEnableButton.MouseMove
        Dim name = chkEnableButton.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' Option buttons pass Name straight to HandleMouseMove without a local. The value sent is the
    ''' same as in the local-variable form the other handlers use.
    ''' </summary>
    Private Sub optFilteringRuleSaveAll_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveAll.MouseMove
        HandleMouseMove(optFilteringRuleSaveAll.Name)
    End Sub

    Private Sub optFilteringRuleSaveOnly_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveOnly.MouseMove
        HandleMouseMove(optFilteringRuleSaveOnly.Name)
    End Sub

    Private Sub txtSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByFrom.MouseMove
        Dim name = txtSaveByFrom.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByFrom.MouseMove
        Dim name = chkSaveByFrom.Name
        HandleMouseMove(name)
    End Sub

    Private Sub txtSaveByName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByName.MouseMove
        Dim name = txtSaveByName.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSaveByName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByName.MouseMove
        Dim name = chkSaveByName.Name
        HandleMouseMove(name)
    End Sub

    Private Sub txtSaveByAttachmentSize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByAttachmentSize.MouseMove
        Dim name = txtSaveByAttachmentSize.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSaveByAttachmentSize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByAttachmentSize.MouseMove
        Dim name = chkSaveByAttachmentSize.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveBySubject.MouseMove
        Dim name = chkSaveBySubject.Name
        HandleMouseMove(name)
    End Sub

    Private Sub txtSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveBySubject.MouseMove
        Dim name = txtSaveBySubject.Name
        HandleMouseMove(name)
    End Sub

    Private Sub frmFilteringRules_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmFilteringRules.MouseMove
        HandleMouseMove(frmFilteringRules.Name)
    End Sub


    Private Sub frmWhereToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmWhereToSave.MouseMove
        HandleMouseMove(frmWhereToSave.Name)
    End Sub

    Private Sub txtSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveFolder.MouseMove
        Dim name = txtSaveFolder.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cmdSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSaveFolder.MouseMove
        Dim name = cmdSaveFolder.Name
        HandleMouseMove(name)
    End Sub

    Private Sub frameSaveOptions_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frameSaveOptions.MouseMove
        HandleMouseMove(frameSaveOptions.Name)
    End Sub

    Private Sub chkAutomaticRename_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticRename.MouseMove
        Dim name = chkAutomaticRename.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkImitate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkImitate.MouseMove
        Dim name = chkImitate.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkIncludeMailboxName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkIncludeMailboxName.MouseMove
        Dim name = chkIncludeMailboxName.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkPromptToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkPromptToSave.MouseMove
        Dim name = chkPromptToSave.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' The string sent here is the designer default name "Label1". Renaming this label in the
    ''' designer changes the value HandleMouseMove receives, so whatever matches on that name must
    ''' change with it.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        Dim name = Label1.Name
        HandleMouseMove(name)
    End Sub


    Private Sub optPostProcessDelete_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessDelete.MouseMove
        HandleMouseMove(optPostProcessDelete.Name)
    End Sub

    Private Sub optPostProcessMarkAsUnread_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessMarkAsUnread.MouseMove
        HandleMouseMove(optPostProcessMarkAsUnread.Name)
    End Sub

    Private Sub optPostProcessMarkAsRead_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optPostProcessMarkAsRead.MouseMove
        HandleMouseMove(optPostProcessMarkAsRead.Name)
    End Sub

    Private Sub chkExecute_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkExecute.MouseMove
        Dim name = chkExecute.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cboExecuteOn_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboExecuteOn.MouseMove
        Dim name = cboExecuteOn.Name
        HandleMouseMove(name)
    End Sub


    ''' <summary>
    ''' The command-line text box and its browse button (below) each send their own name. Moving the
    ''' pointer from one to the other changes the string passed even though both belong to one
    ''' option.
    ''' </summary>
    Private Sub txtExecuteCommandLine_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtExecuteCommandLine.MouseMove
        Dim name = txtExecuteCommandLine.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cmdExecuteBrowseForProgram_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdExecuteBrowseForProgram.MouseMove
        Dim name = cmdExecuteBrowseForProgram.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' This handler names its parameters sender and e instead of eventSender and eventArgs. Neither
    ''' is read, so only the Handles clause decides when it runs.
    ''' </summary>
    Private Sub txtDOSDestinationPath_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDOSDestinationPath.MouseMove
        Dim name = txtDOSDestinationPath.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' cboDOSCommands is a C1Combo, not a ComboBox. This Handles clause binds only while that
    ''' control's MouseMove keeps the (Object, MouseEventArgs) signature used here.
    ''' </summary>
    Private Sub cboDOSCommands_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboDOSCommands.MouseMove
        Dim name = cboDOSCommands.Name
        HandleMouseMove(name)
    End Sub


    Private Sub chkErrorPrompt_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkErrorPrompt.MouseMove
        Dim name = chkErrorPrompt.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSaveEmailsWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveEmailsWanted.MouseMove
        Dim name = chkSaveEmailsWanted.Name
        HandleMouseMove(name)
    End Sub

    Private Sub frmEmailSettings_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmEmailSettings.MouseMove
        HandleMouseMove(frmEmailSettings.Name)
    End Sub

    Private Sub cboEmailFormats1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboEmailFormats1.MouseMove
        Dim name = cboEmailFormats1.Name
        HandleMouseMove(name)
    End Sub

    Private Sub lblEmailFormats1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEmailFormats1.MouseMove
        Dim name = lblEmailFormats1.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cboEmailFormats2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboEmailFormats2.MouseMove
        Dim name = cboEmailFormats2.Name
        HandleMouseMove(name)
    End Sub


    Private Sub lblEmailFormats2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEmailFormats2.MouseMove
        Dim name = lblEmailFormats2.Name
        HandleMouseMove(name)
    End Sub


    Private Sub chkSaveAttachmentsWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveAttachmentsWanted.MouseMove
        Dim name = chkSaveAttachmentsWanted.Name
        HandleMouseMove(name)
    End Sub

    Private Sub frmAttachmentSettings_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmAttachmentSettings.MouseMove
        HandleMouseMove(frmAttachmentSettings.Name)
    End Sub

    Private Sub chkRemoveAttachment_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkRemoveAttachment.MouseMove
        Dim name = chkRemoveAttachment.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkAddURL_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAddURL.MouseMove
        Dim name = chkAddURL.Name
        HandleMouseMove(name)
    End Sub

    Private Sub lblLinkLocation_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLinkLocation.MouseMove
        Dim name = lblLinkLocation.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cboLinkLocation_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboLinkLocation.MouseMove
        Dim name = cboLinkLocation.Name
        HandleMouseMove(name)
    End Sub


    Private Sub lblLinkLocation2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLinkLocation2.MouseMove
        Dim name = lblLinkLocation2.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkRetainPaperclip_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkRetainPaperclip.MouseMove
        Dim name = chkRetainPaperclip.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkAutomaticReattachWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticReattachWanted.MouseMove
        Dim name = chkAutomaticReattachWanted.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSendRemoveAttachments_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSendRemoveAttachments.MouseMove
        Dim name = chkSendRemoveAttachments.Name
        HandleMouseMove(name)
    End Sub

    Private Sub chkSendDeleteAttachments_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSendDeleteAttachments.MouseMove
        Dim name = chkSendDeleteAttachments.Name
        HandleMouseMove(name)
    End Sub

    Private Sub lblExclusionList_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblExclusionList.MouseMove
        Dim name = lblExclusionList.Name
        HandleMouseMove(name)
    End Sub

    Private Sub txtExclusionList_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtExclusionList.MouseMove
        Dim name = txtExclusionList.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' The string sent here is the designer default name "Label2". Renaming this label in the
    ''' designer changes the value HandleMouseMove receives.
    ''' </summary>
    Private Sub Label2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        Dim name = Label2.Name
        HandleMouseMove(name)
    End Sub

    Private Sub optReadWriteStatusDontChange_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusDontChange.MouseMove
        HandleMouseMove(optReadWriteStatusDontChange.Name)
    End Sub

    Private Sub optReadWriteStatusReadOnly_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusReadOnly.MouseMove
        HandleMouseMove(optReadWriteStatusReadOnly.Name)
    End Sub

    Private Sub optReadWriteStatusReadWrite_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusReadWrite.MouseMove
        HandleMouseMove(optReadWriteStatusReadWrite.Name)
    End Sub

    Private Sub cmdProcessNow2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdProcessNow2.MouseMove
        Dim name = cmdProcessNow2.Name
        HandleMouseMove(name)
    End Sub

    ''' <summary>
    ''' Each label and its button (lblUpdateNow and cmdUpdateNow here, and lblUndo and cmdUndo
    ''' below) send two different names. Renaming either one of a pair changes only that control's
    ''' string.
    ''' </summary>
    Private Sub lblUpdateNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblUpdateNow.MouseMove
        Dim name = lblUpdateNow.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cmdUpdateNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdUpdateNow.MouseMove
        Dim name = cmdUpdateNow.Name
        HandleMouseMove(name)
    End Sub

    Private Sub lblUndo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblUndo.MouseMove
        Dim name = lblUndo.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cmdUndo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdUndo.MouseMove
        Dim name = cmdUndo.Name
        HandleMouseMove(name)
    End Sub

    Private Sub cmdFixNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdFixNow.MouseMove
        Dim name = cmdFixNow.Name
        HandleMouseMove(name)
    End Sub

    '*************** end of ToolTip Help Code


#End Region


End Class
