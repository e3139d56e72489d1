' Maps the option controls on the UC1 user control to help strings and sends mouse movement over
' them to HandleMouseMove. LoadHelpText rebuilds the m_helpTexts dictionary keyed by control Name.
' Most texts come from m_langStrings through YSUtil_GetHelpForControl by string ID. The MouseMove
' handlers pass that same Name string, so their keys match the ones stored here. A failure while
' loading stops the fill part way and shows the last progress marker in a message box.
#Region "Imports"
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Collections.Generic

Imports Microsoft.Office.Interop

Imports ElnetoShared.CYSUtil

#End Region 'Imports

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills m_helpTexts one option group at a time, raising lCurrentLine before each group so that
    ''' an error can be traced to the group being added.
    ''' </summary>
    Private Sub LoadHelpText()
        ' Any exception jumps to the handler below, such as Add meeting a control Name already
        ' stored or the help lookup failing. Entries already added stay in the dictionary and the
        ' rest are skipped.
        On Error GoTo SetupHelpText_Error

        ' lCurrentLine holds a group marker, not a position in the source. For example, an error
        ' while adding txtSaveByFrom reports 60, the marker set before the filtering-rules group.
        Dim lCurrentLine As Integer = 2
        ' A new instance discards any texts from an earlier call. Because Dictionary.Add throws on
        ' a key already present, reloading into the old dictionary would fail at the first entry.
        m_helpTexts = New Generic.Dictionary(Of String, String)

        lCurrentLine = 40

        'save options
        m_helpTexts.Add(Me.frmWhenToSave.Name, YSUtil_GetHelpForControl(m_langStrings, "195"))
        ' The text for chkAutomatic is built from two looked-up pieces with the fixed text
        ' "Attachment Save" placed between them.
        m_helpTexts.Add(Me.chkAutomatic.Name, YSUtil_GetHelpForControl(m_langStrings, "196") & "Attachment Save" & YSUtil_GetHelpForControl(m_langStrings, "197"))
        m_helpTexts.Add(Me.lstFolderName.Name, YSUtil_GetHelpForControl(m_langStrings, "198"))
        m_helpTexts.Add(Me.cmdMultiFolders.Name, YSUtil_GetHelpForControl(m_langStrings, "6"))
        m_helpTexts.Add(Me.cmdSingleFolder.Name, YSUtil_GetHelpForControl(m_langStrings, "8"))
        lCurrentLine = 42
        m_helpTexts.Add(Me.lblManual.Name, YSUtil_GetHelpForControl(m_langStrings, "199"))
        ' chkEnableHotkey reuses ID 199, so it gets the same text as lblManual.
        m_helpTexts.Add(Me.chkEnableHotkey.Name, YSUtil_GetHelpForControl(m_langStrings, "199"))
        m_helpTexts.Add(Me.lblHotkey.Name, YSUtil_GetHelpForControl(m_langStrings, "14"))
        m_helpTexts.Add(Me.cmdChooseHotkeys.Name, YSUtil_GetHelpForControl(m_langStrings, "16"))
        lCurrentLine = 44
        m_helpTexts.Add(Me.chkEnableButton.Name, YSUtil_GetHelpForControl(m_langStrings, "200"))

        lCurrentLine = 60
        m_helpTexts.Add(Me.frmFilteringRules.Name, YSUtil_GetHelpForControl(m_langStrings, "201"))
        m_helpTexts.Add(Me.optFilteringRuleSaveAll.Name, YSUtil_GetHelpForControl(m_langStrings, "202"))
        m_helpTexts.Add(Me.optFilteringRuleSaveOnly.Name, YSUtil_GetHelpForControl(m_langStrings, "203"))
        m_helpTexts.Add(Me.txtSaveByFrom.Name, YSUtil_GetHelpForControl(m_langStrings, "204"))
        m_helpTexts.Add(Me.chkSaveByFrom.Name, YSUtil_GetHelpForControl(m_langStrings, "205"))
        m_helpTexts.Add(Me.txtSaveByName.Name, YSUtil_GetHelpForControl(m_langStrings, "30"))
        m_helpTexts.Add(Me.chkSaveByName.Name, YSUtil_GetHelpForControl(m_langStrings, "31"))
        m_helpTexts.Add(Me.txtSaveBySubject.Name, YSUtil_GetHelpForControl(m_langStrings, "206"))
        m_helpTexts.Add(Me.chkSaveBySubject.Name, YSUtil_GetHelpForControl(m_langStrings, "207"))
        m_helpTexts.Add(Me.txtSaveByAttachmentSize.Name, YSUtil_GetHelpForControl(m_langStrings, "208"))
        m_helpTexts.Add(Me.chkSaveByAttachmentSize.Name, YSUtil_GetHelpForControl(m_langStrings, "209"))

        lCurrentLine = 80
        m_helpTexts.Add(Me.frmWhereToSave.Name, YSUtil_GetHelpForControl(m_langStrings, "210"))
        m_helpTexts.Add(Me.txtSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, "211"))
        m_helpTexts.Add(Me.cmdSaveFolder.Name, YSUtil_GetHelpForControl(m_langStrings, "212"))

        lCurrentLine = 90
        ' ID 42 is used again for frmEmailSettings below. The keys still differ because the
        ' control Names differ, so the reuse does not trip Add.
        m_helpTexts.Add(Me.frameSaveOptions.Name, YSUtil_GetHelpForControl(m_langStrings, "42"))
        m_helpTexts.Add(Me.chkAutomaticRename.Name, YSUtil_GetHelpForControl(m_langStrings, "213"))
        m_helpTexts.Add(Me.chkImitate.Name, YSUtil_GetHelpForControl(m_langStrings, "214"))
        ' This entry is a fixed English string that bypasses m_langStrings, so it stays the same
        ' whatever language table is loaded.
        m_helpTexts.Add(Me.chkIncludeMailboxName.Name, "Choose this option to include the mailbox name in the folder path")
        m_helpTexts.Add(Me.chkPromptToSave.Name, YSUtil_GetHelpForControl(m_langStrings, "215"))

        lCurrentLine = 100
        m_helpTexts.Add(Me.Label1.Name, YSUtil_GetHelpForControl(m_langStrings, "50"))
        m_helpTexts.Add(Me.optPostProcessMarkAsRead.Name, YSUtil_GetHelpForControl(m_langStrings, "52"))
        m_helpTexts.Add(Me.optPostProcessMarkAsUnread.Name, YSUtil_GetHelpForControl(m_langStrings, "54"))
        m_helpTexts.Add(Me.optPostProcessDelete.Name, YSUtil_GetHelpForControl(m_langStrings, "216"))

        lCurrentLine = 120
        m_helpTexts.Add(Me.chkExecute.Name, YSUtil_GetHelpForControl(m_langStrings, "217"))
        m_helpTexts.Add(Me.cboExecuteOn.Name, YSUtil_GetHelpForControl(m_langStrings, "218"))
        m_helpTexts.Add(Me.txtExecuteCommandLine.Name, YSUtil_GetHelpForControl(m_langStrings, "219"))
        m_helpTexts.Add(Me.cmdExecuteBrowseForProgram.Name, YSUtil_GetHelpForControl(m_langStrings, "220"))

        lCurrentLine = 130
        m_helpTexts.Add(Me.chkErrorPrompt.Name, YSUtil_GetHelpForControl(m_langStrings, "60"))
        ' The DOS path and command entries fall under marker 130 together with chkErrorPrompt, so
        ' a failure in any of the three reports 130.
        m_helpTexts.Add(Me.txtDOSDestinationPath.Name, YSUtil_GetHelpForControl(m_langStrings, "309"))
        m_helpTexts.Add(Me.cboDOSCommands.Name, YSUtil_GetHelpForControl(m_langStrings, "310"))

        lCurrentLine = 140
        m_helpTexts.Add(Me.chkSaveEmailsWanted.Name, YSUtil_GetHelpForControl(m_langStrings, "221"))
        m_helpTexts.Add(Me.frmEmailSettings.Name, YSUtil_GetHelpForControl(m_langStrings, "42"))
        m_helpTexts.Add(Me.cboEmailFormats1.Name, YSUtil_GetHelpForControl(m_langStrings, "222"))
        ' Each label uses the same ID as its combo box, so hovering over either one gives the same
        ' text.
        m_helpTexts.Add(Me.lblEmailFormats1.Name, YSUtil_GetHelpForControl(m_langStrings, "222"))
        m_helpTexts.Add(Me.cboEmailFormats2.Name, YSUtil_GetHelpForControl(m_langStrings, "223"))
        m_helpTexts.Add(Me.lblEmailFormats2.Name, YSUtil_GetHelpForControl(m_langStrings, "223"))

        lCurrentLine = 150
        m_helpTexts.Add(Me.chkSaveAttachmentsWanted.Name, YSUtil_GetHelpForControl(m_langStrings, "224"))
        m_helpTexts.Add(Me.frmAttachmentSettings.Name, YSUtil_GetHelpForControl(m_langStrings, "58"))
        m_helpTexts.Add(Me.chkRemoveAttachment.Name, YSUtil_GetHelpForControl(m_langStrings, "225"))
        m_helpTexts.Add(Me.chkAddURL.Name, YSUtil_GetHelpForControl(m_langStrings, "226"))
        ' The two link-location labels and cboLinkLocation all share ID 227.
        m_helpTexts.Add(Me.lblLinkLocation.Name, YSUtil_GetHelpForControl(m_langStrings, "227"))
        m_helpTexts.Add(Me.cboLinkLocation.Name, YSUtil_GetHelpForControl(m_langStrings, "227"))
        m_helpTexts.Add(Me.lblLinkLocation2.Name, YSUtil_GetHelpForControl(m_langStrings, "227"))
        m_helpTexts.Add(Me.chkRetainPaperclip.Name, YSUtil_GetHelpForControl(m_langStrings, "44"))
        m_helpTexts.Add(Me.chkAutomaticReattachWanted.Name, YSUtil_GetHelpForControl(m_langStrings, "228"))
        m_helpTexts.Add(Me.chkSendRemoveAttachments.Name, YSUtil_GetHelpForControl(m_langStrings, "229"))
        m_helpTexts.Add(Me.chkSendDeleteAttachments.Name, YSUtil_GetHelpForControl(m_langStrings, "230"))
        m_helpTexts.Add(Me.lblExclusionList.Name, YSUtil_GetHelpForControl(m_langStrings, "231"))
        m_helpTexts.Add(Me.txtExclusionList.Name, YSUtil_GetHelpForControl(m_langStrings, "232"))

        lCurrentLine = 160
        m_helpTexts.Add(Me.Label2.Name, YSUtil_GetHelpForControl(m_langStrings, "233"))
        m_helpTexts.Add(Me.optReadWriteStatusDontChange.Name, YSUtil_GetHelpForControl(m_langStrings, "70"))
        m_helpTexts.Add(Me.optReadWriteStatusReadOnly.Name, YSUtil_GetHelpForControl(m_langStrings, "72"))
        m_helpTexts.Add(Me.optReadWriteStatusReadWrite.Name, YSUtil_GetHelpForControl(m_langStrings, "74"))

        lCurrentLine = 170
        ' 170 is the last marker. Any failure from here to the end of the list reports this value.
        m_helpTexts.Add(Me.cmdProcessNow2.Name, YSUtil_GetHelpForControl(m_langStrings, "81"))
        m_helpTexts.Add(Me.lblUpdateNow.Name, YSUtil_GetHelpForControl(m_langStrings, "83"))
        m_helpTexts.Add(Me.cmdUpdateNow.Name, YSUtil_GetHelpForControl(m_langStrings, "234"))
        m_helpTexts.Add(Me.lblUndo.Name, YSUtil_GetHelpForControl(m_langStrings, "235"))
        m_helpTexts.Add(Me.cmdUndo.Name, YSUtil_GetHelpForControl(m_langStrings, "236"))

        ' Keeps the normal path from falling through into the error handler.
        Exit Sub

