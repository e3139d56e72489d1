' The Utilities tools (Process Now, Undo Now, Update Now, Fix Now) started from the page, and the Attachment Save rules they rest on.
Imports AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines

Public Class ToolTests
    ''' <summary>
    ''' Status texts the host's engine records around each run; tests compare them against
    ''' f.Host.Engine.Messages, one Busy/Ready pair per run started or refused.
    ''' </summary>
    Private Const Busy As String = "EngineQueue: AttachmentSave; Status:Busy"
    Private Const Ready As String = "EngineQueue: AttachmentSave; Status:Ready"
    ''' <summary>
    ''' Display name by which Names recognises the retained paperclip, since its file name is not
    ''' compared.
    ''' </summary>
    Private Const Paperclip As String = "Paperclip retained by Attachment Save"
    ''' <summary>
    ''' Message-box text shown when a tool runs with no folders chosen; tests expect it as said(1).
    ''' </summary>
    Private Const NoFolders As String = "Attachment Save: No folders have been chosen. Please choose at least one folder first."

    ' Opens the page on the tab holding the button, clicks it as a user does and answers the windows
    ' that open; gives back what they said. The designer hides Fix Now, so its OnClick is raised.
    Private Shared Function Tool(ByVal f As Fixture, ByVal button As String, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        ' Created before the page opens so every run finds an existing save folder to write into.
        Directory.CreateDirectory(f.SaveDir)
        ' The page is opened only once per fixture, so a second call reuses it with any control
        ' state a test changed in between, as the mimic test does with chkIncludeMailboxName.
        If f.Page Is Nothing Then f.Open()
        Dim target As Button = Dialogs.Find(Of Button)(f.Page, button)
        ' Walks up the parent chain from the button to the first TabPage; a button outside every
        ' TabPage would reach Nothing and fail with a NullReferenceException.
        Dim tab As Control = target
        Do Until TypeOf tab Is TabPage
            tab = tab.Parent
        Loop
        ' Selecting the page, then letting DoEvents process the switch, makes Visible report
        ' whether the button itself is shown rather than being false only because its tab was
        ' hidden.
        DirectCast(tab.Parent, TabControl).SelectedTab = DirectCast(tab, TabPage)
        Application.DoEvents()
        ' The answers are applied, in order, to the windows that open during the click.
        Using d As New Dialogs(answers)
            ' PerformClick does nothing for a hidden button, so a hidden one such as Fix Now has
            ' its click raised directly instead.
            If target.Visible Then
                target.PerformClick()
            Else
                Dialogs.RaiseClick(target)
            End If
            ' d.Said is read before the Using block disposes d, so the caller gets the texts
            ' gathered during the click.
            Return d.Said
        End Using
    End Function

    ' Runs the steps on the tool's window after the answering tick returns, so the windows they open are answered in turn.
    Private Shared Function Later(ByVal steps As Action(Of Form)) As Action(Of Form)
        ' BeginInvoke posts the steps to the form's message queue and returns at once; a step that
        ' opens a modal window blocks until it closes, so the next answer in the list handles that
        ' window, e.g. the folder picker opened by Multi Folder is closed by the Dialogs.Pick
        ' answer before the next press.
        Return Sub(form) form.BeginInvoke(New MethodInvoker(Sub() steps(form)))
    End Function

    ' Presses the tool's buttons in order.
    Private Shared Function Run(ByVal ParamArray buttons() As String) As Action(Of Form)
        ' Each Dialogs.Press(name) yields an action applied to the same tool window; a press that
        ' opens a modal window returns only after that window is answered, so the buttons act
        ' strictly one after another.
        Return Later(Sub(form)
                         For Each name As String In buttons
                             Dialogs.Press(name)(form)
                         Next
                     End Sub)
    End Function


    ' A folder of the mailbox ("Inbox\Projects") as a new Outlook Application sees it.
    Private Shared Function Folder(ByVal folderPath As String) As Object
        ' Item(1) is the first store of the MAPI namespace; each part of the path is then looked
        ' up by name beneath the previous folder, so "Inbox\Projects" goes store, Inbox, Projects.
        Dim found As Object = New Microsoft.Office.Interop.Outlook.Application().GetNamespace("MAPI").Folders.Item(1)
        For Each name As String In folderPath.Split("\"c)
            found = found.Folders.Item(name)
        Next
        Return found
    End Function

    ' The folder's items, read again from the .eml files, in file-name order.
    Private Shared Function Items(ByVal folderPath As String) As List(Of Object)
        Dim all As Object = Folder(folderPath).Items
        Dim list As New List(Of Object)
        ' Outlook collections count from 1, hence the loop from 1 to Count.
        For i As Integer = 1 To all.Count
            list.Add(all.Item(i))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Joins attachment file names with commas in collection order, writing "paperclip" for the
    ''' retained one, e.g. "Secret.DOC,setup.exe,paperclip"; no attachments gives an empty string.
    ''' </summary>
    Private Shared Function Names(ByVal attachments As Object) As String
        Dim list As New List(Of String)
        For i As Integer = 1 To attachments.Count
            list.Add(If(attachments.Item(i).DisplayName = Paperclip, "paperclip", attachments.Item(i).FileName))
        Next
        Return String.Join(",", list)
    End Function

    ''' <summary>
    ''' Lists a folder's file names comma-joined; a missing folder gives "" just as an empty one
    ''' does, so a test cannot tell them apart.
    ''' </summary>
    Private Shared Function Files(ByVal dir As String) As String
        If Not Directory.Exists(dir) Then Return ""
        Dim list As List(Of String) = Directory.GetFiles(dir).Select(Function(p) Path.GetFileName(p)).ToList()
        ' Ordinal sorting compares character codes, so upper case precedes lower case and a space
        ' precedes a dot: "Secret.DOC" comes before "keep.txt", and "name (2).csv" before
        ' "name.csv".
        list.Sort(StringComparer.Ordinal)
        Return String.Join(",", list)
    End Function

    ' Puts a header line on top of the .eml file.
    Private Shared Sub AddHeader(ByVal file As String, ByVal header As String)
        ' The new line goes first, ahead of the existing headers, e.g. "X-Unread: True" or
        ' "X-Message-Class: IPM.Contact".
        System.IO.File.WriteAllText(file, header & vbCrLf & System.IO.File.ReadAllText(file))
    End Sub

    ''' <summary>
    ''' Swaps a fixed date text for the given time in RFC 1123 form ("r", written in UTC); a file
    ''' without that exact text is written back unchanged.
    ''' </summary>
    Private Shared Sub Redate(ByVal file As String, ByVal received As DateTimeOffset)
        System.IO.File.WriteAllText(file, System.IO.File.ReadAllText(file).Replace("Mon, 02 Nov 2026 10:00:00 +0000", received.ToString("r")))
    End Sub

    ' J13: picks two folders, saves their attachments under the save path as the page says, links them,
    ' removes them keeping a paperclip, marks the emails unread; Exit stores the folders.
    <Fact>
    Public Sub ProcessNowSavesAttachmentsOfThePickedFolders()
        ' Fixture takes setting names and values in pairs; here files go flat into the save path
        ' and ReadWrite 1 leaves saved files read-only, as checked below.
        Using f As New Fixture("ImitateOutlookFolders", "0", "ReadWrite", "1")
            f.AddEmail("Inbox", "1.eml", "Report", "Ann <ann@acme.com>", "text:Hello", "file:report.txt=R1")
            f.AddEmail("Inbox\Projects", "1.eml", "Plan", "Bob <bob@b.org>", "html:<html><body><p>Hi</p></body></html>", "file:plan.txt=P2")

            ' Starts True so the False assertion proves the Cancel button was actually read while
            ' the window was open.
            Dim cancelLeftOn As Boolean = True
            ' The answers serve, in order, the tool window, the no-folders message box raised by
            ' the first Process Now click, and the folder picker opened by Multi Folder.
            Dim said = Tool(f, "cmdProcessNow2", Later(Sub(form)
                                                             Dialogs.Press("cmdProcessNow")(form)
                                                             ' Read after the refused run has returned, showing
                                                             ' Cancel is disabled when no run is going.
                                                             cancelLeftOn = Dialogs.Find(Of Button)(form, "cmdCancel").Enabled
                                                             Run("cmdMultiFolder", "cmdProcessNow", "cmdOK")(form)
                                                         End Sub), Sub(box) box.Close(), Dialogs.Pick("Inbox", "Projects"))

            Assert.Equal(NoFolders, said(1))
            Assert.False(cancelLeftOn)
            Assert.Contains("Attachment Save Processing Status: Processing complete", said)
            ' Two pairs for two Process Now clicks: the one refused for lack of folders also
            ' reports busy and then ready.
            Assert.Equal(New String() {Busy, Ready, Busy, Ready}, f.Host.Engine.Messages)
            Assert.Equal("R1", File.ReadAllText(f.SaveDir & "report.txt"))
            Assert.Equal("P2", File.ReadAllText(f.SaveDir & "plan.txt"))
            Assert.True(File.GetAttributes(f.SaveDir & "report.txt").HasFlag(FileAttributes.ReadOnly))
            Dim mail As Object = Items("Inbox")(0)
            Assert.Equal("paperclip", Names(mail.Attachments))
            ' In a plain-text body the link goes on its own line after the text, in angle brackets
            ' and followed by a line break.
            Assert.Equal("Hello" & vbCrLf & "Attachment saved to <file:///" & f.SaveDir & "report.txt>" & vbCrLf, mail.Body)
            Assert.True(mail.UnRead)
            Dim link As String = "file:///" & f.SaveDir & "plan.txt"
            ' In HTML the link becomes a new paragraph with an anchor, inserted just before
            ' </body>.
            Assert.Contains("<p>Hi</p><p>Attachment saved to <a href=""" & link & """>" & link & "</a></p></body>", Items("Inbox\Projects")(0).HTMLBody)
            ' Exit stores each folder by index with its own name (not its path), entry ID and
            ' store ID, and the count alongside.
            Assert.Equal("2", f.Setting("ProcessNowFolderCount"))
            Assert.Equal("Inbox|Projects", f.Setting("ProcessNowFolderName0") & "|" & f.Setting("ProcessNowFolderName1"))
            Assert.Equal(Folder("Inbox\Projects").EntryID, f.Setting("ProcessNowFolderEntryId1"))
            Assert.Equal(Folder("Inbox").StoreID, f.Setting("ProcessNowFolderStoreId0"))
        End Using
    End Sub

    ' With "mimic Outlook folders" the folder's path goes below the save path, the mailbox's name first only when asked.
    <Fact>
    Public Sub ProcessNowMimicsTheFolderPathWithOrWithoutTheMailboxName()
        ' Mimicking and the mailbox name are on; removal and links are off, so only where the file
        ' lands matters.
        Using f As New Fixture("ImitateOutlookFolders", "1", "IncludeMailboxName", "1", "RemoveAttachment", "0", "AddURL", "0")
            f.AddEmail("Inbox\Projects", "1.eml", "Plan", "Bob <bob@b.org>", "text:Hi", "file:plan.txt=P")

            Tool(f, "cmdProcessNow2", Run("cmdSingleFolder", "cmdProcessNow", "cmdOK"), Dialogs.Pick("Projects"))
            ' The mailbox name, "Mailbox" here, comes first, then the folder path with forward
            ' slashes.
            Assert.Equal("plan.txt", Files(f.SaveDir & "Mailbox/Inbox/Projects"))

            ' Tool reuses the same page, so unchecking the box here changes only the second run.
            Dialogs.Find(Of CheckBox)(f.Page, "chkIncludeMailboxName").Checked = False
            Tool(f, "cmdProcessNow2", Run("cmdSingleFolder", "cmdProcessNow", "cmdOK"), Dialogs.Pick("Projects"))
            Assert.Equal("plan.txt", Files(f.SaveDir & "Inbox/Projects"))
        End Using
    End Sub

    ' Trial: the engine says "isInDemo" is "yes", so the 10th email with saved attachments ends the run with message 282-285.
    <Fact>
    Public Sub TrialLimitEndsTheRunAfterTenEmailsWithSavedAttachments()
        Using f As New Fixture("ImitateOutlookFolders", "0", "RemoveAttachment", "0", "AddURL", "0")
            ' Twelve emails 01 to 12 with one file each, plus 09x and 11x with none; in file-name
            ' order "09x.eml" follows "09.eml" because '.' sorts before 'x'.
            For i As Integer = 1 To 12
                f.AddEmail("Inbox", i.ToString("00") & ".eml", "Mail " & i, "Ann <ann@acme.com>", "text:Hi", "file:f" & i.ToString("00") & ".txt=" & i)
            Next
            f.AddEmail("Inbox", "09x.eml", "No attachment", "Ann <ann@acme.com>", "text:Hi")
            f.AddEmail("Inbox", "11x.eml", "No attachment", "Ann <ann@acme.com>", "text:Hi")

            Dim said = Tool(f, "cmdProcessNow2", Run("cmdMultiFolder", "cmdProcessNow", "cmdOK"), Dialogs.Pick("Inbox"))

            Assert.Contains("Trial Limit Reached: This trial version of Attachment Save processes the attachments of only 10 emails. Please buy the full version to process more.", said)
            Assert.DoesNotContain("Attachment Save Processing Status: Processing complete", said)
            ' The saved set shows items visited from last to first: 12, 11, 10 and down to 03 make
            ' ten emails with saved attachments, while 11x and 09x, having nothing saved, do not
            ' count, so f01 and f02 are left.
            Assert.Equal("f03.txt,f04.txt,f05.txt,f06.txt,f07.txt,f08.txt,f09.txt,f10.txt,f11.txt,f12.txt", Files(f.SaveDir))
            ' A single run, so a single pair, even though it stopped early.
            Assert.Equal(New String() {Busy, Ready}, f.Host.Engine.Messages)
        End Using
    End Sub

    ' J14 on text, RTF and HTML bodies: the paperclip goes, each linked file is attached again and
    ' its link erased, and with "Delete file" on the file is deleted; Exit stores the choices.
    <Fact>
    Public Sub UndoNowReattachesTheFilesAndErasesTheLinks()
        ' The current value is kept so Finally can restore it for later tests.
        Dim trash As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Using f As New Fixture()
            Try
                ' Points the freedesktop trash at the test root, so files that Undo deletes land
                ' in share/Trash/files where the assertion below looks.
                Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(f.Root, "share"))
                Directory.CreateDirectory(f.SaveDir)
                f.AddEmail("Inbox", "1.eml", "Text", "Ann <ann@acme.com>", "text:Hello", "file:a.txt=AAA")
                f.AddEmail("Inbox", "2.eml", "Rich", "Ann <ann@acme.com>", "rtf:{\rtf1\ansi Dear Ann\par }", "file:b.txt=BB")
                f.AddEmail("Inbox", "3.eml", "Html", "Ann <ann@acme.com>", "html:<html><body><p>Hi</p></body></html>", "file:c.txt=C")
                ' Each email is first processed with a link added and the attachment removed, so
                ' Undo has a link and a paperclip to work from; 1 means something was saved.
                For Each mail As Object In Items("Inbox")
                    Assert.Equal(1, CheckForAttachments(mail, 1, 1, 0, 1, 1, 0, f.SaveDir, False))
                Next
                Assert.Contains("Attachment saved to", Items("Inbox")(1).RTFBody)

                Dim said = Tool(f, "cmdUndo", Later(Sub(form)
                                                         ' Delete File is ticked before the first, refused
                                                         ' Undo click and stays ticked for the real run.
                                                         Dialogs.Find(Of CheckBox)(form, "chkDeleteFile").Checked = True
                                                         Run("cmdUndo", "cmdMultiFolder", "cmdUndo", "cmdOK")(form)
                                                     End Sub), Sub(box) box.Close(), Dialogs.Pick("Inbox"))

                Assert.Equal(NoFolders, said(1))
                Assert.Contains("Undo Complete: The saved files have been attached to their emails again and the links removed.", said)
                Assert.Equal(New String() {Busy, Ready, Busy, Ready}, f.Host.Engine.Messages)
                Dim mails = Items("Inbox")
                Assert.Equal("a.txt|b.txt|c.txt", String.Join("|", mails.Select(Function(m) Names(m.Attachments))))
                ' Size 3 matches the three bytes of "AAA", showing the file's content was attached
                ' again, not just its name.
                Assert.Equal(3, mails(0).Attachments.Item(1).Size)
                ' Each body is restored exactly as first written in its format, with only the link
                ' removed.
                Assert.Equal("Hello" & vbCrLf, mails(0).Body)
                Assert.Equal("{\rtf1\ansi Dear Ann\par }", mails(1).RTFBody)
                Assert.Equal("<html><body><p>Hi</p></body></html>", mails(2).HTMLBody)
                ' The save folder ends empty while the files appear in the trash, so Delete File
                ' moves them there rather than erasing them.
                Assert.Equal("", Files(f.SaveDir))
                Assert.Equal("a.txt,b.txt,c.txt", Files(Path.Combine(f.Root, "share", "Trash", "files")))
                ' Exit stores the folder list and the Delete File choice.
                Assert.Equal("1|Inbox|1", f.Setting("UndoFolderCount") & "|" & f.Setting("UndoFolderName0") & "|" & f.Setting("UndoDeleteFile"))
            Finally
                Environment.SetEnvironmentVariable("XDG_DATA_HOME", trash)
            End Try
        End Using
    End Sub

    ' J15: one folder from Outlook's picker; Execute, disabled while the search text is blank, replaces
    ' the text in any case in mail bodies by their format and in a contact's body; "138 N 139".
    <Fact>
    Public Sub UpdateNowReplacesTextInTheItemsOfTheChosenFolder()
        Using f As New Fixture()
            ' The same path in several cases: one RTF copy with backslashes doubled as RTF escapes
            ' them, a contact made by the message-class header, and one match outside the chosen
            ' folder.
            f.AddEmail("Inbox\Projects", "1.eml", "Text", "Ann <ann@acme.com>", "text:Call C:\ACME\docs today")
            f.AddEmail("Inbox\Projects", "2.eml", "Html", "Ann <ann@acme.com>", "html:<html><body><p>C:\Acme\docs rocks</p></body></html>")
            f.AddEmail("Inbox\Projects", "3.eml", "Rich", "Ann <ann@acme.com>", "rtf:{\rtf1\ansi Visit C:\\Acme\\docs\par }")
            AddHeader(f.AddEmail("Inbox\Projects", "4.eml", "Carl", "Carl <carl@c.org>", "text:Works at c:\aCmE\docs"), "X-Message-Class: IPM.Contact")
            f.AddEmail("Inbox", "1.eml", "Elsewhere", "Ann <ann@acme.com>", "text:C:\ACME\docs")
            ' Starts True so the False assertion shows Execute was actually read while the text
            ' was blank.
            Dim enabledWhileBlank As Boolean = True

            Dim said = Tool(f, "cmdUpdateNow", Later(Sub(form)
                                                           ' Choose Folder opens the folder picker, answered by
                                                           ' Dialogs.Pick("Projects"); no message box comes
                                                           ' first, so that is the next answer.
                                                           Dialogs.Press("cmdChooseFolder")(form)
                                                           Dim execute As Button = Dialogs.Find(Of Button)(form, "cmdExecute")
                                                           ' Two spaces count as blank, so whitespace-only
                                                           ' search text keeps Execute disabled.
                                                           Dialogs.Find(Of TextBox)(form, "txtSearchFor").Text = "  "
                                                           enabledWhileBlank = execute.Enabled
                                                           ' Lower-case search text, still matched against
                                                           ' every case found in the items.
                                                           Dialogs.Find(Of TextBox)(form, "txtSearchFor").Text = "c:\acme\docs"
                                                           Dialogs.Find(Of TextBox)(form, "txtReplaceWith").Text = "D:\Widgets"
                                                           Run("cmdExecute", "cmdExit")(form)
                                                       End Sub), Dialogs.Pick("Projects"))

            Assert.False(enabledWhileBlank)
            ' Four: the three mails and the contact; the Inbox email outside the chosen folder is
            ' not counted.
            Assert.Contains("Update Complete: 4 items updated.", said)
            Assert.Equal(New String() {Busy, Ready}, f.Host.Engine.Messages)
            Dim mails = Items("Inbox\Projects")
            Assert.Equal("Call D:\Widgets today", mails(0).Body)
            Assert.Contains("<p>D:\Widgets rocks</p>", mails(1).HTMLBody)
            ' In RTF the replacement's backslash is written doubled, keeping the body's escaping
            ' intact.
            Assert.Equal("{\rtf1\ansi Visit D:\\Widgets\par }", mails(2).RTFBody)
            ' The header turns the item into a ContactItem, and its body is replaced as well.
            Assert.Equal("ContactItem", TypeName(mails(3)))
            Assert.Equal("Works at D:\Widgets", mails(3).Body)
            Assert.Equal("C:\ACME\docs", Items("Inbox")(0).Body)
        End Using
    End Sub

    ' J16: in the watched folders, emails whose one attachment is paperclip.ico get each bare file:/// link
    ' wrapped in < >; a link already wrapped, and an email with another attachment, are left alone.
    <Fact>
    Public Sub FixNowWrapsBareLinksOnlyInPaperclipEmails()
        Using f As New Fixture()
            ' Run before any folder is stored, so the hidden Fix Now button, clicked through
            ' RaiseClick, refuses with the no-folders message.
            Assert.Equal(NoFolders, Tool(f, "cmdFixNow", Run("cmdExecute", "cmdExit"))(1))
            Assert.Equal(New String() {Busy, Ready}, f.Host.Engine.Messages)
            ' Cleared so the later assertion counts only the second run.
            f.Host.Engine.Messages.Clear()
            Dim inbox As Object = Folder("Inbox")
            ' Writes the watched-folder list straight into the stored settings: one folder, Inbox,
            ' with its entry and store IDs.
            SaveSetting("Elneto", "AttachmentSave", "FolderCount", "1")
            SaveSetting("Elneto", "AttachmentSave", "FolderName0", "Inbox")
            SaveSetting("Elneto", "AttachmentSave", "FolderEntryId0", inbox.EntryID)
            SaveSetting("Elneto", "AttachmentSave", "FolderStoreId0", inbox.StoreID)
            ' A bare link followed by a line break; its case is kept when it is wrapped.
            f.AddEmail("Inbox", "1.eml", "Bare", "Ann <ann@acme.com>", "text:Attachment saved to file:///Saved/Report.txt" & vbCrLf & "Bye", "file:paperclip.ico=x")
            f.AddEmail("Inbox", "2.eml", "Rich", "Ann <ann@acme.com>", "rtf:{\rtf1\ansi Attachment saved to file:///saved/Memo.txt\par }", "file:paperclip.ico=x")
            Dim wrapped As String = f.AddEmail("Inbox", "3.eml", "Wrapped", "Ann <ann@acme.com>", "text:Attachment saved to <file:///saved/notes.md>" & vbCrLf, "file:paperclip.ico=x")
            Dim other As String = f.AddEmail("Inbox", "4.eml", "Other", "Ann <ann@acme.com>", "text:Attachment saved to file:///saved/list.txt" & vbCrLf, "file:list.txt=x")
            ' Raw file texts of the two emails that must stay as they are, compared after the run
            ' to prove neither was rewritten.
            Dim before As String = File.ReadAllText(wrapped) & File.ReadAllText(other)

            Dim said = Tool(f, "cmdFixNow", Run("cmdExecute", "cmdExit"))

            ' Only the plain-text and RTF emails with bare links count.
            Assert.Contains("Fix Complete: 2 items updated.", said)
            Assert.Equal(New String() {Busy, Ready}, f.Host.Engine.Messages)
            Dim mails = Items("Inbox")
            Assert.Equal("Attachment saved to <file:///Saved/Report.txt>" & vbCrLf & "Bye", mails(0).Body)
            Assert.Equal("{\rtf1\ansi Attachment saved to <file:///saved/Memo.txt>\par }", mails(1).RTFBody)
            Assert.Equal(before, File.ReadAllText(wrapped) & File.ReadAllText(other))
        End Using
    End Sub

    ' "Save only": subject, sender (name or address), attachment name, size in KB and received date,
    ' each on its own and all together; save all ignores them.
    <Fact>
    Public Sub CheckForAttachmentsKeepsWhatPassesEveryFilterSwitchedOn()
        ' Filter values: subject holds "invoice", sender matches by name or address, attachment
        ' name holds "report", size above 1 KB, and a received-date limit of 30 days.
        Using f As New Fixture("SubjectLine", "invoice", "EmailFrom", "acme", "AttachmentName", "report", "AttachmentSize", "1", "ReceivedDate", "30")
            ' 1025 bytes is just over 1 KB, while 1024 is exactly 1 KB and does not pass the size
            ' filter.
            Dim big As String = New String("x"c, 1025), small As String = New String("s"c, 1024)
            Redate(f.AddEmail("Inbox", "a.eml", "INVOICE May", "Ann <ann@acme.com>", "text:a", "file:a-report.txt=" & big, "file:a-note.txt=" & small), Now.AddDays(-60))
            Redate(f.AddEmail("Inbox", "b.eml", "Lunch", "Acme Sales <sales@b.org>", "text:b", "file:b-report.txt=" & small), Now.AddDays(-2))
            Redate(f.AddEmail("Inbox", "c.eml", "invoice june", "Carl <carl@c.org>", "text:c", "file:c-big.txt=" & big), Now.AddDays(-60))
            Redate(f.AddEmail("Inbox", "d.eml", "Other", "Dora <dora@d.org>", "text:d", "file:d-report.txt=" & big), Now.AddDays(-2))
            ' Each call switches the listed filters on and every other one off, so each case
            ' starts from the same settings.
            Dim filters() As String = {"SubjectLineEnabled", "EmailFromEnabled", "AttachmentNameEnabled", "AttachmentSizeEnabled", "ReceivedDateEnabled"}
            Dim saved = Function(saveAll As Integer, switchedOn() As String) As String
                            For Each key As String In filters
                                SaveSetting("Elneto", "AttachmentSave", key, If(switchedOn.Contains(key), "1", "0"))
                            Next
                            ' A fresh folder per call keeps files saved by earlier calls out of
                            ' the listing; the trailing "/" lets file names be appended directly.
                            Dim root As String = Path.Combine(f.Root, Guid.NewGuid().ToString("N")) & "/"
                            Directory.CreateDirectory(root)
                            Dim results As String = ""
                            For Each mail As Object In Items("Inbox")
                                ' Each email's return value is appended, giving one digit per
                                ' email in the order a, b, c, d.
                                results &= CheckForAttachments(mail, saveAll, 3, 0, 0, 0, 0, root, False)
                            Next
                            Return results & " " & Files(root)
                        End Function

            ' Subject: the upper-case and lower-case subjects both match, so case is ignored:
            ' 1010.
            Assert.Equal("1010 a-note.txt,a-report.txt,c-big.txt", saved(0, {"SubjectLineEnabled"}))
            ' Sender: a matches by address and b by its display name: 1100.
            Assert.Equal("1100 a-note.txt,a-report.txt,b-report.txt", saved(0, {"EmailFromEnabled"}))
            ' The name filter works per file: a saves only a-report.txt, and d qualifies as well:
            ' 1101.
            Assert.Equal("1101 a-report.txt,b-report.txt,d-report.txt", saved(0, {"AttachmentNameEnabled"}))
            ' Size: the three 1025-byte files pass; b's only file is 1024 bytes, so b gives 0:
            ' 1011.
            Assert.Equal("1011 a-report.txt,c-big.txt,d-report.txt", saved(0, {"AttachmentSizeEnabled"}))
            ' Date: a and c, dated 60 days back, pass while b and d, two days old, do not, so the
            ' filter keeps emails older than 30 days.
            Assert.Equal("1010 a-note.txt,a-report.txt,c-big.txt", saved(0, {"ReceivedDateEnabled"}))
            ' All five together leave only a, and of its files only a-report.txt, since a-note.txt
            ' fails both name and size.
            Assert.Equal("1000 a-report.txt", saved(0, filters))
            ' With saveAll 1 every filter is ignored and every file saved.
            Assert.Equal("1111 a-note.txt,a-report.txt,b-report.txt,c-big.txt,d-report.txt", saved(1, filters))
        End Using
    End Sub

    ' ExclusionList names files and *.ext in any case; the retained paperclip is never saved again.
    <Fact>
    Public Sub CheckForAttachmentsSkipsExclusionsAndTheRetainedPaperclip()
        ' Entries are separated by "; " and match whole names or extensions regardless of case.
        Using f As New Fixture("ExclusionList", "secret.doc; *.EXE")
            Directory.CreateDirectory(f.SaveDir)
            f.AddEmail("Inbox", "1.eml", "Files", "Ann <ann@acme.com>", "text:Hi", "file:Secret.DOC=s", "file:setup.exe=e", "file:keep.txt=k")

            ' Returns 1 because keep.txt is saved; the two excluded files stay attached and the
            ' saved one gives way to a paperclip at the end.
            Assert.Equal(1, CheckForAttachments(Items("Inbox")(0), 1, 3, 0, 0, 1, 0, f.SaveDir, False))
            Assert.Equal("keep.txt", Files(f.SaveDir))
            Assert.Equal("Secret.DOC,setup.exe,paperclip", Names(Items("Inbox")(0).Attachments))

            ' An empty list excludes nothing, so the second call saves the two files left over.
            SaveSetting("Elneto", "AttachmentSave", "ExclusionList", "")
            Assert.Equal(1, CheckForAttachments(Items("Inbox")(0), 1, 3, 0, 0, 1, 0, f.SaveDir, False))
            Assert.Equal("Secret.DOC,keep.txt,setup.exe", Files(f.SaveDir))
            Assert.Equal("paperclip", Names(Items("Inbox")(0).Attachments))
            ' Only the retained paperclip remains and it is not saved, so the call returns 0 and
            ' the folder is unchanged.
            Assert.Equal(0, CheckForAttachments(Items("Inbox")(0), 1, 3, 0, 0, 1, 0, f.SaveDir, False))
            Assert.Equal("Secret.DOC,keep.txt,setup.exe", Files(f.SaveDir))
        End Using
    End Sub

    ' The rename template's keywords, characters a file name may not hold replaced; then the first free
    ' "name (n).ext", unless overwriting is on (even over a read-only copy); read-only and read/write.
    <Fact>
    Public Sub CheckForAttachmentsRenamesAndTakesTheFirstFreeName()
        ' Template keywords joined with underscores, with the received date formatted yyyy-MM-dd.
        Using f As New Fixture("AutomaticRename", "1", "AutomaticRenameKeywords", "<subject>_<sender name>_<sender address>_<received date>_<attachment name>", "AutomaticRenameDateTimeFormat", "yyyy-MM-dd")
            Directory.CreateDirectory(f.SaveDir)
            Dim received As New DateTimeOffset(2020, 5, 1, 12, 0, 0, TimeSpan.Zero)
            Redate(f.AddEmail("Inbox", "1.eml", "Q3: plan/v2", "Ann <ann@acme.com>", "text:Hi", "file:data.csv=1,2"), received)
            ' Expected name: ':' and '/' in the subject become '-', the date is the received time
            ' in local time, and the attachment name loses its extension, which is added back on
            ' saving.
            Dim name As String = "Q3- plan-v2_Ann_ann@acme.com_" & received.LocalDateTime.ToString("yyyy-MM-dd") & "_data"

            ' The first call, with read-only 1, takes the plain name; the next two find it taken
            ' and get " (2)" and " (3)", left writable.
            For Each readWrite As Integer In {1, 0, 0}
                Assert.Equal(1, CheckForAttachments(Items("Inbox")(0), 1, 3, 0, 0, 0, readWrite, f.SaveDir, False))
            Next
            Assert.Equal(name & " (2).csv," & name & " (3).csv," & name & ".csv", Files(f.SaveDir))
            Assert.True(File.GetAttributes(f.SaveDir & name & ".csv").HasFlag(FileAttributes.ReadOnly))
            Assert.False(File.GetAttributes(f.SaveDir & name & " (2).csv").HasFlag(FileAttributes.ReadOnly))

            ' The read-only flag is lifted only to plant old content and then set again, so
            ' overwriting must cope with a read-only file.
            File.SetAttributes(f.SaveDir & name & ".csv", FileAttributes.Normal)
            File.WriteAllText(f.SaveDir & name & ".csv", "old")
            File.SetAttributes(f.SaveDir & name & ".csv", FileAttributes.ReadOnly)
            SaveSetting("Elneto", "AttachmentSave", "OverwriteWanted", "1")
            ' With OverwriteWanted on, the plain name is reused: content replaced, read-only
            ' cleared with the last number 2, and no new file made.
            Assert.Equal(1, CheckForAttachments(Items("Inbox")(0), 1, 3, 0, 0, 0, 2, f.SaveDir, False))
            Assert.Equal("1,2", File.ReadAllText(f.SaveDir & name & ".csv"))
            Assert.False(File.GetAttributes(f.SaveDir & name & ".csv").HasFlag(FileAttributes.ReadOnly))
            Assert.Equal(3, Directory.GetFiles(f.SaveDir).Length)
        End Using
    End Sub

    ' After saving, post-processing 0 marks the email read, 1 unread, 2 deletes it; an email with nothing saved is left as it was.
    <Fact>
    Public Sub CheckForAttachmentsMarksReadUnreadOrDeletes()
        Using f As New Fixture()
            Directory.CreateDirectory(f.SaveDir)
            ' X-Unread starts this email unread, so marking it read becomes visible.
            AddHeader(f.AddEmail("Inbox", "1.eml", "Read", "Ann <ann@acme.com>", "text:Hi", "file:1.txt=1"), "X-Unread: True")
            f.AddEmail("Inbox", "2.eml", "Unread", "Ann <ann@acme.com>", "text:Hi", "file:2.txt=2")
            f.AddEmail("Inbox", "3.eml", "Delete", "Ann <ann@acme.com>", "text:Hi", "file:3.txt=3")
            Dim untouched As String = f.AddEmail("Inbox", "4.eml", "Nothing", "Ann <ann@acme.com>", "text:Hi")
            AddHeader(untouched, "X-Unread: True")
            Dim before As String = File.ReadAllText(untouched)
            Dim mails = Items("Inbox")

            For i As Integer = 0 To 3
                ' Post-processing 0, 1 and 2 go to the first three emails; the fourth, which has
                ' no attachment, gets 0 yet must stay byte for byte as it was.
                CheckForAttachments(mails(i), 1, If(i = 3, 0, i), 0, 0, 0, 0, f.SaveDir, False)
            Next

            mails = Items("Inbox")
            ' Three left because the email processed with 2 moved to Deleted Items.
            Assert.Equal(3, mails.Count)
            Assert.False(mails(0).UnRead)
            Assert.True(mails(1).UnRead)
            Assert.Equal("Delete", Items("Deleted Items")(0).Subject)
            Assert.Equal(before, File.ReadAllText(untouched))
            Assert.Equal("1.txt,2.txt,3.txt", Files(f.SaveDir))
        End Using
    End Sub

    ' In Sent Items (known to Process Now by the folder's name) "remove sent attachments" decides the
    ' removal instead of the page's remove option; "delete sent attachments" removes them unsaved.
    <Fact>
    Public Sub SentItemsFollowTheirOwnRemoveAndDeleteOptions()
        ' The page's remove option is off while the Sent Items one is on, so only the sent email
        ' loses its attachment.
        Using f As New Fixture("ImitateOutlookFolders", "0", "RemoveAttachment", "0", "AddURL", "0", "SendRemoveAttachments", "1")
            f.AddEmail("Inbox", "1.eml", "In", "Ann <ann@acme.com>", "text:Hi", "file:in.txt=i")
            f.AddEmail("Sent Items", "1.eml", "Out", "Me <me@a.org>", "text:Hi", "file:out.txt=o")

            Tool(f, "cmdProcessNow2", Run("cmdMultiFolder", "cmdProcessNow", "cmdOK"), Dialogs.Pick("Inbox", "Sent Items"))

            ' Both files are saved; only the removal differs by folder.
            Assert.Equal("in.txt,out.txt", Files(f.SaveDir))
            Assert.Equal("in.txt", Names(Items("Inbox")(0).Attachments))
            Assert.Equal("paperclip", Names(Items("Sent Items")(0).Attachments))

            SaveSetting("Elneto", "AttachmentSave", "SendDeleteAttachments", "1")
            f.AddEmail("Sent Items", "2.eml", "Gone", "Me <me@a.org>", "text:Hi", "file:gone.txt=g", "file:also.txt=a")
            ' The final True marks the item as sent; it returns 0 since nothing is saved, the
            ' folder gains no file, both attachments give way to one paperclip, and the body gets
            ' no link line.
            Assert.Equal(0, CheckForAttachments(Items("Sent Items")(1), 1, 3, 0, 1, 0, 0, f.SaveDir, True))
            Assert.Equal("in.txt,out.txt", Files(f.SaveDir))
            Assert.Equal("paperclip", Names(Items("Sent Items")(1).Attachments))
            Assert.Equal("Hi", Items("Sent Items")(1).Body)
        End Using
    End Sub

    ' Cancel, clicked while Process Now runs, stops it after the item it is on; Process Now, Exit and Esc do nothing then.
    <Fact>
    Public Sub CancelStopsProcessNowAfterTheCurrentItem()
        Using f As New Fixture("ImitateOutlookFolders", "0", "RemoveAttachment", "0", "AddURL", "0")
            For i As Integer = 1 To 3
                f.AddEmail("Inbox", i & ".eml", "Mail " & i, "Ann <ann@acme.com>", "text:Hi", "file:f" & i & ".txt=" & i)
            Next

            ' Multi Folder is pressed, a second batch is queued, then Process Now starts; the
            ' queued batch runs while the run lets window messages through.
            Dim said = Tool(f, "cmdProcessNow2", Later(Sub(form)
                                                           Dialogs.Press("cmdMultiFolder")(form)
                                                           form.BeginInvoke(New MethodInvoker(Sub()
                                                                                                  ' Process Now, OK and Esc pressed mid-run must have
                                                                                                  ' no effect, as the single run and single completion
                                                                                                  ' message show.
                                                                                                  Dialogs.Press("cmdProcessNow")(form)
                                                                                                  Dialogs.Press("cmdOK")(form)
                                                                                                  ' OnKeyPress is Protected, so reflection calls it
                                                                                                  ' with character 27, Esc, to imitate the key.
                                                                                                  GetType(Form).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, New Object() {New KeyPressEventArgs(ChrW(27))})
                                                                                                  ' Cancel then stops the run after the item in hand.
                                                                                                  Dialogs.Press("cmdCancel")(form)
                                                                                              End Sub))
                                                           Dialogs.Press("cmdProcessNow")(form)
                                                           Dialogs.Press("cmdOK")(form)
                                                       End Sub), Dialogs.Pick("Inbox"))

            ' Exactly one completion message: the mid-run clicks neither started nor repeated a
            ' run.
            Assert.Equal(1, said.Where(Function(text) text = "Attachment Save Processing Status: Processing complete").Count())
            Assert.Equal(New String() {Busy, Ready}, f.Host.Engine.Messages)
            ' Only f3.txt: the run starts from the last item and stops after it.
            Assert.Equal("f3.txt", Files(f.SaveDir))
        End Using
    End Sub

    ' LinkLocation "Top" puts the link before the body, in each format.
    <Fact>
    Public Sub LinksGoOnTopWhenAsked()
        Using f As New Fixture("LinkLocation", "Top")
            Directory.CreateDirectory(f.SaveDir)
            f.AddEmail("Inbox", "1.eml", "Text", "Ann <ann@acme.com>", "text:Hello", "file:a.txt=A")
            f.AddEmail("Inbox", "2.eml", "Rich", "Ann <ann@acme.com>", "rtf:{\rtf1\ansi Dear Ann\par }", "file:b.txt=B")
            f.AddEmail("Inbox", "3.eml", "Html", "Ann <ann@acme.com>", "html:<html><body><p>Hi</p></body></html>", "file:c.txt=C")
            For Each mail As Object In Items("Inbox")
                CheckForAttachments(mail, 1, 1, 0, 1, 0, 0, f.SaveDir, False)
            Next

            Dim mails = Items("Inbox")
            ' Text: the link line comes first, then the original body.
            Assert.StartsWith("Attachment saved to <file:///" & f.SaveDir & "a.txt>" & vbCrLf & "Hello", mails(0).Body)
            ' The RTF email is checked through its plain-text Body, which starts with the link.
            Assert.StartsWith("Attachment saved to <file:///" & f.SaveDir & "b.txt>", mails(1).Body)
            ' HTML: the link paragraph comes straight after <body>, before the existing paragraph;
            ' the pattern leaves the path and link text open.
            Assert.Matches("<body><p>Attachment saved to <a href=""file:///[^""]*c.txt"">[^<]*</a></p><p>Hi</p>", mails(2).HTMLBody)
        End Using
    End Sub

End Class
