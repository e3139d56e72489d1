' Runs a case-insensitive find-and-replace over the bodies of the items in one Outlook folder the
' user picks, and saves each item that was rewritten. The form gets or creates an Outlook
' application when it loads, takes the folder from the MAPI folder picker, and then loops over the
' folder's items when Execute is clicked. Each mail, post, contact, appointment or task item is
' wrapped in a COM object created by ProgID and passed to UpdateEmailBody or UpdateBody. The item
' is saved and counted only when that call returns True. The engine is told the module is Busy
' before the loop and Ready after it, on the normal path and on the error path.
Imports Microsoft.Office.Interop
Imports ElnetoInterfaceEngine
Imports ElnetoShared


Friend Class frmUpdateNow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set at most once through OutlookApplication; otherwise frmUpdateNow_Load creates its own
    ''' instance.
    ''' </summary>
    Private m_olApp As Outlook.Application
    Private m_olNamespace As Outlook.NameSpace
    Private m_olFolder As Outlook.MAPIFolder
    Private m_engine As ElnetoInterfaceEngine.IEngineAPI
    ''' <summary>
    ''' Cleared by cmdCancel_Click and read after each item in the Execute loop.
    ''' </summary>
    Private m_keepGoing As Boolean
    ''' <summary>
    ''' Filled in frmUpdateNow_Load; every caption and message is looked up from it by numeric key.
    ''' </summary>
    Private m_langStrings As Dictionary(Of String, String)

    ''' <summary>
    ''' Must be set before Execute is clicked, because cmdExecute_Click sends status messages
    ''' through it unconditionally.
    ''' </summary>
    Public Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            Engine = m_engine
        End Get
        Set(ByVal engineIn As ElnetoInterfaceEngine.IEngineAPI)
            m_engine = engineIn
        End Set
    End Property

    ''' <summary>
    ''' Only the first non-Nothing value is kept. It must be assigned before the form loads for the
    ''' caller's Outlook instance to be used instead of a new one.
    ''' </summary>
    Public WriteOnly Property OutlookApplication() As Outlook.Application
        Set(ByVal olAppIn As Outlook.Application)
            If m_olApp Is Nothing Then
                m_olApp = olAppIn
            End If
        End Set
    End Property

    Private Sub cmdOK_Click()
        m_olApp = Nothing
        Me.Close()
    End Sub

    Private Sub cmdChooseFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChooseFolder.Click
        m_olFolder = Nothing
        ' PickFolder returns Nothing when the user cancels the dialog, which clears the folder
        ' text and leaves Execute with nothing to process.
        m_olFolder = m_olNamespace.PickFolder()

        ' Brings this form back to the front after the modal folder dialog closes.
        Me.Activate()

        If (m_olFolder IsNot Nothing) Then
            txtInFolder.Text = m_olFolder.Name
        Else
            txtInFolder.Text = ""
        End If
    End Sub

    Private Sub cmdExecute_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExecute.Click
        On Error GoTo ErrSection

        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Busy")

        ' Progress marker shown in the error message so a failure can be placed within the loop.
        ' Its values are labels, not source positions.
        Dim lastLineNumber As Integer = 2

        Dim anItem As Object


        Dim items As Outlook.Items
        Dim itemIndex As Integer
        Dim processedCount As Integer
        Dim lResult As Boolean
        Dim olSafeMailItem As Object
        Dim olSafeContactItem As Object
        Dim olSafeApptItem As Object
        Dim olSafeTaskItem As Object

        m_keepGoing = True
        If (m_olFolder IsNot Nothing) Then

            items = m_olFolder.Items
            lastLineNumber = 4
            If (items.Count > 0) Then
                ' The bar runs from 1 to the item count because Outlook collections are 1-based
                ' and itemIndex is assigned straight to Value. For example, 5 items give a range
                ' of 1 to 5.
                Me.ProgressBar1.Maximum = items.Count

                lastLineNumber = 6
                Me.ProgressBar1.Minimum = 1

                lastLineNumber = 8
                processedCount = 0

                For itemIndex = 1 To items.Count

                    ' Pumps the message queue so a Cancel click can run and clear m_keepGoing
                    ' during the loop.
                    Application.DoEvents()

                    lastLineNumber = 10
                    Me.ProgressBar1.Value = itemIndex

                    lastLineNumber = 12
                    anItem = items.Item(itemIndex)

                    lastLineNumber = 14
                    ' Mail and post items take the format-aware path. Contacts, appointments and
                    ' tasks have only their plain body rewritten, and other item types are skipped
                    ' without being counted.
                    If (CYSUtil.OutlookTypeName(anItem) = "MailItem") Or (CYSUtil.OutlookTypeName(anItem) = "PostItem") Then
                        lastLineNumber = 16
                        ' The Outlook item is wrapped in the object created from this ProgID. The
                        ' body is read and written through the wrapper, and Save is called on it.
                        olSafeMailItem = CreateObject("SSOutlook.SSSafeMailItem")
                        lastLineNumber = 18
                        olSafeMailItem.Item = anItem
                        lastLineNumber = 20
                        lResult = UpdateEmailBody(olSafeMailItem, txtSearchFor.Text, txtReplaceWith.Text)
                        lastLineNumber = 22
                        If (lResult) Then
                            ' Saved and counted only when the update returned True. A failed
                            ' update has already shown its own message, and the loop goes on to
                            ' the next item.
                            olSafeMailItem.Save()
                            processedCount = processedCount + 1
                        End If

                        olSafeMailItem = Nothing

                    Else

                        If (CYSUtil.OutlookTypeName(anItem) = "ContactItem") Then
                            lastLineNumber = 30
                            olSafeContactItem = CreateObject("SSOutlook.SSSafeContactItem")
                            lastLineNumber = 32
                            olSafeContactItem.Item = anItem
                            lastLineNumber = 34
                            ' UpdateBody returns True even when no text matched, so processedCount
                            ' counts items rewritten and saved, not items that contained the
                            ' search text.
                            lResult = UpdateBody(olSafeContactItem, txtSearchFor.Text, txtReplaceWith.Text)
                            lastLineNumber = 36
                            If (lResult) Then
                                olSafeContactItem.Save()
                                processedCount = processedCount + 1
                            End If
                            olSafeContactItem = Nothing
                        Else

                            If (CYSUtil.OutlookTypeName(anItem) = "AppointmentItem") Then
                                lastLineNumber = 40
                                olSafeApptItem = CreateObject("SSOutlook.SSSafeAppointmentItem")
                                lastLineNumber = 42
                                olSafeApptItem.Item = anItem
                                lastLineNumber = 44
                                lResult = UpdateBody(olSafeApptItem, txtSearchFor.Text, txtReplaceWith.Text)
                                lastLineNumber = 46
                                If (lResult) Then
                                    olSafeApptItem.Save()
                                    processedCount = processedCount + 1
                                End If
                                olSafeApptItem = Nothing
                            Else

                                If (CYSUtil.OutlookTypeName(anItem) = "TaskItem") Then
                                    lastLineNumber = 50
                                    olSafeTaskItem = CreateObject("SSOutlook.SSSafeTaskItem")
                                    lastLineNumber = 52
                                    olSafeTaskItem.Item = anItem
                                    lastLineNumber = 54
                                    lResult = UpdateBody(olSafeTaskItem, txtSearchFor.Text, txtReplaceWith.Text)
                                    lastLineNumber = 56
                                    If (lResult) Then
                                        olSafeTaskItem.Save()
                                        processedCount = processedCount + 1
                                    End If
                                    olSafeTaskItem = Nothing
                                Else
                                    'not a supported item type.  we don't want to do anything
                                End If
                            End If
                        End If
                    End If

                    anItem = Nothing

                    ' Cancel is checked only after the current item has finished, so the item
                    ' being processed is always completed.
                    If (Not m_keepGoing) Then
                        Exit For
                    End If
                Next
                lastLineNumber = 58
                ' Resets the bar once the loop ends, whether it ran to the end or was cancelled.
                Me.ProgressBar1.Value = Me.ProgressBar1.Minimum

                ' The count is placed between two localized fragments, and the title comes from
                ' key 140.
                MsgBox(CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 138) & processedCount & CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 139), MsgBoxStyle.OkOnly, CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 140))
            Else

                ' Shown when the chosen folder has no items.
                MsgBox(CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 141), MsgBoxStyle.OkOnly, CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 142))

            End If

            items = Nothing

        End If

        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
        Exit Sub