SetupHelpText_Error:
        ' Shows the last marker and Err.Description. The sub then ends, leaving m_helpTexts only
        ' partly filled.
        YSUtil_MsgBox("Error occurred at line " & lCurrentLine & ".  Reason: " & Err.Description, MsgBoxStyle.OkCancel, "AttachmentSave.LoadHelpText")
    End Sub

#Region ""

    ''' <summary>
    ''' Each handler ignores the sender and mouse position and passes only the control's Name, the
    ''' same key that LoadHelpText used for that control.
    ''' </summary>
    Private Sub frmWhenToSave_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles frmWhenToSave.MouseMove
        HandleMouseMove(Me.frmWhenToSave.Name)
    End Sub

    Private Sub chkAutomatic_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkAutomatic.MouseMove
        HandleMouseMove(Me.chkAutomatic.Name)
    End Sub

    Private Sub lstFolderName_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstFolderName.MouseMove
        HandleMouseMove(Me.lstFolderName.Name)
    End Sub

    Private Sub cmdMultiFolders_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdMultiFolders.MouseMove
        HandleMouseMove(Me.cmdMultiFolders.Name)
    End Sub

    Private Sub cmdSingleFolder_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSingleFolder.MouseMove
        HandleMouseMove(Me.cmdSingleFolder.Name)
    End Sub

    Private Sub lblManual_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lblManual.MouseMove
        HandleMouseMove(Me.lblManual.Name)
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the handlers above. A control that gets a handler like this
    ''' needs an entry in LoadHelpText under the Name it passes so that the keys line up.
    ''' </summary>
    Private Sub chkEnableHotkey_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkEnableHotkey.MouseMove

        HandleMouseMove(Me.chkEnableHotkey.Name)
    End Sub

#End Region

End Class
