' Lets the user pick a date format, a time format, a filename template and whether emails are
' renamed too, all for automatic renaming. The choices are persisted through the Visual Basic
' application settings store. Load fills the combo boxes and reads the stored values, and cmdExit
' writes them back before closing. btnValidateFormat tries the combined format on the current
' time. Captions come from LangStrings by numeric id, so it must be assigned before the form
' loads. Mouse moves and the checkbox report hot help and a dirty state to m_host, which is late
' bound.
Option Strict Off
Option Explicit On

Imports ElnetoShared
Imports ElnetoShared.CYSUtil
Imports AttachmentSave
Imports AttachmentSave.AttachmentSaveShared

Friend Class frmRenameOptions
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Localized caption table read by SetControlsWithLocalStrings during Load; it is only set
    ''' through LangStrings.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)
    ''' <summary>
    ''' Declared as Object so SetHotHelp and OnStatusChange are resolved at run time, which Option
    ''' Strict Off permits; while it is Nothing, hot help and status notices are skipped.
    ''' </summary>
    Private m_host As Object

    ' 10-29-2012 - eliminate public variables - use properties instead
    Private m_isDirty As Boolean
    ''' <summary>
    ''' When True, SetDirty leaves the form clean and the host is not notified.
    ''' </summary>
    Private m_initializing As Boolean
    Private m_manualSetting As Boolean 'For checkbox clicking
    ' 3-19-2013 - to eliminate spinning help cusor
    Private m_lastHotHelp As String
    ''' <summary>
    ''' Passed ByRef to the host's SetHotHelp so the host can write an error state back into it.
    ''' </summary>
    Private m_errorState As String 'text passed by reference for the purpose of returning error state
    ' 4-16-2013 - Add online help to the toolbar as a popup list item
    Private m_helpTexts As Dictionary(Of String, String)

    ''' <summary>
    ''' Setting key for the date part, shared by Load and cmdExit so both use the same name.
    ''' </summary>
    Private Property m_prefDateFormat As String = "DateFormat"
    ''' <summary>
    ''' Setting key for the time part, used the same way as m_prefDateFormat.
    ''' </summary>
    Private Property m_prefTimeFormat As String = "TimeFormat"

    '----------------------------------------------------------------------------------------------------------------------
    ' Saves the parameters and closes the form
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' Combined pattern with one space between the parts, for example "MM/dd/yyyy" and "h:mm
        ' tt" give "MM/dd/yyyy h:mm tt"; it uses the same joining as btnValidateFormat, so the
        ' checked pattern is the one saved.
        Dim dateFormat As String
        dateFormat = System.String.Concat(cboDateFormat.Text, " ", cboTimeFormat.Text)
        Call AttachmentSaveRoutines.WriteToLog("SaveAttachment", "dateformat " & dateFormat)

        ' The parts are stored under separate keys so Load can restore each combo box on its own.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", m_prefDateFormat, cboDateFormat.Text)
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", m_prefTimeFormat, cboTimeFormat.Text)
        ' The joined pattern is stored under its own key, so readers of
        ' AutomaticRenameDateTimeFormat need not rebuild it.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "AutomaticRenameDateTimeFormat", dateFormat)

        ' 10-29-2012 - Added this control to the file properties array
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "AutomaticRenameKeywords", txtTemplateFileName.Text)
        ' CheckState is stored as its integer value (0 unchecked, 1 checked, 2 indeterminate),
        ' which Load reads back with CInt.
        SaveSetting(CYSUtil.YSUtil_GetAppTitle, "AttachmentSave", "RenameEmailWanted", CStr(chkAutomaticRenameEmailAlso.CheckState))
        Me.Close()

    End Sub

    Public Property LangStrings() As Dictionary(Of String, String)
        Get
            Return m_langStrings
        End Get
        Set(ByVal value As Dictionary(Of String, String))
            m_langStrings = value
        End Set
    End Property

	''' <summary>
	''' Controls are filled and set from stored values before the captions are localized.
	''' </summary>
	Private Sub frmRenameOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Set the theme for this form
        Call YSUtil_SetTheme(Me)

        cboDateFormat.Items.Add("M/d/yy")
        cboDateFormat.Items.Add("d/M/yy")
        cboDateFormat.Items.Add("MM/dd/yy")
        cboDateFormat.Items.Add("dd/MM/yy")
        cboDateFormat.Items.Add("MMM dd, yyyy")
        cboDateFormat.Items.Add("dd MMM, yyyy")
        cboDateFormat.Items.Add("ddd, MMM dd, yyyy")
        cboDateFormat.Items.Add("ddd, dd MMM, yyyy")
        cboDateFormat.Items.Add("M/d/yyyy")
        cboDateFormat.Items.Add("d/M/yyyy")
        cboDateFormat.Items.Add("MM/dd/yyyy")
        cboDateFormat.Items.Add("dd/MM/yyyy")

        ' Falls back to "MM/dd/yyyy" when no value was saved; with the time default below, the
        ' first run gives "MM/dd/yyyy h:mm tt".
        cboDateFormat.Text = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", m_prefDateFormat, "MM/dd/yyyy")

        cboTimeFormat.Items.Add("h:mm:ss tt")
        cboTimeFormat.Items.Add("hh:mm:ss tt")
        cboTimeFormat.Items.Add("h:mm tt")
        cboTimeFormat.Items.Add("hh:mm tt")
        cboTimeFormat.Items.Add("H:mm:ss")
        cboTimeFormat.Items.Add("HH:mm:ss")
        cboTimeFormat.Items.Add("H:mm")
        cboTimeFormat.Items.Add("HH:mm")

        cboTimeFormat.Text = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", m_prefTimeFormat, "h:mm tt")

        ' 10-29-2012 - Added this control to the file properties array
        txtTemplateFileName.Text = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "AutomaticRenameKeywords", "<attachment name>")

        ' The default "0" means unchecked; Option Strict Off lets the Integer from CInt be
        ' assigned to the CheckState enum.
        chkAutomaticRenameEmailAlso.CheckState = CInt(GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "RenameEmailWanted", "0"))
        Call CYSUtil.YSUtil_CenterForm(Me)

        SetControlsWithLocalStrings()
	End Sub

	Private Sub btnValidateFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnValidateFormat.Click
		'Purpose: This is to validate the date/time format in Options Dialog.
		'Example Format... yyyy/mm/dd  hh:mm:ss

        Dim ValidFormat As String
        Dim response As MsgBoxResult
        Dim sFormat As String = cboDateFormat.Text & " " & cboTimeFormat.Text
        ' DateTime.ToString throws FormatException for a malformed custom pattern; Resume Next
        ' turns that exception into Err.Number instead of stopping the handler.
        On Error Resume Next
        Err.Clear()
        ' Many patterns pass this check because .NET copies letters it does not recognize into the
        ' output unchanged, so "valid" only means the pattern does not throw.
        ValidFormat = Now.ToString(sFormat)
        If Err.Number <> 0 Then
            response = MsgBox("This is an invalid format.  Please refer to the help file to learn about the different formats.", MsgBoxStyle.OkOnly, "Invalid Format")
        Else
            response = MsgBox("This is a valid format.  Current date and time in that format: " & ValidFormat, MsgBoxStyle.OkOnly, "Valid Format")
        End If
        ' Clears the error left by the trial so it does not carry into later Err checks.
        Err.Clear()
	End Sub

    ''' <summary>
    ''' Each control caption is looked up by a fixed numeric id in m_langStrings; the ids must match
    ''' the entries in that table.
    ''' </summary>
    Private Sub SetControlsWithLocalStrings()
        Me.Text = YSUtil_GetHelpForControl(m_langStrings, 151)
        cmdExit.Text = YSUtil_GetHelpForControl(m_langStrings, 152)
        FrameRenameOptions.Text = YSUtil_GetHelpForControl(m_langStrings, 153)
        lblInstructions.Text = YSUtil_GetHelpForControl(m_langStrings, 154)
        lblTemplateFilename.Text = YSUtil_GetHelpForControl(m_langStrings, 155)
        FrameKeywords.Text = YSUtil_GetHelpForControl(m_langStrings, 156)
        lblKeywordAttachmentName.Text = YSUtil_GetHelpForControl(m_langStrings, 157)
        lblKeywordSubject.Text = YSUtil_GetHelpForControl(m_langStrings, 159)
        lblKeywordSenderName.Text = YSUtil_GetHelpForControl(m_langStrings, 160)
        lblKeywordSenderAddress.Text = YSUtil_GetHelpForControl(m_langStrings, 161)
        lblKeywordReceivedDate.Text = YSUtil_GetHelpForControl(m_langStrings, 162)
        FrameExamples.Text = YSUtil_GetHelpForControl(m_langStrings, 163)
        lblExamples.Text = YSUtil_GetHelpForControl(m_langStrings, 164)
        lblExample1.Text = YSUtil_GetHelpForControl(m_langStrings, 165)
        lblExample1TemplateFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 166)
        txtExample1TemplateFilename.Text = YSUtil_GetHelpForControl(m_langStrings, 167)
        lblExample1ResultingFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 168)
        txtExample1ResultingFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 169)
        lblExample2.Text = YSUtil_GetHelpForControl(m_langStrings, 170)
        lblExample2TemplateFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 171)
        txtExample2TemplateFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 172)
        lblExample2ResultingFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 173)
        txtExample2ResultingFileName.Text = YSUtil_GetHelpForControl(m_langStrings, 174)
        btnValidateFormat.Text = YSUtil_GetHelpForControl(m_langStrings, 281)
        chkAutomaticRenameEmailAlso.Text = YSUtil_GetHelpForControl(m_langStrings, 312)
        lblDateFormat.Text = YSUtil_GetHelpForControl(m_langStrings, 313)
        lblTimeFormat.Text = YSUtil_GetHelpForControl(m_langStrings, 314)
        grpDateTimeFormat.Text = YSUtil_GetHelpForControl(m_langStrings, 315)
    End Sub

    Private Sub lblKeywordReceivedDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKeywordReceivedDate.Click
	End Sub

    Private Sub lblKeywordSenderName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKeywordSenderName.Click
	End Sub

    Private Sub lblKeywordSubject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKeywordSubject.Click
	End Sub

    Private Sub lblKeywordAttachmentName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblKeywordAttachmentName.Click
    End Sub

    Private Sub FrameKeywords_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrameKeywords.Enter
    End Sub

    Private Sub lblTemplateFilename_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTemplateFilename.Click
    End Sub

    Private Sub lblInstructions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblInstructions.Click
    End Sub

    Private Sub FrameRenameOptions_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FrameRenameOptions.Enter
    End Sub

    '===============================================================================================================================
    Private Sub chkAutomaticRenameEmailAlso_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutomaticRenameEmailAlso.CheckStateChanged
        ' Fires on every check state change, including the one set from the stored value in Load.
        SetDirty()
    End Sub

    Private Sub chkAutomaticRenameEmailAlso_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkAutomaticRenameEmailAlso.MouseMove
        Dim controlName As String = chkAutomaticRenameEmailAlso.Name
        HandleMouseMove(controlName)
	End Sub

    '----------------------------------------------------------------------------------------------------------------------
    ' March 19, 2013 - to eliminate spinning help cursor
    ' 4-16-2013 - Add online help to the toolbar as a popup list item
    '----------------------------------------------------------------------------------------------------------------------
    Private Sub HandleMouseMove(ByRef theControlName As String)
        Dim helpText As String = ""
        If m_host IsNot Nothing Then
            ' An empty name resets m_lastHotHelp and sends empty text, which clears the host's hot
            ' help.
            If (theControlName = "") Then
                m_lastHotHelp = ""
                m_host.SetHotHelp(helpText, m_errorState)
            ElseIf (m_lastHotHelp <> theControlName) Then
                m_lastHotHelp = theControlName
                ' Here the help table is keyed by the control's Name.
                helpText = YSUtil_GetHelpForControl(m_helpTexts, theControlName)
                m_host.SetHotHelp(helpText, m_errorState)
            End If
        End If
    End Sub

    '===============================================================================================================================
    Private Sub SetDirty()

        ' Errors from the late-bound host call jump to Wrapup2 and are shown in a message box.
        On Error GoTo Wrapup2

        If Not m_initializing Then
            m_isDirty = True
            If m_host IsNot Nothing Then
                m_host.OnStatusChange()

            End If
        End If
WrapUp:
        ' Exits before the handler, so the normal path never shows the error box.
        Exit Sub
Wrapup2:
        Call YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OkOnly, "AttachmentSave.SetDirty")
    End Sub


End Class
