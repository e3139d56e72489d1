' Runs the command buttons and setup for an option page of an Outlook attachment-saving module.
' The two folder buttons fill m_synchronizeFolderList from a folder picker. They then store each
' chosen folder's name, entry ID, store ID and full path under indexed keys in the AttachmentSave
' settings section, and list the names in lstFolderName. Most other buttons call Apply first and
' then open a modal form, handing it the host's Outlook application and engine. SetHost and the
' Load handler keep m_initializing True while they fill controls, and both end with m_isDirty
' False.
Option Strict Off
Option Explicit On


Imports ElnetoShared
Imports ElnetoInterfaceEngine
Imports AttachmentSave

Partial Public Class UC1
	Inherits System.Windows.Forms.UserControl
	Implements IModulePropAPI

	''' <summary>
	''' Settings, the list box and chkAutomatic change only when PickOutlookFolders returns True.
	''' Any error jumps to ErrHandler, and keys already written before the failure stay in the
	''' settings.
	''' </summary>
	Private Sub cmdSingleFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSingleFolder.Click
		On Error GoTo ErrHandler

		Dim oOutlook As Microsoft.Office.Interop.Outlook.Application = m_host.OutlookApplication
		Dim oNameSpace As Microsoft.Office.Interop.Outlook.NameSpace
		Dim oFolder As Microsoft.Office.Interop.Outlook.MAPIFolder

		Dim strFolderName As String
		Dim strFolderEntryId As String
		Dim strStoreId As String
		Dim bSelected As Boolean
		Dim sInboxFolderId As String
		Dim sSentFolderId As String
		Dim sDeletedItemsFolderId As String
		Dim strTitle As String

		Dim util As New CExtendedMAPIProperties

		strTitle = "Select the folders to scan for attachments"

		' m_synchronizeFolderList is passed in to the picker and afterwards read as the set of
		' picked folders, keyed by string with a CFolder value.
		bSelected = util.PickOutlookFolders(oOutlook, False, m_synchronizeFolderList, strTitle, "")

		util = Nothing

		If bSelected = True Then
			lstFolderName.ClearItems()

			' FolderCount counts every picked folder, including skipped default folders. Because
			' keys start at index 0, stored indexes run from 0 to FolderCount minus 1, with gaps
			' where folders were skipped.
			SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "FolderCount", CStr(m_synchronizeFolderList.Count))

			chkAutomatic.Checked = True

			' The entry IDs of the default Inbox, Sent Items and Deleted Items are read once,
			' before the loop. Each picked folder is compared to them by entry ID only, not by
			' store ID.
			oNameSpace = oOutlook.GetNamespace("MAPI")
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox)
			sInboxFolderId = oFolder.EntryID
			oFolder = Nothing
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderSentMail)
			sSentFolderId = oFolder.EntryID
			oFolder = Nothing
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderDeletedItems)
			sDeletedItemsFolderId = oFolder.EntryID
			oFolder = Nothing
			oNameSpace = Nothing

			' nFolderIndex starts at the Integer default of 0, so the first folder's keys are
			' FolderName0, FolderEntryId0 and so on.
			Dim nFolderIndex As Integer
			Dim kvp As KeyValuePair(Of String, CFolder)
			For Each kvp In m_synchronizeFolderList
				strFolderEntryId = kvp.Value.EntryId
				' Inbox, Sent Items and Deleted Items are never stored or listed, even when
				' picked. nFolderIndex still advances for them, so keys follow the position in the
				' picked list. Picking Inbox and then Projects writes FolderCount=2 but only
				' FolderName1; a key an earlier choice left at index 0 is removed.
				If strFolderEntryId <> sInboxFolderId And strFolderEntryId <> sSentFolderId And strFolderEntryId <> sDeletedItemsFolderId Then
					strFolderName = kvp.Value.Name
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex), strFolderName)
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderEntryId" & nFolderIndex), strFolderEntryId)

					strStoreId = kvp.Value.StoreId
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderStoreId" & nFolderIndex), strStoreId)

					' If the lookup fails, or reading FolderPath raises an error, the handler ends
					' the loop. That index keeps its name, entry ID and store ID keys but no
					' FolderFullPath, and the later folders are not stored.
					oFolder = GetOutlookFolder(strFolderEntryId, strStoreId)

					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderFullPath" & nFolderIndex), oFolder.FolderPath)
					oFolder = Nothing

					lstFolderName.AddItem(strFolderName)

					Call AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("ChooseFolder", "Storing folder: " & strFolderName)
				ElseIf GetSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex)) <> "" Then
					' Only the FolderName key at this index is removed. Its FolderEntryId,
					' FolderStoreId and FolderFullPath keys stay in the settings.
					DeleteSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex))
				End If
				nFolderIndex += 1
			Next kvp


			' These two steps run only after every picked folder has been handled without error.
			m_needToWarn = True
			SetDirty()
		End If

		Exit Sub

ErrHandler:
		' Err.Clear ends the error without rethrowing, so lstFolderName may be left holding only
		' the folders stored before the failure.
		Call CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.ChooseSingleFolder")
		Err.Clear()
	End Sub

	Private Sub cmdMultiFolders_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMultiFolders.Click
		On Error GoTo ErrHandler

		Dim oOutlook As Microsoft.Office.Interop.Outlook.Application = m_host.OutlookApplication
		Dim oNameSpace As Microsoft.Office.Interop.Outlook.NameSpace
		Dim oFolder As Microsoft.Office.Interop.Outlook.MAPIFolder

		' nFolderIndex is declared here and also starts at 0, so keys are named exactly as in the
		' single-folder handler.
		Dim nFolderIndex As Integer
		Dim strFolderName As String
		Dim strFolderEntryId As String
		Dim strStoreId As String
		Dim bSelected As Boolean
		Dim sInboxFolderId As String
		Dim sSentFolderId As String
		Dim sDeletedItemsFolderId As String
		Dim strTitle As String

		Dim util As New CExtendedMAPIProperties

		strTitle = "Select the folders to scan for attachments"

		' Same steps as cmdSingleFolder_Click except True is passed as the second argument.
		bSelected = util.PickOutlookFolders(oOutlook, True, m_synchronizeFolderList, strTitle, "")

		util = Nothing

		If bSelected = True Then
			lstFolderName.ClearItems()

			SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "FolderCount", CStr(m_synchronizeFolderList.Count))

			chkAutomatic.Checked = True

			oNameSpace = oOutlook.GetNamespace("MAPI")
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox)
			sInboxFolderId = oFolder.EntryID
			oFolder = Nothing
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderSentMail)
			sSentFolderId = oFolder.EntryID
			oFolder = Nothing
			oFolder = oNameSpace.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderDeletedItems)
			sDeletedItemsFolderId = oFolder.EntryID
			oFolder = Nothing
			oNameSpace = Nothing

			' The loop variable is declared inline here, but the loop body matches the
			' single-folder handler line for line.
			For Each kvp As KeyValuePair(Of String, CFolder) In m_synchronizeFolderList
				strFolderEntryId = kvp.Value.EntryId
				If strFolderEntryId <> sInboxFolderId And strFolderEntryId <> sSentFolderId And strFolderEntryId <> sDeletedItemsFolderId Then
					strFolderName = kvp.Value.Name
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex), strFolderName)
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderEntryId" & nFolderIndex), strFolderEntryId)

					strStoreId = kvp.Value.StoreId
					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderStoreId" & nFolderIndex), strStoreId)

					oFolder = GetOutlookFolder(strFolderEntryId, strStoreId)

					SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderFullPath" & nFolderIndex), oFolder.FolderPath)
					oFolder = Nothing

					lstFolderName.AddItem(strFolderName)

					Call AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("ChooseFolder", "Storing folder: " & strFolderName)
				ElseIf GetSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex)) <> "" Then
					DeleteSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", ("FolderName" & nFolderIndex))
				End If
				nFolderIndex += 1
			Next kvp


			m_needToWarn = True
			SetDirty()
		End If

		Exit Sub

ErrHandler:
		' The message caption differs from the single-folder handler, so the caption shows which
		' button failed.
		Call CYSUtil.YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.ChooseMultiFolder")
		Err.Clear()
	End Sub

	''' <summary>
	''' ShowDialog blocks until frmFixNow closes, so the local Outlook reference is dropped only
	''' after the form is done.
	''' </summary>
	Private Sub cmdFixNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFixNow.Click
		Dim oOutlook As Microsoft.Office.Interop.Outlook.Application
		Dim iForm As frmFixNow

		'Make sure all options settings have been fully updated to memory.
		Apply()

		oOutlook = m_host.OutlookApplication

		iForm = New frmFixNow
		iForm.OutlookApplication = oOutlook
		iForm.Engine = m_host.Engine

		iForm.ShowDialog()

		'Release memory
		oOutlook = Nothing
	End Sub

	''' <summary>
	''' Like the other form buttons, Apply runs before the form is created, so the form's work uses
	''' the options currently on the page.
	''' </summary>
	Private Sub cmdProcessNow2_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdProcessNow2.Click
		'Make sure all options settings have been fully updated to memory.
		Apply()

		Dim iForm As New frmProcessNow
		iForm.OutlookApplication = m_host.OutlookApplication
		iForm.Engine = m_host.Engine
		iForm.ShowDialog()
	End Sub

	''' <summary>
	''' The active window handle becomes the owner of the folder chooser, and the language string
	''' with ID 137 supplies its prompt.
	''' </summary>
	Private Sub cmdSaveFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveFolder.Click
		Dim lParent As Integer
		lParent = GetActiveWindow()

		Dim sCurPath As String
		sCurPath = CYSUtil.YSUtil_ChooseFolder_Display(lParent, CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 137), True, "")

		' An empty result, such as a cancelled chooser, leaves the current save folder text
		' unchanged.
		If sCurPath <> "" Then
			txtSaveFolder.Text = sCurPath
		End If
	End Sub

	Private Sub cmdUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUndo.Click
		Dim iForm As frmUndo
		'Make sure all options settings have been fully updated to memory.
		Apply()

		iForm = New frmUndo
		iForm.OutlookApplication = m_host.OutlookApplication
		iForm.Engine = m_host.Engine
		iForm.ShowDialog()
	End Sub

	''' <summary>
	''' No Apply call is made here, unlike the fix, process and undo buttons, so frmUpdateNow sees
	''' the options as they were last applied.
	''' </summary>
	Private Sub cmdUpdateNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdateNow.Click
		Dim iForm As New frmUpdateNow

		iForm.OutlookApplication = m_host.OutlookApplication
		iForm.Engine = m_host.Engine

		iForm.ShowDialog()
	End Sub

	Private Sub UserControl_Show() Handles Me.Load
		'Set global variable to true to stop setting IsDirty property
		m_initializing = True
		' nErrBreak records the last step reached, so the error message shows where loading
		' stopped. For example, a failure inside SetControlsWithLocalStrings reports 6.
		Dim nErrBreak As Integer

		On Error GoTo ErrHandler
		CYSUtil.YSUtil_SetTheme(Me)

		nErrBreak = 2
		vsIndexTab1.SelectedIndex = 0

		nErrBreak = 4
		Call CYSUtil.YSUtil_LoadLanguageStrings(m_langStrings, "AttachmentSave")
		nErrBreak = 6
		SetControlsWithLocalStrings()
		nErrBreak = 8
		LoadHelpText()

		nErrBreak = 10
		m_isDirty = False
		m_initializing = False

		Exit Sub

ErrHandler:
		Call CYSUtil.YSUtil_MsgBox("Error occurred at line " & CStr(nErrBreak) & ".  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.Show")
	End Sub

	''' <summary>
	''' This releases the folder list, help texts and host reference so the control holds no Outlook
	''' objects after it ends.
	''' </summary>
	Private Sub UserControl_Terminate()
		m_synchronizeFolderList = Nothing
		m_helpTexts = Nothing
		m_host = Nothing
	End Sub

	Private Sub LoadLanguageStrings()
		LoadHelpText()
	End Sub

	''' <summary>
	''' m_host is set first because LoadValues and RefreshErrorState run next and come after it.
	''' </summary>
	Public Sub SetHost(ByRef theHost As Object) Implements IModulePropAPI.SetHost
		m_host = theHost
		m_isDirty = False ' just to be explicit...
		m_initializing = True
		LoadValues()
		RefreshErrorState()

		'Get the registered user name to check for a specific client
		Dim sUserName As String
		' The registered user name comes from the same settings section, and is empty when none
		' has been stored.
		sUserName = GetSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "UserName", "")

		'Disable these options for that client
		If sUserName = "Northwind Traders" Then
			chkRemoveAttachment.Checked = False
			chkRemoveAttachment.Enabled = False
			chkAddURL.Checked = False
			chkAddURL.Enabled = False
			chkRetainPaperclip.Checked = False
			chkRetainPaperclip.Enabled = False
			chkSendRemoveAttachments.Checked = False
			chkSendRemoveAttachments.Enabled = False
			chkSendDeleteAttachments.Checked = False
			chkSendDeleteAttachments.Enabled = False
		End If

		m_isDirty = False
		m_initializing = False

	End Sub

	Public ReadOnly Property Dirty() As Boolean Implements IModulePropAPI.Dirty
		Get
			Return m_isDirty
		End Get
	End Property

	''' <summary>
	''' Only the top-level controls in Me.Controls are set, and each one is set late-bound. Child
	''' controls inside a container are not set one by one, but in Windows Forms they act as
	''' disabled while their parent is disabled.
	''' </summary>
	Public WriteOnly Property Enabled() As Boolean
		Set(ByVal Value As Boolean)
            On Error GoTo ErrHandler

            Dim nErrBreak As Integer = 2

            'disable entire control (used when no mailbox is selected)
            Dim control As Object

            ' Each control's Enabled is set late-bound through Object, which compiles only because
            ' Option Strict is Off. A control without that property raises an error, and the loop
            ' stops there.
            For Each control In Me.Controls
                control.Enabled = Value
            Next control

            Exit Property

ErrHandler:
            Call CYSUtil.YSUtil_MsgBox("Error occurred at line " & CStr(nErrBreak) & ".  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.Enabled")
        End Set
	End Property

End Class
