Option Strict Off
Option Explicit On

Imports ElnetoShared
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1List
Imports C1.Win.C1SuperTooltip
Imports Microsoft.Office.Interop

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the visible text of each control from m_langStrings through YSUtil_GetHelpForControl,
    ''' one numeric index per control. The indexes do not run in order (chkOverwriteWanted uses 181
    ''' among the 250s, and 270 and 271 come after 272 and 273). Each line sets a different control,
    ''' so changing the order of the lines does not change the result.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()

        ' Each index is passed straight to YSUtil_GetHelpForControl with no check. To add a
        ' localized control, add one more assignment with that control's index.
        Me.frmWhenToSave.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 2)
        Me.chkAutomatic.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 4)
        Me.cmdMultiFolders.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 7)
        Me.cmdSingleFolder.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 9)
        Me.lblManual.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 11)
        Me.chkEnableHotkey.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 13)
        Me.lblHotkey.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 15)
        Me.cmdChooseHotkeys.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 17)
        Me.chkEnableButton.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 19)
        Me.frmFilteringRules.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 22)
        Me.optFilteringRuleSaveAll.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 24)
        Me.optFilteringRuleSaveOnly.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 26)
        ' Text boxes such as txtSaveByFrom, txtSaveByName, txtSaveBySubject, txtSaveFolder and
        ' txtExclusionList also get their Text from this lookup. If this method runs after saved
        ' values are loaded into those boxes, it overwrites those values.
        Me.txtSaveByFrom.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 27)
        Me.chkSaveByFrom.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 29)
        Me.txtSaveByName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 30)
        Me.chkSaveByName.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 32)
        Me.chkSaveBySubject.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 34)
        Me.txtSaveBySubject.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 35)
        Me.frmWhereToSave.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 37)
        Me.txtSaveFolder.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 39)
        Me.cmdSaveFolder.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 41)
        Me.frmEmailSettings.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 43)
        Me.chkRetainPaperclip.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 45)
        Me.chkRemoveAttachment.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 47)
        Me.chkAddURL.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 49)
        Me.Label1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 51)
        Me.optPostProcessMarkAsRead.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 53)
        Me.optPostProcessMarkAsUnread.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 55)
        Me.optPostProcessDelete.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 57)
        Me.frmAttachmentSettings.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 59)
        Me.chkErrorPrompt.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 61)
        Me.chkPromptToSave.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 63)
        Me.chkImitate.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 65)
        Me.chkAutomaticRename.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 67)
        Me.Label2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 69)
        Me.optReadWriteStatusDontChange.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 71)
        Me.optReadWriteStatusReadOnly.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 73)
        Me.optReadWriteStatusReadWrite.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 75)
        Me.lblExclusionList.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 77)
        Me.txtExclusionList.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 78)
        Me.cmdProcessNow2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 82)
        Me.lblUpdateNow.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 84)
        Me.cmdUpdateNow.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 86)
        Me.lblUndo.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 88)
        Me.cmdUndo.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 90)
        Me.Frame8.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 91)
        Me.cmdFixNow.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 92)
        ' Docking tab page captions come from the same lookup as the other controls. Here they use
        ' the block of indexes 248 to 251.
        Me.C1DockingTabPage1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 248)
        Me.C1DockingTabPage2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 249)
        Me.C1DockingTabPage3.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 250)
        Me.C1DockingTabPage4.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 251)
        Me.chkSaveByAttachmentSize.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 252)
        Me.frameSaveOptions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 253)
        Me.cmdRenameOptions.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 254)
        Me.chkOverwriteWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 181)
        Me.chkSaveEmailsWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 255)
        Me.lblEmailFormats1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 256)
        Me.Label3.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 257)
        Me.lblEmailFormats2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 258)
        Me.lblLinkLocation.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 259)
        Me.lblLinkLocation2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 260)
        Me.chkAutomaticReattachWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 261)
        Me.chkSendRemoveAttachments.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 262)
        Me.chkSendDeleteAttachments.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 263)
        Me.Frame1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 264)
        Me.Label7.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 265)
        Me.chkSaveAttachmentsWanted.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 272)
        Me.Label4.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 273)
        Me.chkSaveByReceivedDate.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 270)
        Me.lblDays.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 274)
        Me.chkExecute.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 271)
    End Sub

    ''' <summary>
    ''' Finds an Outlook folder by its entry ID. It first tries the entry ID alone, then the entry
    ''' ID with StoreId. It returns Nothing when neither lookup succeeds or when any step fails.
    ''' Both parameters are declared ByRef, but this function does not assign to them.
    ''' </summary>
    Private Function GetOutlookFolder(ByRef EntryId As String, ByRef StoreId As String) As Outlook.MAPIFolder

        ' With On Error Resume Next, a failing call moves on to the next line instead of raising
        ' an error. If GetFolderFromID fails on the first lookup, folder stays Nothing and the
        ' store-qualified lookup below runs. If m_host.OutlookApplication is Nothing,
        ' OL.GetNamespace fails and NS stays Nothing. Every later call then fails too, and the
        ' function returns Nothing.
        On Error Resume Next

        Dim OL As Outlook.Application
        Dim NS As Outlook.NameSpace
        Dim folder As Outlook.MAPIFolder

        OL = m_host.OutlookApplication
        NS = OL.GetNamespace("MAPI")
        ' This first lookup uses only the entry ID. The second lookup, which also passes StoreId,
        ' runs only when this one leaves folder as Nothing.
        folder = NS.GetFolderFromID(EntryId)
        If folder Is Nothing Then
            folder = NS.GetFolderFromID(EntryId, StoreId)
        End If

        ' Clears any error caught above, so a caller checking Err afterwards does not see a
        ' failure from either lookup. Callers must test the returned folder for Nothing instead.
        Err.Clear()
        ' The folder reference is stored in the function result before the local variable is
        ' cleared. Clearing folder on the next line therefore does not clear the value returned to
        ' the caller.
        GetOutlookFolder = folder

        ' Setting the locals to Nothing drops this method's own references to the Outlook objects.
        ' The returned folder is still held through the function result.
        folder = Nothing
        NS = Nothing
        OL = Nothing
    End Function

End Class
