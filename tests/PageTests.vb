' The page's jobs (J1-J12, J17) through UC1 as the host joins it, then the rules they rest on: error order, size bounds, Apply, folder keys, loading, hotkey text.
Imports System.Reflection

''' <summary>
''' Each test builds a Fixture with fresh settings and a fresh mailbox folder, then opens UC1
''' through it. When a modal window will appear, the action is wrapped in a Dialogs whose answers
''' are used in the order the windows open. Results are read back from the stored settings, the
''' host's recorded help and engine messages, and the page's controls. A test with no Dialogs
''' expects no modal window, since nothing would close one.
''' </summary>
Public Class PageTests

    ''' <summary>
    ''' These are the exact texts the page is expected to report. An error reaches the host after an
    ''' empty help text, as "|" plus the text. A message box reads as "Attachment Save: " plus the
    ''' text through Dialogs.TextOf.
    ''' </summary>
    Private Const SubjectError As String = "You have 'If Subject Contains' checked, but haven't entered any subject text in the edit field to the right"
    Private Const NameError As String = "You have 'If Filename Contains' checked, but haven't entered any attachment names in the edit field to the right"
    Private Const FromError As String = "You have 'If From: Contains' checked, but haven't entered any name text in the edit field to the right."
    Private Const SizeError As String = "You have 'If Attachment Size is greater than' checked, but haven't entered any size in the edit field to the right."
    Private Const FolderError As String = "You must supply a location, on disk, to store the attachments."
    Private Const SizeRefused As String = "Attachment Save: The attachment size must be a whole number of KB from 1 to 999999998."

    ' The texts of every control of the last file or folder dialog answered below.
    Private Shared ReadOnly Shown As New List(Of String)

    ''' <summary>
    ''' Searches the whole control tree by name or caption. A misspelled name yields Nothing, so the
    ''' failure shows as a NullReferenceException where the control is used rather than as a failed
    ''' assertion.
    ''' </summary>
    Private Shared Function C(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return Dialogs.Find(Of T)(parent, name)
    End Function

    ' The pointer moving over the control.
    Private Shared Sub Hover(ByVal control As Control)
        ' OnMouseMove is protected, so it is reached by reflection. Calling it raises MouseMove as
        ' a real move would, at the point (2, 2) just inside the control, with no button held.
        GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {New MouseEventArgs(MouseButtons.None, 0, 2, 2, 0)})
    End Sub

    ' A check box set as a click sets it (Mono's Checked setter raises no CheckStateChanged).
    Private Shared Sub Check(ByVal box As CheckBox, ByVal value As Boolean)
        ' Assigning the state the box already has raises nothing, so a test that needs the page to
        ' react must change the state.
        box.CheckState = If(value, CheckState.Checked, CheckState.Unchecked)
    End Sub

    ''' <summary>
    ''' Collects texts depth first, each control before its children, so Shown holds every caption
    ''' and label of the window, nested ones included.
    ''' </summary>
    Private Shared Sub Remember(ByVal parent As Control)
        For Each child As Control In parent.Controls
            Shown.Add(child.Text)
            Remember(child)
        Next
    End Sub

    ' Mono's open-file dialog: the path typed as the file name, then Open.
    Private Shared Function ChooseFile(ByVal file As String) As Action(Of Form)
        Return Sub(form)
                   ' Cleared first so that Shown holds only this dialog's texts and none from a
                   ' window answered earlier.
                   Shown.Clear()
                   Remember(form)
                   ' The exact-type test leaves out ComboBox subclasses. Of the plain ones, the
                   ' topmost is taken as the file-name box, so typing a full path there picks the
                   ' file without walking folders.
                   Dim boxes As List(Of ComboBox) = form.Controls.OfType(Of ComboBox)().Where(Function(box) box.GetType() Is GetType(ComboBox)).OrderBy(Function(box) box.Top).ToList()
                   boxes(0).Text = file
                   Dialogs.Press("Open")(form)
               End Sub
    End Function

    ' Mono's folder dialog: the tree opened down to the folder as a user would, the folder selected, then OK.
    Private Shared Function ChooseFolder(ByVal folder As String) As Action(Of Form)
        Return Sub(form)
                   Shown.Clear()
                   Remember(form)
                   ' Only direct children of the form are searched, so the tree must sit directly
                   ' on the dialog; First throws if there is none.
                   Dim tree As TreeView = form.Controls.OfType(Of TreeView)().First()
                   ' RealPath values are compared without a trailing "/", so the target is trimmed
                   ' the same way. If no node matches, the selection becomes Nothing.
                   tree.SelectedNode = OpenDownTo(tree.Nodes, folder.TrimEnd("/"c))
                   Dialogs.Press("OK")(form)
               End Sub
    End Function

    Private Shared Function OpenDownTo(ByVal nodes As TreeNodeCollection, ByVal folder As String) As TreeNode
        For Each node As TreeNode In nodes
            ' RealPath is read by reflection from the node's own type. A node type without that
            ' property would make GetProperty return Nothing, and this line would throw.
            Dim real As String = CStr(node.GetType().GetProperty("RealPath", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(node))
            If real = folder Then Return node
            ' The top two levels are always opened, deeper nodes only when the target lies below
            ' them. For "/tmp/astestX/Mailbox", a node for "/tmp" is opened and one for "/usr" is
            ' passed by. A node for "/" opens for any target, because trimming and re-adding the
            ' slash leaves "/".
            If node.Level < 2 OrElse folder.StartsWith(real.TrimEnd("/"c) & "/") Then
                ' Expanded before its children are searched, as a user opening the tree would do.
                node.Expand()
                Dim inner As TreeNode = OpenDownTo(node.Nodes, folder)
                If inner IsNot Nothing Then Return inner
            End If
        Next
        Return Nothing
    End Function

    Private Shared Function LogFile() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Elneto", "AttachmentSave.log")
    End Function

    ''' <summary>
    ''' Returns only what was written after the length recorded earlier, so lines from earlier tests
    ''' cannot match. It assumes the log only grows, since a shorter file would make Substring
    ''' throw.
    ''' </summary>
    Private Shared Function LogSince(ByVal length As Long) As String
        If Not System.IO.File.Exists(LogFile()) Then Return ""
        Return System.IO.File.ReadAllText(LogFile()).Substring(CInt(length))
    End Function

    Private Shared Function LogLength() As Long
        ' Counted in characters from ReadAllText, the same unit LogSince cuts by, so a non-ASCII
        ' line earlier in the log does not shift the cut.
        Return If(System.IO.File.Exists(LogFile()), System.IO.File.ReadAllText(LogFile()).Length, 0)
    End Function

    ' J1
    <Fact>
    Public Sub OpenShowsLabelsAndSavedSettings()
        ' Fixture arguments are key and value pairs stored before the page loads. A stored "1" is
        ' expected to show as a checked box.
        Using f As New Fixture("SubjectLineEnabled", "1", "SubjectLine", "invoice", "ReceivedDate", "60")
            Dim page = f.Open()
            Assert.Equal("Make attachment(s) read only", Dialogs.Find(Of RadioButton)(page, "optReadWriteStatusReadOnly").Text)
            Assert.Equal(CheckState.Checked, Dialogs.Find(Of CheckBox)(page, "chkSaveBySubject").CheckState)
            Assert.Equal("invoice", Dialogs.Find(Of TextBox)(page, "txtSaveBySubject").Text)
            Assert.Equal("60", Dialogs.Find(Of ComboBox)(page, "cboSaveByReceivedDate").Text)
            Assert.Equal(2, Dialogs.Find(Of ComboBox)(page, "cboLinkLocation").Items.Count)
            ' Loading stored values must not count as an edit.
            Assert.False(page.Dirty)
        End Using
    End Sub

    ' J2
    <Fact>
    Public Sub EditingMarksDirtyAndLinksControls()
        Using f As New Fixture()
            Dim page = f.Open()
            ' Clearing the subject text and typing a file name is expected to uncheck the subject
            ' filter, check the name filter and switch the rule to Save only.
            C(Of TextBox)(page, "txtSaveBySubject").Text = ""
            C(Of TextBox)(page, "txtSaveByName").Text = "report"
            Assert.True(page.Dirty)
            ' StatusChanges counts the host's OnStatusChange calls, so an edit must notify the
            ' host.
            Assert.True(f.Host.StatusChanges > 0)
            Assert.True(C(Of CheckBox)(page, "chkSaveByName").Checked And Not C(Of CheckBox)(page, "chkSaveBySubject").Checked)
            Assert.True(C(Of RadioButton)(page, "optFilteringRuleSaveOnly").Checked)
            C(Of TextBox)(page, "txtSaveBySubject").Text = "invoice"
            Assert.True(C(Of CheckBox)(page, "chkSaveBySubject").Checked)
            C(Of TextBox)(page, "txtSaveByName").Text = ""
            ' Choosing Save all unchecks every filter box. Switching back to Save only then
            ' rechecks just the filters that have text, so subject ("invoice") comes back and name
            ' ("") does not.
            C(Of RadioButton)(page, "optFilteringRuleSaveAll").Checked = True
            Assert.False(C(Of CheckBox)(page, "chkSaveBySubject").Checked Or C(Of CheckBox)(page, "chkSaveByName").Checked)
            C(Of RadioButton)(page, "optFilteringRuleSaveOnly").Checked = True
            Assert.True(C(Of CheckBox)(page, "chkSaveBySubject").Checked)
            Assert.False(C(Of CheckBox)(page, "chkSaveByName").Checked)
            C(Of RadioButton)(page, "optFilteringRuleSaveAll").Checked = True
            ' Typing into the From box while Save all is chosen is expected to leave the focus in
            ' that box. The same is asserted for the size box below.
            C(Of TextBox)(page, "txtSaveByFrom").Text = "b"
            Assert.True(C(Of TextBox)(page, "txtSaveByFrom").Focused)
            Check(C(Of CheckBox)(page, "chkSaveByAttachmentSize"), True)
            C(Of RadioButton)(page, "optFilteringRuleSaveAll").Checked = True
            C(Of TextBox)(page, "txtSaveByAttachmentSize").Text = "50"
            Assert.True(C(Of TextBox)(page, "txtSaveByAttachmentSize").Focused)

            ' Checking the execute box enables its trigger list, command line and browse button
            ' together.
            Check(C(Of CheckBox)(page, "chkExecute"), True)
            Assert.True(C(Of ComboBox)(page, "cboExecuteOn").Enabled And C(Of TextBox)(page, "txtExecuteCommandLine").Enabled And C(Of Button)(page, "cmdExecuteBrowseForProgram").Enabled)
            Dim remove = C(Of CheckBox)(page, "chkSendRemoveAttachments")
            Dim delete = C(Of CheckBox)(page, "chkSendDeleteAttachments")
            ' Deleting attachments depends on removing them: the delete box stays disabled until
            ' remove is checked, and unchecking remove both disables and clears it.
            Assert.False(delete.Enabled)
            Check(remove, True)
            Assert.True(delete.Enabled)
            Check(delete, True)
            Check(remove, False)
            Assert.False(delete.Enabled Or delete.Checked)
            ' The received-date list is usable only while its box is checked.
            Assert.False(C(Of ComboBox)(page, "cboSaveByReceivedDate").Enabled)
            Check(C(Of CheckBox)(page, "chkSaveByReceivedDate"), True)
            Assert.True(C(Of ComboBox)(page, "cboSaveByReceivedDate").Enabled)
        End Using
    End Sub

    ' J3 (the size check: SizeBoundsAreCheckedWhenTheBoxIsLeft)
    <Fact>
    Public Sub ErrorStateReachesHostAndStopsApply()
        ' The single queued answer presses OK on the message box that Apply shows.
        Using f As New Fixture(), d As New Dialogs(Dialogs.Press("OK"))
            Dim page = f.Open()
            Check(C(Of CheckBox)(page, "chkSaveByFrom"), True)
            ' The help part is empty, so the host gets "|" followed by the error as soon as the
            ' box is checked with no text.
            Assert.Equal("|" & FromError, f.Host.HotHelp.Last())
            page.Apply()
            ' Apply refuses while an error stands: it shows the error, writes nothing (the From
            ' setting stays missing) and leaves the page dirty.
            Assert.Equal({"Attachment Save: " & FromError}, d.Said)
            Assert.Equal("", f.Setting("EmailFromEnabled"))
            Assert.True(page.Dirty)
        End Using
    End Sub

    ' J4
    <Fact>
    Public Sub ApplyWritesOptionsAndTellsEngine()
        ' Answers in order: Yes to creating the missing save folder, then OK to the notice about
        ' automatic mode.
        Using f As New Fixture(), d As New Dialogs(Dialogs.Press("Yes"), Dialogs.Press("OK"))
            Dim page = f.Open()
            ' Apply must expand the variable in the typed path, since both the stored path and the
            ' box below hold the expanded form.
            Environment.SetEnvironmentVariable("ASTEST_ROOT", f.Root)
            C(Of TextBox)(page, "txtSaveFolder").Text = "%ASTEST_ROOT%/Made"
            C(Of TextBox)(page, "txtSaveBySubject").Text = "invoice"
            C(Of RadioButton)(page, "optPostProcessDelete").Checked = True
            Check(C(Of CheckBox)(page, "chkAutomatic"), True)
            Check(C(Of CheckBox)(page, "chkEnableHotkey"), True)
            Check(C(Of CheckBox)(page, "chkEnableButton"), False)
            page.Apply()
            ' The typed path ends with no separator, so "\" is expected to be appended: a root of
            ' "/tmp/astestX" gives "/tmp/astestX/Made\".
            Dim made As String = f.Root & "/Made\"
            Assert.Equal("Create Save Folder: The save folder does not exist. Create the folder " & made & "?", d.Said(0))
            Assert.StartsWith("Attachment Save: Emails that arrive in the chosen folders will now be saved automatically", d.Said(1))
            Assert.True(Directory.Exists(f.Root & "/Made"))
            Assert.Equal(made, f.Setting("SavePath"))
            Assert.Equal(made, C(Of TextBox)(page, "txtSaveFolder").Text)
            ' Traced: typing the subject checked its filter ("1") and made the rule Save only ("0"
            ' for SaveAllAttachments). The delete option is stored as "2". OldHotkeyKeystroke
            ' holds the hotkey from before Apply, which is "F3" when none was stored.
            Assert.Equal({"1", "invoice", "0", "2", "1", "1", "0", "F3"}, {f.Setting("SubjectLineEnabled"), f.Setting("SubjectLine"), f.Setting("SaveAllAttachments"), f.Setting("PostProcess"), f.Setting("AutomaticMode"), f.Setting("HotkeyEnabled"), f.Setting("EnableButton"), f.Setting("OldHotkeyKeystroke")})
            ' Both the hotkey and the button setting changed, so the engine is told of each,
            ' hotkey first.
            Assert.Equal({"AttachmentSave: RefreshHotkey", "AttachmentSave: RefreshButton"}, f.Host.Engine.Messages)
            ' A successful Apply clears the dirty flag.
            Assert.False(page.Dirty)
        End Using
    End Sub

    ' J5
    <Fact>
    Public Sub HoverSendsHelpOncePerControl()
        Using f As New Fixture()
            Dim page = f.Open()
            Dim box = C(Of TextBox)(page, "txtSaveBySubject")
            ' Help reaches the host with an empty error part, hence the trailing "|".
            Dim help As String = "Type the text that the subject must contain for the email to be saved.|"
            Dim before As Integer = f.Host.HotHelp.Count
            Hover(box)
            ' A second move over the same control sends nothing.
            Hover(box)
            Assert.Equal({help}, f.Host.HotHelp.Skip(before))
            Hover(C(Of CheckBox)(page, "chkSaveBySubject"))
            Hover(box)
            ' Moving to the check box and back sends both texts again, so help is sent only when
            ' the control under the pointer changes.
            Assert.Equal({"Save only emails whose subject contains the text to the right.|", help}, f.Host.HotHelp.Skip(before + 1))
            ' ResetHelpText makes the page forget the last control, so hovering the same box sends
            ' its help again, making four sends in all.
            page.SendPropMessage("ResetHelpText", "")
            Hover(box)
            Assert.Equal(help, f.Host.HotHelp.Last())
            Assert.Equal(before + 4, f.Host.HotHelp.Count)
        End Using
    End Sub

    ' J6
    <Fact>
    Public Sub ConfiguredOnlyWithSavePath()
        Using f As New Fixture()
            Dim page = f.Open()
            ' The fixture always stores SavePath, so the page first answers "ok". Without that key
            ' the answer is "no", and a message the page does not know still gets "ok".
            Assert.Equal("ok", page.SendPropMessage("ModuleConfiguredCorrectly", ""))
            DeleteSetting("Elneto", "AttachmentSave", "SavePath")
            Assert.Equal("no", page.SendPropMessage("ModuleConfiguredCorrectly", ""))
            Assert.Equal("ok", page.SendPropMessage("Anything", ""))
        End Using
    End Sub

    ' J7
    <Fact>
    Public Sub ChosenFolderIsStoredAndListed()
        ' The first click is answered by picking Projects, the second by picking Inbox.
        Using f As New Fixture(), d As New Dialogs(Dialogs.Pick("Projects"), Dialogs.Pick("Inbox"))
            ' Made on disk under the fixture's mailbox before the page opens, so that the folder
            ' picker can list it.
            Directory.CreateDirectory(Path.Combine(f.Mailbox, "Projects"))
            Dim page = f.Open()
            ' Taken before the click so that LogSince sees only this test's lines.
            Dim logStart As Long = LogLength()
            C(Of Button)(page, "cmdSingleFolder").PerformClick()
            ' Only the picker opens, so its title is the one thing said.
            Assert.Equal("Select the folders to scan for attachments", d.Said.Single())
            ' The full path is built from the mailbox directory's name and the folder's name,
            ' giving "\\Mailbox\Projects".
            Assert.Equal({"1", "Projects", "0000000001" & "50726F6A65637473", "0000000002" & "4D61696C626F78", "\\Mailbox\Projects"}, {f.Setting("FolderCount"), f.Setting("FolderName0"), f.Setting("FolderEntryId0"), f.Setting("FolderStoreId0"), f.Setting("FolderFullPath0")})
            Assert.Equal({"Projects"}, C(Of ListBox)(page, "lstFolderName").Items.Cast(Of String)())
            ' Choosing a folder turns on automatic mode.
            Assert.True(C(Of CheckBox)(page, "chkAutomatic").Checked)
            Assert.Contains("Storing folder: Projects", LogSince(logStart))
            C(Of Button)(page, "cmdSingleFolder").PerformClick()
            ' Picking only Inbox keeps one slot but leaves its name empty.
            Assert.Equal({"1", ""}, {f.Setting("FolderCount"), f.Setting("FolderName0")})
        End Using
    End Sub

    ' J8
    <Fact>
    Public Sub HotkeyChosenByHostIsShownAndStored()
        Using f As New Fixture("HotkeyEnabled", "1")
            ' The save folder exists so that Apply asks no question, since this test has no
            ' Dialogs to answer one.
            Directory.CreateDirectory(f.SaveDir)
            Dim page = f.Open()
            ' With text set, TestHost.ChooseHotkey converts it and returns Ok; with "" it would
            ' cancel.
            f.Host.HotkeyText = "Ctrl+F5"
            ' The button is hidden, so the click is raised directly rather than through
            ' PerformClick.
            Dialogs.RaiseClick(C(Of Button)(page, "cmdChooseHotkeys"))
            Assert.Equal("Ctrl+F5", C(Of Label)(page, "lblHotkey").Text)
            Assert.True(page.Dirty)
            page.Apply()
            Assert.Equal("Ctrl+F5", f.Setting("HotkeyKeystroke"))
            ' Only the hotkey changed, so the engine hears only RefreshHotkey.
            Assert.Equal({"AttachmentSave: RefreshHotkey"}, f.Host.Engine.Messages)
            ' The old keystroke is the one shown before the change, the default F3.
            Assert.Equal("F3", f.Setting("OldHotkeyKeystroke"))
        End Using
    End Sub

    ' J9
    <Fact>
    Public Sub ProgramChosenInFileDialog()
        Using f As New Fixture()
            ' An empty file gives the dialog a real file to open.
            Dim program As String = Path.Combine(f.Root, "tool.exe")
            System.IO.File.WriteAllText(program, "")
            Using d As New Dialogs(ChooseFile(program))
                Dim page = f.Open()
                ' The browse buttons are on the second tab. Selecting that tab makes them visible,
                ' which PerformClick needs in order to raise Click.
                C(Of TabControl)(page, "vsIndexTab1").SelectedIndex = 1
                ' The browse button is enabled only while execute is checked.
                Check(C(Of CheckBox)(page, "chkExecute"), True)
                C(Of Button)(page, "cmdExecuteBrowseForProgram").PerformClick()
                Assert.Equal("Choose the program to run", d.Said.Single())
                Assert.Contains("Programs (*.exe)", Shown)
                ' The chosen program is expected in the command line, followed by " %1".
                Assert.Equal(program & " %1", C(Of TextBox)(page, "txtExecuteCommandLine").Text)
            End Using
        End Using
    End Sub

    ' J10
    <Fact>
    Public Sub DosDestinationChosenInFolderDialog()
        Using f As New Fixture(), d As New Dialogs(ChooseFolder(f.Mailbox))
            Dim page = f.Open()
            C(Of TabControl)(page, "vsIndexTab1").SelectedIndex = 1
            C(Of Button)(page, "cmdBrowseForDOSCommand").PerformClick()
            ' Shown holds the folder dialog's texts, so its description appears among them.
            Assert.Contains("Choose the folder to copy or move saved files to", Shown)
            ' The box gets the folder path as chosen, without a trailing separator.
            Assert.Equal(f.Mailbox, C(Of TextBox)(page, "txtDOSDestinationPath").Text)
        End Using
    End Sub

    ' J11
    <Fact>
    Public Sub SaveFolderChosenInFolderDialog()
        Using f As New Fixture(), d As New Dialogs(ChooseFolder(f.Mailbox))
            Dim page = f.Open()
            C(Of TabControl)(page, "vsIndexTab1").SelectedIndex = 1
            C(Of Button)(page, "cmdSaveFolder").PerformClick()
            Assert.Contains("Choose the folder to save emails and attachments in", Shown)
            Assert.Equal(f.Mailbox, C(Of TextBox)(page, "txtSaveFolder").Text)
        End Using
    End Sub

    ' J12
    <Fact>
    Public Sub RenameOptionsValidateAndSave()
        ' Posted, so the message boxes of Validate open after the answering tick is over.
        Dim rename As Action(Of Form) = Sub(form) form.BeginInvoke(Sub()
                                                                        ' A time format ending in a lone backslash is
                                                                        ' expected to be refused. The second press, with
                                                                        ' "HH:mm", is expected to pass.
                                                                        C(Of ComboBox)(form, "cboDateFormat").Text = "yyyy-MM-dd"
                                                                        C(Of ComboBox)(form, "cboTimeFormat").Text = "HH:mm \"
                                                                        Dialogs.Press("btnValidateFormat")(form)
                                                                        C(Of ComboBox)(form, "cboTimeFormat").Text = "HH:mm"
                                                                        Dialogs.Press("btnValidateFormat")(form)
                                                                        C(Of TextBox)(form, "txtTemplateFileName").Text = "<subject> <attachment name>"
                                                                        Check(C(Of CheckBox)(form, "chkAutomaticRenameEmailAlso"), True)
                                                                        Dialogs.Press("cmdExit")(form)
                                                                    End Sub)
        Using f As New Fixture(), d As New Dialogs(rename, Dialogs.Press("OK"), Dialogs.Press("OK"))
            Dim page = f.Open()
            C(Of TabControl)(page, "vsIndexTab1").SelectedIndex = 1
            ' The expected time is read before the click, and the check accepts either it or the
            ' time after, so a minute that rolls over during the test does not fail it.
            Dim earliest As String = Now.ToString("yyyy-MM-dd HH:mm")
            C(Of Button)(page, "cmdRenameOptions").PerformClick()
            ' Three windows are expected: the options form, the invalid-format box and the
            ' valid-format box.
            Assert.Equal(3, d.Said.Count)
            Assert.Equal("Attachment Renaming Options", d.Said(0))
            Assert.StartsWith("Invalid Format: This is an invalid format.", d.Said(1))
            Dim valid As String = "Valid Format: This is a valid format.  Current date and time in that format: "
            Assert.Contains(d.Said(2), {valid & earliest, valid & Now.ToString("yyyy-MM-dd HH:mm")})
            ' The combined format is the date and time formats joined by a space, and the rename
            ' checkbox is stored as "1".
            Assert.Equal({"yyyy-MM-dd", "HH:mm", "yyyy-MM-dd HH:mm", "<subject> <attachment name>", "1"}, {f.Setting("DateFormat"), f.Setting("TimeFormat"), f.Setting("AutomaticRenameDateTimeFormat"), f.Setting("AutomaticRenameKeywords"), f.Setting("RenameEmailWanted")})
        End Using
    End Sub

    ' J17
    <Fact>
    Public Sub DisablingThePageDisablesEveryControl()
        Using f As New Fixture()
            Dim page = f.Open()
            page.Enabled = False
            ' A sample of controls, some of them on the second tab, all of which must follow the
            ' page's Enabled.
            For Each name As String In {"chkAutomatic", "txtSaveBySubject", "cmdSaveFolder", "chkRemoveAttachment", "cmdProcessNow2"}
                Assert.False(C(Of Control)(page, name).Enabled, name)
            Next
        End Using
    End Sub

    ' RefreshErrorState reports the first failing rule: subject, name, from, size, then the save folder.
    <Fact>
    Public Sub ErrorsComeInOrder()
        Using f As New Fixture()
            Dim page = f.Open()
            ' The folder is cleared so that its rule fails too and the order of all five rules can
            ' be walked.
            C(Of TextBox)(page, "txtSaveFolder").Text = ""
            C(Of TextBox)(page, "txtSaveBySubject").Text = ""
            ' The boxes are checked last rule first, yet the first rule, subject, is still the one
            ' reported.
            For Each name As String In {"chkSaveByAttachmentSize", "chkSaveByFrom", "chkSaveByName", "chkSaveBySubject"}
                Check(C(Of CheckBox)(page, name), True)
            Next
            Assert.Equal("|" & SubjectError, f.Host.HotHelp.Last())
            Dim fill() As String = {"txtSaveBySubject", "txtSaveByName", "txtSaveByFrom", "txtSaveByAttachmentSize", "txtSaveFolder"}
            Dim errors() As String = {NameError, FromError, SizeError, FolderError, ""}
            For i As Integer = 0 To fill.Length - 1
                ' "5" satisfies each rule in turn, as a valid size included. Filling subject
                ' exposes the name error, then from, size and folder. Once the folder has text no
                ' error is left, so the folder rule checks only for text, not that the folder
                ' exists.
                C(Of TextBox)(page, fill(i)).Text = "5"
                Assert.Equal("|" & errors(i), f.Host.HotHelp.Last())
            Next
        End Using
    End Sub

    ' A size from 1 to 999999998 (or a blank) may leave the box; anything else is refused with string 266.
    <Fact>
    Public Sub SizeBoundsAreCheckedWhenTheBoxIsLeft()
        ' No answers are queued, so each refusal box is simply closed.
        Using f As New Fixture(), d As New Dialogs()
            Dim page = f.Open()
            Dim box = C(Of TextBox)(page, "txtSaveByAttachmentSize")
            Check(C(Of CheckBox)(page, "chkSaveByAttachmentSize"), True)
            For Each size As String In {"0", "1", "999999998", "999999999", "99999999999", "ten", ""}
                ' Traced: "0" is below 1, "999999999" and "99999999999" are above 999999998, and
                ' "ten" is not a number. "1", "999999998" and a blank pass.
                Dim refused As Boolean = size = "0" Or size.StartsWith("999999999") Or size = "ten"
                Dim count As Integer = d.Said.Count
                box.Text = size
                ' ValidateChildren runs the box's Validating handler and returns False when the
                ' page cancels the leave.
                Assert.Equal(Not refused, page.ValidateChildren())
                ' Each refused value shows exactly one message, and an accepted one shows none.
                Assert.Equal(If(refused, {SizeRefused}, New String() {}), d.Said.Skip(count))
            Next
        End Using
    End Sub

    ' Apply keeps a trailing "/" or "\", adds "\" otherwise, saves the path even after No, and tells the engine only of a change.
    <Fact>
    Public Sub ApplyAddsSeparatorAndRefreshesOnlyOnChange()
        ' The create-folder question, when it comes, is answered No.
        Using f As New Fixture(), d As New Dialogs(Dialogs.Press("No"))
            Dim page = f.Open()
            Dim folder = C(Of TextBox)(page, "txtSaveFolder")
            ' An existing folder typed without a separator gets "\" appended and raises no
            ' question.
            folder.Text = f.Mailbox
            page.Apply()
            Assert.Equal(f.Mailbox & "\", f.Setting("SavePath"))
            folder.Text = f.Mailbox & "/"
            page.Apply()
            Assert.Equal(f.Mailbox & "/", f.Setting("SavePath"))
            ' Neither Apply changed the hotkey or the button setting, so the engine heard nothing.
            Assert.Empty(d.Said)
            Assert.Empty(f.Host.Engine.Messages)
            folder.Text = f.Root & "/Missing/"
            Check(C(Of CheckBox)(page, "chkEnableButton"), False)
            ' For the missing folder the question is asked once and No leaves it uncreated, but
            ' the path is still stored, and only the button change reaches the engine.
            page.Apply()
            Assert.Equal({"AttachmentSave: RefreshButton"}, f.Host.Engine.Messages)
            Assert.Equal(f.Root & "/Missing/", f.Setting("SavePath"))
            Assert.StartsWith("Create Save Folder: ", d.Said.Single())
            Assert.False(Directory.Exists(f.Root & "/Missing"))
        End Using
    End Sub

    ' Picked Inbox is not stored but keeps its index (a name an earlier choice stored there goes), and FolderCount counts it, so a new load still finds the next folder.
    ' A picked folder that can no longer be found is reported.
    <Fact>
    Public Sub InboxAmongPickedFoldersKeepsItsIndex()
        ' Deletes the Projects folder while the picker is already open and then picks it, so the
        ' stored folder can no longer be found.
        Dim gone As Action(Of Form) = Sub(form)
                                          Directory.Delete(Path.Combine(Environment.GetEnvironmentVariable("OUTLOOK_MAILBOX"), "Projects"))
                                          Dialogs.Pick("Projects")(form)
                                      End Sub
        ' FolderName0 starts as Projects. The first click picks Inbox and Projects, and the second
        ' runs gone.
        Using f As New Fixture("FolderName0", "Projects"), d As New Dialogs(Dialogs.Pick("Inbox", "Projects"), gone)
            Directory.CreateDirectory(Path.Combine(f.Mailbox, "Projects"))
            Dim page = f.Open()
            C(Of Button)(page, "cmdMultiFolders").PerformClick()
            ' Traced: Inbox at slot 0 clears the stored Projects name and entry id, Projects moves
            ' to slot 1, and FolderCount is 2.
            Assert.Equal({"2", "", "", "Projects", "\\Mailbox\Projects"}, {f.Setting("FolderCount"), f.Setting("FolderName0"), f.Setting("FolderEntryId0"), f.Setting("FolderName1"), f.Setting("FolderFullPath1")})
            Assert.Equal({"Projects"}, C(Of ListBox)(page, "lstFolderName").Items.Cast(Of String)())
            f.Window.Dispose()
            ' Reopening in a fresh window reads the slots again and still lists only Projects,
            ' leaving out the empty slot 0.
            Assert.Equal({"Projects"}, C(Of ListBox)(f.Open(), "lstFolderName").Items.Cast(Of String)())
            ' f.Page is now the page of the second window.
            C(Of Button)(f.Page, "cmdMultiFolders").PerformClick()
            Assert.StartsWith("AttachmentSave.ChooseMultiFolder: Error occurred.", d.Said.Last())
        End Using
    End Sub

    ' For the user "Northwind Traders" the remove, link, paperclip and Sent Items options are off and locked.
    <Fact>
    Public Sub NorthwindTradersCannotRemoveAttachments()
        ' Every option is stored as "1" beforehand, for that user name.
        Using f As New Fixture("UserName", "Northwind Traders", "RemoveAttachment", "1", "AddURL", "1", "RetainPaperclip", "1", "SendRemoveAttachments", "1", "SendDeleteAttachments", "1")
            Dim page = f.Open()
            For Each name As String In {"chkRemoveAttachment", "chkAddURL", "chkRetainPaperclip", "chkSendRemoveAttachments", "chkSendDeleteAttachments"}
                Assert.False(C(Of CheckBox)(page, name).Checked, name)
                Assert.False(C(Of CheckBox)(page, name).Enabled, name)
            Next
            ' Forcing the options off during the load does not count as an edit.
            Assert.False(page.Dirty)
        End Using
    End Sub

    ' A stored value LoadValues cannot read stops the load with a message; what came before is loaded, the rest is not.
    <Fact>
    Public Sub UnreadableSettingStopsTheLoad()
        ' ReceivedDateEnabled holds "yes", which cannot be read. The subject keys are read before
        ' it, and the received date and save folder after it.
        Using f As New Fixture("SubjectLineEnabled", "1", "SubjectLine", "invoice", "ReceivedDateEnabled", "yes", "ReceivedDate", "60"), d As New Dialogs(Dialogs.Press("OK"))
            Dim page = f.Open()
            Assert.StartsWith("AttachmentSave.LoadValues: Error occurred.  Reason: ", d.Said.Single())
            Assert.EndsWith("LastLineNumber: 16", d.Said.Single())
            ' Loaded before the failure.
            Assert.Equal("invoice", C(Of TextBox)(page, "txtSaveBySubject").Text)
            ' Read after the failure, so the list keeps its default.
            Assert.NotEqual("60", C(Of ComboBox)(page, "cboSaveByReceivedDate").Text)
            Assert.NotEqual(f.SaveDir, C(Of TextBox)(page, "txtSaveFolder").Text)
            Assert.False(page.Dirty)
        End Using
    End Sub

    ' The stored hotkey is read into the label and written back by Apply in display form; none stored is 114, F3.
    <Fact>
    Public Sub HotkeyTextBothWays()
        ' Each pair is the stored keystroke (Nothing for none) and the text expected both on the
        ' label and back in the setting.
        For Each pair As String() In {New String() {Nothing, "F3"}, New String() {"F3", "F3"}, New String() {"Ctrl+Shft+Alt+F7", "Ctrl+Shft+Alt+F7"}}
            Using f As New Fixture(If(pair(0) Is Nothing, New String() {}, New String() {"HotkeyKeystroke", pair(0)}))
                ' The save folder exists so that Apply asks nothing.
                Directory.CreateDirectory(f.SaveDir)
                Dim page = f.Open()
                Assert.Equal(pair(1), C(Of Label)(page, "lblHotkey").Text)
                page.Apply()
                Assert.Equal(pair(1), f.Setting("HotkeyKeystroke"))
            End Using
        Next
    End Sub

End Class