' Any error in the loop ends the whole run. The Ready status is still sent so the engine does not
' stay marked Busy.
ErrSection:
        m_engine.YSSendMessageToModule("EngineQueue", "AttachmentSave; Status:Ready")
        CYSUtil.YSUtil_MsgBox("An error occurred updating an item." & vbNewLine & "LastLineNumber: " & CStr(lastLineNumber) & vbNewLine & "Reason: " & Err.Description(), MsgBoxStyle.OkOnly, "Outlook Update Utility")

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub frmUpdateNow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        ' Language strings must be loaded before SetControlsWithLocalStrings runs, because every
        ' caption comes from m_langStrings.
        CYSUtil.YSUtil_SetTheme(Me)

        CYSUtil.YSUtil_LoadLanguageStrings(m_langStrings, "AttachmentSave")
        SetControlsWithLocalStrings()

        If (m_olApp Is Nothing) Then
            m_olApp = New Outlook.Application()
        End If
        m_olNamespace = m_olApp.GetNamespace("MAPI")

        Frame3.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 117)

        ' Execute stays disabled until txtSearchFor_TextChanged sees non-blank text.
        cmdExecute.Enabled = False

    End Sub

    Private Sub frmUpdateNow_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles MyBase.FormClosed
        m_olFolder = Nothing
        m_olNamespace = Nothing
        m_olApp = Nothing
        m_langStrings = Nothing
    End Sub
    ''' <summary>
    ''' Rewrites the body that matches the item's editor format, as reported by CEditorFormat: HTML
    ''' goes to HTMLBody, RTF to RTFBody, and anything else to the plain body. Returns True on
    ''' success or when searchFor is blank, and returns False after showing the error.
    ''' </summary>
    Private Function UpdateEmailBody(ByRef email As Object, ByVal searchFor As String, ByVal replaceWith As String) As Boolean
        On Error GoTo ErrSection

        Cursor.Current = Cursors.WaitCursor

        Dim retval As Boolean = False
        Dim sBody As String
        Dim lLastLineNumber As Integer

        If Trim(searchFor) <> "" Then

            lLastLineNumber = 2
            Dim objFormat As New CEditorFormat()
            Dim editorFormat As String = objFormat.GetEditorFormat(email)
            objFormat = Nothing

            If (editorFormat = "HTML") Then
                lLastLineNumber = 4
                sBody = email.HTMLBody

                lLastLineNumber = 6
                ' vbTextCompare makes the match case-insensitive. For example, searching "acme"
                ' also replaces "ACME" and "Acme".
                sBody = Replace(sBody, searchFor, replaceWith, Compare:=vbTextCompare)

                lLastLineNumber = 8
                email.HTMLBody = sBody

            Else
                lLastLineNumber = 10
                If editorFormat = "RTF" Then
                    lLastLineNumber = 24
                    sBody = email.RTFBody

                    lLastLineNumber = 26
                    ' A literal backslash is written as "\\" in RTF source, so both strings are
                    ' doubled to match it. For example, "C:\temp" becomes "C:\\temp". The
                    ' parameters are ByVal, so each call starts from the caller's original text.
                    searchFor = Replace(searchFor, "\", "\\", Compare:=vbBinaryCompare)
                    replaceWith = Replace(replaceWith, "\", "\\", Compare:=vbBinaryCompare)
                    sBody = Replace(sBody, searchFor, replaceWith, Compare:=vbTextCompare)

                    lLastLineNumber = 28
                    email.RTFBody = sBody
                Else

                    lLastLineNumber = 30
                    sBody = email.body

                    lLastLineNumber = 32
                    sBody = Replace(sBody, searchFor, replaceWith, Compare:=vbTextCompare)

                    lLastLineNumber = 34
                    email.body = sBody

                End If

                lLastLineNumber = 36
            End If

            lLastLineNumber = 40
            Cursor.Current = Cursors.Default

        End If

        Return True

ErrSection:


        Cursor.Current = Cursors.Default
        ' The message reads ReceivedDate and Subject from the wrapped item to identify which item
        ' failed, then says processing continues.
        CYSUtil.YSUtil_MsgBox("An error occurred updating an email item received " & email.ReceivedDate & vbNewLine & "with subject '" & email.Subject & "'." & vbNewLine & "LastLineNumber: " & lLastLineNumber & vbNewLine & "Reason: " & Err.Description() & vbNewLine & "Continuing...", MsgBoxStyle.OkOnly, "Outlook Update Utility")

        Return retval

    End Function

    ''' <summary>
    ''' Replaces text in the plain body only, case-insensitively, and writes the body back even when
    ''' nothing matched. Returns False only when an error was raised.
    ''' </summary>
    Private Function UpdateBody(ByRef olItem As Object, ByRef searchFor As String, ByRef replaceWith As String) As Boolean
        On Error GoTo ErrSection

        Cursor.Current = Cursors.WaitCursor

        Dim retval As Boolean = False
        Dim sBody As String

        sBody = olItem.body
        sBody = Replace(sBody, searchFor, replaceWith, Compare:=vbTextCompare)
        olItem.body = sBody

        Cursor.Current = Cursors.Default
        Return True

ErrSection:

        Cursor.Current = Cursors.Default
        CYSUtil.YSUtil_MsgBox("An error occurred updating an item.  Reason: " & Err.Description() & "  Continuing...", MsgBoxStyle.OkOnly, "Outlook Update Utility")

        Return retval

    End Function

    ''' <summary>
    ''' Whitespace-only search text counts as blank, so Execute cannot start with it.
    ''' </summary>
    Private Sub txtSearchFor_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearchFor.TextChanged

        If Trim(txtSearchFor.Text) <> "" Then
            cmdExecute.Enabled = True
        Else
            cmdExecute.Enabled = False
        End If

    End Sub

    Private Sub SetControlsWithLocalStrings()

        ' Each control's caption comes from a fixed numeric key in the "AttachmentSave" language
        ' strings.
        Me.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 116)

        Frame3.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 117)
        Label5.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 118)
        Label1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 119)
        Label2.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 120)
        Label3.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 121)
        cmdChooseFolder.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 122)
        cmdExecute.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 123)
        Frame1.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 124)
        cmdExit.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 125)
        cmdCancel.Text = CYSUtil.YSUtil_GetHelpForControl(m_langStrings, 275)
    End Sub

    Private Sub frmUpdateNow_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Escape (27) closes the form.
        If KeyAscii = 27 Then
            Me.Close()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A key converted to character code 0 is marked handled so it is not passed on.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        ' Only raises the flag. The Execute loop stops after finishing its current item.
        m_keepGoing = False
    End Sub

End Class
