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
        HandleMouseMove(lblHotkey.Name)
    End Sub

    ''' <summary>
    ''' A button sends its own name, separate from its label's. The pointer over the caption and the
    ''' pointer over the button can therefore be told apart, and each text needs its own entry under
    ''' that name.
    ''' </summary>
    Private Sub cmdChooseHotkeys_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdChooseHotkeys.MouseMove
        ' While a mouse button is held after pressing this button, the button keeps the mouse
        ' capture. This line can then keep running with the pointer outside the button, and other
        ' controls' handlers stay silent until the button is released.
        HandleMouseMove(cmdChooseHotkeys.Name)
    End Sub

    ''' <summary>
    ''' Handles ties this method to the chkEnableButton field, which must be declared WithEvents.
    ''' Deleting or renaming that control in the designer without changing this clause stops the
    ''' class compiling.
    ''' </summary>
    Private Sub chkEnableButton_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkEnableButton.MouseMove
        ' Name is read each time the event fires, not when the handler is bound. A rename at run
        ' time therefore changes the string sent from the next movement on.
        HandleMouseMove(chkEnableButton.Name)
    End Sub

    ''' <summary>
    ''' eventArgs holds the pointer position and button state but is not read. A drag with a button
    ''' held sends the same string as a plain hover.
    ''' </summary>
    Private Sub optFilteringRuleSaveAll_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveAll.MouseMove
        HandleMouseMove(optFilteringRuleSaveAll.Name)
    End Sub

    ''' <summary>
    ''' This option and optFilteringRuleSaveAll send two different strings. Which of them is
    ''' selected changes neither string.
    ''' </summary>
    Private Sub optFilteringRuleSaveOnly_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleSaveOnly.MouseMove
        HandleMouseMove(optFilteringRuleSaveOnly.Name)
    End Sub

    ''' <summary>
    ''' The typed text is not read here; the handler passes only the control's name. An empty box
    ''' and a filled one send the same string.
    ''' </summary>
    Private Sub txtSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByFrom.MouseMove
        HandleMouseMove(txtSaveByFrom.Name)
    End Sub

    ''' <summary>
    ''' Whether the box is checked does not affect the call. A checked and an unchecked
    ''' chkSaveByFrom send the same name, as chkSaveByName and chkSaveBySubject below also do.
    ''' </summary>
    Private Sub chkSaveByFrom_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByFrom.MouseMove
        HandleMouseMove(chkSaveByFrom.Name)
    End Sub

    ''' <summary>
    ''' txtSaveByName and chkSaveByName differ only in their prefix. A comparison on the part after
    ''' the prefix would treat them as one, while a whole-string comparison keeps them apart.
    ''' </summary>
    Private Sub txtSaveByName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByName.MouseMove
        HandleMouseMove(txtSaveByName.Name)
    End Sub

    Private Sub chkSaveByName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByName.MouseMove
        HandleMouseMove(chkSaveByName.Name)
    End Sub

    Private Sub txtSaveByAttachmentSize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByAttachmentSize.MouseMove
        ' The size typed into this box is never parsed here, so a value that is not a number
        ' cannot make this handler fail.
        HandleMouseMove(txtSaveByAttachmentSize.Name)
    End Sub

    Private Sub chkSaveByAttachmentSize_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByAttachmentSize.MouseMove
        HandleMouseMove(chkSaveByAttachmentSize.Name)
    End Sub

    Private Sub chkSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveBySubject.MouseMove
        HandleMouseMove(chkSaveBySubject.Name)
    End Sub

    Private Sub txtSaveBySubject_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveBySubject.MouseMove
        HandleMouseMove(txtSaveBySubject.Name)
    End Sub

    ''' <summary>
    ''' If controls sit inside frmFilteringRules, each of them raises its own MouseMove. This line
    ''' then runs only while the pointer is over a part of frmFilteringRules that no child covers.
    ''' </summary>
    Private Sub frmFilteringRules_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmFilteringRules.MouseMove
        HandleMouseMove(frmFilteringRules.Name)
    End Sub


    ''' <summary>
    ''' When the pointer moves from a control inside frmWhereToSave onto its free area, the calls
    ''' switch from that control's name straight to "frmWhereToSave".
    ''' </summary>
    Private Sub frmWhereToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmWhereToSave.MouseMove
        HandleMouseMove(frmWhereToSave.Name)
    End Sub

    Private Sub txtSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveFolder.MouseMove
        HandleMouseMove(txtSaveFolder.Name)
    End Sub

    Private Sub cmdSaveFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSaveFolder.MouseMove
        HandleMouseMove(cmdSaveFolder.Name)
    End Sub

    ''' <summary>
    ''' This name starts with "frame" rather than the "frm" of frmFilteringRules and frmWhereToSave.
    ''' Code that sorts these names by prefix must allow for both spellings.
    ''' </summary>
    Private Sub frameSaveOptions_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frameSaveOptions.MouseMove
        HandleMouseMove(frameSaveOptions.Name)
    End Sub

    ''' <summary>
    ''' Like every handler here, this runs on the UI thread and calls HandleMouseMove synchronously.
    ''' Time spent there delays painting and input for the whole control on each pointer movement.
    ''' </summary>
    Private Sub chkAutomaticRename_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticRename.MouseMove
        HandleMouseMove(chkAutomaticRename.Name)
    End Sub

    Private Sub chkImitate_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkImitate.MouseMove
        HandleMouseMove(chkImitate.Name)
    End Sub

    ''' <summary>
    ''' While this check box is disabled it raises no MouseMove, so no string is sent for it until
    ''' it is enabled again. The same holds for every control in this file.
    ''' </summary>
    Private Sub chkIncludeMailboxName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkIncludeMailboxName.MouseMove
        HandleMouseMove(chkIncludeMailboxName.Name)
    End Sub

    Private Sub chkPromptToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkPromptToSave.MouseMove
        HandleMouseMove(chkPromptToSave.Name)
    End Sub

    ''' <summary>
    ''' The string sent here is the designer default name "Label1". Renaming this label in the
    ''' designer changes the value HandleMouseMove receives, so whatever matches on that name must
    ''' change with it.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        HandleMouseMove(Label1.Name)
    End Sub


    ''' <summary>
    ''' The three optPostProcess options send three different names. Nothing here joins them into
    ''' one key for the group.
    ''' </summary>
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
        HandleMouseMove(chkExecute.Name)
    End Sub

    ''' <summary>
    ''' For a combo box this fires over its edit and button area. The selected entry is not read, so
    ''' the choice made in the box does not change the string.
    ''' </summary>
    Private Sub cboExecuteOn_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboExecuteOn.MouseMove
        HandleMouseMove(cboExecuteOn.Name)
    End Sub


    ''' <summary>
    ''' The command-line text box and its browse button (below) each send their own name. Moving the
    ''' pointer from one to the other changes the string passed even though both belong to one
    ''' option.
    ''' </summary>
    Private Sub txtExecuteCommandLine_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtExecuteCommandLine.MouseMove
        HandleMouseMove(txtExecuteCommandLine.Name)
    End Sub

    Private Sub cmdExecuteBrowseForProgram_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdExecuteBrowseForProgram.MouseMove
        HandleMouseMove(cmdExecuteBrowseForProgram.Name)
    End Sub

    ''' <summary>
    ''' This handler names its parameters sender and e instead of eventSender and eventArgs. Neither
    ''' is read, so only the Handles clause decides when it runs.
    ''' </summary>
    Private Sub txtDOSDestinationPath_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDOSDestinationPath.MouseMove
        HandleMouseMove(txtDOSDestinationPath.Name)
    End Sub

    ''' <summary>
    ''' cboDOSCommands is a C1Combo, not a ComboBox. This Handles clause binds only while that
    ''' control's MouseMove keeps the (Object, MouseEventArgs) signature used here.
    ''' </summary>
    Private Sub cboDOSCommands_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboDOSCommands.MouseMove
        HandleMouseMove(cboDOSCommands.Name)
    End Sub


    Private Sub chkErrorPrompt_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkErrorPrompt.MouseMove
        HandleMouseMove(chkErrorPrompt.Name)
    End Sub

    Private Sub chkSaveEmailsWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveEmailsWanted.MouseMove
        HandleMouseMove(chkSaveEmailsWanted.Name)
    End Sub

    ''' <summary>
    ''' As with frmFilteringRules, this runs only over the part of frmEmailSettings that no control
    ''' inside it covers.
    ''' </summary>
    Private Sub frmEmailSettings_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmEmailSettings.MouseMove
        HandleMouseMove(frmEmailSettings.Name)
    End Sub

    ''' <summary>
    ''' cboEmailFormats1 and cboEmailFormats2 send names that differ only in the last character, so
    ''' an entry made for one never serves the other.
    ''' </summary>
    Private Sub cboEmailFormats1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboEmailFormats1.MouseMove
        HandleMouseMove(cboEmailFormats1.Name)
    End Sub

    ''' <summary>
    ''' A label sends its own name even when it sits beside cboEmailFormats1. Pointing at the
    ''' caption and pointing at the combo box give two different strings.
    ''' </summary>
    Private Sub lblEmailFormats1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEmailFormats1.MouseMove
        HandleMouseMove(lblEmailFormats1.Name)
    End Sub

    Private Sub cboEmailFormats2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboEmailFormats2.MouseMove
        HandleMouseMove(cboEmailFormats2.Name)
    End Sub


    Private Sub lblEmailFormats2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblEmailFormats2.MouseMove
        HandleMouseMove(lblEmailFormats2.Name)
    End Sub


    Private Sub chkSaveAttachmentsWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveAttachmentsWanted.MouseMove
        HandleMouseMove(chkSaveAttachmentsWanted.Name)
    End Sub

    Private Sub frmAttachmentSettings_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmAttachmentSettings.MouseMove
        HandleMouseMove(frmAttachmentSettings.Name)
    End Sub

    Private Sub chkRemoveAttachment_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkRemoveAttachment.MouseMove
        HandleMouseMove(chkRemoveAttachment.Name)
    End Sub

    Private Sub chkAddURL_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAddURL.MouseMove
        HandleMouseMove(chkAddURL.Name)
    End Sub

    ''' <summary>
    ''' "lblLinkLocation" is a prefix of "lblLinkLocation2", the name sent by the handler below. A
    ''' prefix or contains test on this name would match both; only a whole-string comparison keeps
    ''' them apart.
    ''' </summary>
    Private Sub lblLinkLocation_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLinkLocation.MouseMove
        HandleMouseMove(lblLinkLocation.Name)
    End Sub

    Private Sub cboLinkLocation_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cboLinkLocation.MouseMove
        HandleMouseMove(cboLinkLocation.Name)
    End Sub


    Private Sub lblLinkLocation2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblLinkLocation2.MouseMove
        HandleMouseMove(lblLinkLocation2.Name)
    End Sub

    Private Sub chkRetainPaperclip_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkRetainPaperclip.MouseMove
        HandleMouseMove(chkRetainPaperclip.Name)
    End Sub

    Private Sub chkAutomaticReattachWanted_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticReattachWanted.MouseMove
        HandleMouseMove(chkAutomaticReattachWanted.Name)
    End Sub

    Private Sub chkSendRemoveAttachments_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSendRemoveAttachments.MouseMove
        HandleMouseMove(chkSendRemoveAttachments.Name)
    End Sub

    Private Sub chkSendDeleteAttachments_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSendDeleteAttachments.MouseMove
        HandleMouseMove(chkSendDeleteAttachments.Name)
    End Sub

    Private Sub lblExclusionList_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblExclusionList.MouseMove
        HandleMouseMove(lblExclusionList.Name)
    End Sub

    Private Sub txtExclusionList_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtExclusionList.MouseMove
        ' The exclusion text itself is never passed; only the box's name reaches HandleMouseMove.
        HandleMouseMove(txtExclusionList.Name)
    End Sub

    ''' <summary>
    ''' The string sent here is the designer default name "Label2". Renaming this label in the
    ''' designer changes the value HandleMouseMove receives.
    ''' </summary>
    Private Sub Label2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove
        HandleMouseMove(Label2.Name)
    End Sub

    ''' <summary>
    ''' Selecting one of these three options and then hovering over another sends the hovered
    ''' option's name, not the selected one's.
    ''' </summary>
    Private Sub optReadWriteStatusDontChange_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusDontChange.MouseMove
        HandleMouseMove(optReadWriteStatusDontChange.Name)
    End Sub

    Private Sub optReadWriteStatusReadOnly_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusReadOnly.MouseMove
        HandleMouseMove(optReadWriteStatusReadOnly.Name)
    End Sub

    Private Sub optReadWriteStatusReadWrite_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optReadWriteStatusReadWrite.MouseMove
        HandleMouseMove(optReadWriteStatusReadWrite.Name)
    End Sub

    ''' <summary>
    ''' The string sent includes the trailing "2" that is part of this control's name.
    ''' </summary>
    Private Sub cmdProcessNow2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdProcessNow2.MouseMove
        HandleMouseMove(cmdProcessNow2.Name)
    End Sub

    ''' <summary>
    ''' Each label and its button (lblUpdateNow and cmdUpdateNow here, and lblUndo and cmdUndo
    ''' below) send two different names. Renaming either one of a pair changes only that control's
    ''' string.
    ''' </summary>
    Private Sub lblUpdateNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblUpdateNow.MouseMove
        HandleMouseMove(lblUpdateNow.Name)
    End Sub

    Private Sub cmdUpdateNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdUpdateNow.MouseMove
        HandleMouseMove(cmdUpdateNow.Name)
    End Sub

    Private Sub lblUndo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblUndo.MouseMove
        HandleMouseMove(lblUndo.Name)
    End Sub

    Private Sub cmdUndo_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdUndo.MouseMove
        HandleMouseMove(cmdUndo.Name)
    End Sub

    ''' <summary>
    ''' Each control is attached by its own handler and Handles clause, and no loop over the form's
    ''' controls attaches them. A new control therefore needs one more handler like this one.
    ''' </summary>
    Private Sub cmdFixNow_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdFixNow.MouseMove
        HandleMouseMove(cmdFixNow.Name)
    End Sub

    '*************** end of ToolTip Help Code


#End Region


End Class
