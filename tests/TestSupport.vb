' Test helpers: a host like the example's, a mailbox folder on disk, the page as the host shows it, and an answerer for modal windows.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Records every message the page sends to a module as "module: message" and answers "ok". The
''' engine's isInDemo question is answered "yes" and not recorded, so Messages holds only what tests
''' check.
''' </summary>
Public Class TestEngine
    Implements ElnetoInterfaceEngine.IEngineAPI
    Public ReadOnly Messages As New List(Of String)

    Public Function YSSendMessageToModule(ByVal moduleName As String, ByVal message As String) As String Implements ElnetoInterfaceEngine.IEngineAPI.YSSendMessageToModule
        If moduleName = "engine" And message = "isInDemo" Then Return "yes"
        Messages.Add(moduleName & ": " & message)
        Return "ok"
    End Function
End Class

''' <summary>
''' Plays the host's part: help and error texts are kept as "help|error" in arrival order, status
''' changes are counted, and the hotkey chooser returns whatever HotkeyText holds.
''' </summary>
Public Class TestHost
    Public ReadOnly HotHelp As New List(Of String)
    Public StatusChanges As Integer
    Public HotkeyText As String = ""
    Public ReadOnly Engine As New TestEngine
    Public OutlookApplication As Microsoft.Office.Interop.Outlook.Application

    Public Sub SetHotHelp(ByVal help As String, ByVal errorState As String)
        HotHelp.Add(help & "|" & errorState)
    End Sub

    Public Sub OnStatusChange()
        StatusChanges += 1
    End Sub

    Public Function ChooseHotkey(ByVal moduleName As String, ByRef keystroke As HookLibrary.KeyStroke) As MsgBoxResult
        ' With no text the chooser cancels and leaves the keystroke untouched.
        If HotkeyText = "" Then Return MsgBoxResult.Cancel
        keystroke = CYSUtil.YSUtil_ConvertToHotkey(HotkeyText)
        Return MsgBoxResult.Ok
    End Function
End Class

' A temporary mailbox folder (the Outlook stand-in's store), the settings and the page; all removed on Dispose.
Public Class Fixture
    Implements IDisposable
    ''' <summary>
    ''' A random eight-character name under the temp folder keeps runs apart, and Dispose deletes
    ''' the whole tree.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "astest" & Guid.NewGuid().ToString("N").Substring(0, 8))
    Public ReadOnly Mailbox As String = Path.Combine(Root, "Mailbox")
    ''' <summary>
    ''' Ends with "/" and is not created here; tests that need it to exist create it themselves.
    ''' </summary>
    Public ReadOnly SaveDir As String = Path.Combine(Root, "Saved") & "/"
    Public ReadOnly Host As New TestHost
    Public Window As Form
    Public Page As AttachmentSaveProp.UC1

    Public Sub New(ParamArray settings() As String)
        Try
            ' DeleteSetting raises an error when the section is missing, as on a first run, so
            ' that error is ignored.
            DeleteSetting("Elneto", "AttachmentSave")
        Catch
        End Try
        ' The mailbox folder always holds an Inbox.
        Directory.CreateDirectory(Path.Combine(Mailbox, "Inbox"))
        Environment.SetEnvironmentVariable("OUTLOOK_MAILBOX", Mailbox)
        Host.OutlookApplication = New Microsoft.Office.Interop.Outlook.Application()
        ' SavePath is written before the pairs, so a pair can override it.
        SaveSetting("Elneto", "AttachmentSave", "SavePath", SaveDir)
        ' Settings come as key and value pairs; an odd count leaves the last key without a value
        ' and fails with an index error.
        For i As Integer = 0 To settings.Length - 1 Step 2
            SaveSetting("Elneto", "AttachmentSave", settings(i), settings(i + 1))
        Next
    End Sub

    ' Shows the page, then hands it the host, as the host does.
    Public Function Open() As AttachmentSaveProp.UC1
        Window = New Form With {.ClientSize = New Size(520, 480)}
        Page = New AttachmentSaveProp.UC1
        Window.Controls.Add(Page)
        Window.Show()
        ' Lets queued creation and layout messages run before SetHost, so the page gets its host
        ' while already shown.
        Application.DoEvents()
        Page.SetHost(Host)
        Return Page
    End Function

    Public Function Setting(ByVal key As String) As String
        ' A missing key reads as "", the same as a key stored empty.
        Return GetSetting("Elneto", "AttachmentSave", key, "")
    End Function

    ' Writes an item into a folder of the mailbox; parts are "text", "html" or "rtf" bodies and "file:name=content" attachments.
    Public Function AddEmail(ByVal folder As String, ByVal fileName As String, ByVal subject As String, ByVal from As String, ByVal ParamArray parts() As String) As String
        Dim dir As String = Path.Combine(Mailbox, folder)
        Directory.CreateDirectory(dir)
        Dim eml As New System.Text.StringBuilder
        eml.Append("From: " & from & vbCrLf & "Subject: " & subject & vbCrLf & "Date: Mon, 02 Nov 2026 10:00:00 +0000" & vbCrLf)
        eml.Append("MIME-Version: 1.0" & vbCrLf & "Content-Type: multipart/mixed; boundary=""xx""" & vbCrLf & vbCrLf)
        For Each part As String In parts
            eml.Append("--xx" & vbCrLf)
            If part.StartsWith("file:") Then
                ' "file:a.txt=hi" gives an attachment named a.txt whose content is hi.
                Dim nameAndContent() As String = part.Substring(5).Split("="c)
                eml.Append("Content-Type: application/octet-stream; name=""" & nameAndContent(0) & """" & vbCrLf)
                eml.Append("Content-Disposition: attachment; filename=""" & nameAndContent(0) & """" & vbCrLf & vbCrLf & nameAndContent(1) & vbCrLf)
            Else
                ' Split at the first colon only, so a body may contain colons. "text" becomes
                ' text/plain and other kinds are used as given, so "html:<b>x</b>" gives
                ' text/html.
                Dim kind() As String = part.Split(New Char() {":"c}, 2)
                eml.Append("Content-Type: text/" & If(kind(0) = "text", "plain", kind(0)) & "; charset=utf-8" & vbCrLf & vbCrLf & kind(1) & vbCrLf)
            End If
        Next
        eml.Append("--xx--" & vbCrLf)
        Dim file As String = Path.Combine(dir, fileName)
        System.IO.File.WriteAllText(file, eml.ToString())
        Return file
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposed first so the page is gone before its settings and folders are removed.
        If Window IsNot Nothing Then Window.Dispose()
        Try
            DeleteSetting("Elneto", "AttachmentSave")
        Catch
        End Try
        Try
            Directory.Delete(Root, True)
        Catch
        End Try
    End Sub
End Class

' Answers the modal windows that open while an action runs, in order, and keeps what each said.
Public Class Dialogs
    Implements IDisposable
    ''' <summary>
    ''' A WinForms timer ticks on the UI thread, which keeps pumping messages while a modal window
    ''' is open, so answers run while the action under test is still waiting.
    ''' </summary>
    Private ReadOnly m_timer As New Timer With {.Interval = 100}
    Private ReadOnly m_answers As New Queue(Of Action(Of Form))
    ''' <summary>
    ''' Holds the windows already answered, so a window that is still closing is not answered or
    ''' recorded twice.
    ''' </summary>
    Private ReadOnly m_done As New List(Of Form)
    Public ReadOnly Said As New List(Of String)

    Public Sub New(ByVal ParamArray answers() As Action(Of Form))
        For Each answer As Action(Of Form) In answers
            m_answers.Enqueue(answer)
        Next
        AddHandler m_timer.Tick, AddressOf Tick
        m_timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' Handles at most one window per tick. Its text is recorded before it is answered, and
        ' once the answers run out a window is just closed.
        For Each form As Form In Application.OpenForms
            If form.Modal And form.Visible And Not m_done.Contains(form) Then
                m_done.Add(form)
                Said.Add(TextOf(form))
                If m_answers.Count > 0 Then m_answers.Dequeue()(form) Else form.Close()
                Exit For
            End If
        Next
    End Sub

    ' A message box's title and text, or a window's title.
    Public Shared Function TextOf(ByVal form As Form) As String
        Dim field As FieldInfo = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Only Mono's message box has that field; any other window gives just its title.
        If field Is Nothing Then Return form.Text
        Return form.Text & ": " & CStr(field.GetValue(form))
    End Function

    ' Presses the button with that name or caption.
    Public Shared Function Press(ByVal caption As String) As Action(Of Form)
        ' Find returns Nothing when no button matches, and the click then throws.
        Return Sub(form) Find(Of Button)(form, caption).PerformClick()
    End Function

    ' Answers a folder picker (the suite's or Outlook's): checks, or selects, the folders so named and presses OK.
    Public Shared Function Pick(ByVal ParamArray names() As String) As Action(Of Form)
        Return Sub(form)
                   Dim tree As TreeView = Dialogs.Find(Of TreeView)(form, "tvwFolders")
                   ' Walks every node depth first with a stack. With check boxes each named node
                   ' is checked; otherwise the last named node visited stays selected.
                   Dim nodes As New Stack(Of TreeNode)(tree.Nodes.Cast(Of TreeNode)())
                   Do While nodes.Count > 0
                       Dim node As TreeNode = nodes.Pop()
                       If Array.IndexOf(names, node.Text) >= 0 Then
                           If tree.CheckBoxes Then node.Checked = True Else tree.SelectedNode = node
                       End If
                       For Each child As TreeNode In node.Nodes
                           nodes.Push(child)
                       Next
                   Loop
                   ' Pressed by name, so any picker works as long as its OK button is named cmdOK.
                   Dialogs.Press("cmdOK")(form)
               End Sub
    End Function

    ' A click on a control the user cannot reach (hidden by the designer).
    Public Shared Sub RaiseClick(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal parent As Control, ByVal caption As String) As T
        For Each child As Control In parent.Controls
            ' Matches the name, or the caption with "&" mnemonics removed, so "&Open" matches
            ' "Open". The first match in control order, searched depth first, wins.
            If TypeOf child Is T AndAlso (child.Name = caption Or child.Text.Replace("&", "") = caption) Then Return DirectCast(child, T)
            Dim inner As T = Find(Of T)(child, caption)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stops the answering; windows still open are left as they are.
        m_timer.Dispose()
    End Sub
End Class
