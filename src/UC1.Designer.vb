Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC1))
        Me.vsIndexTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.frmWhenToSave = New System.Windows.Forms.GroupBox()
        Me.frmFilteringRules = New System.Windows.Forms.GroupBox()
        Me.lblDays = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboSaveByReceivedDate = New System.Windows.Forms.ComboBox()
        Me.chkSaveByReceivedDate = New System.Windows.Forms.CheckBox()
        Me.Label4 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.optFilteringRuleSaveUsingMultipleFilters = New System.Windows.Forms.RadioButton()
        Me.cmdAdvancedFilters = New C1.Win.C1Input.C1Button()
        Me.txtSaveByAttachmentSize = New C1.Win.C1Input.C1TextBox()
        Me.txtSaveByFrom = New C1.Win.C1Input.C1TextBox()
        Me.txtSaveByName = New C1.Win.C1Input.C1TextBox()
        Me.txtSaveBySubject = New C1.Win.C1Input.C1TextBox()
        Me.chkSaveByAttachmentSize = New System.Windows.Forms.CheckBox()
        Me.chkSaveByFrom = New System.Windows.Forms.CheckBox()
        Me.chkSaveByName = New System.Windows.Forms.CheckBox()
        Me.chkSaveBySubject = New System.Windows.Forms.CheckBox()
        Me.optFilteringRuleSaveOnly = New System.Windows.Forms.RadioButton()
        Me.optFilteringRuleSaveAll = New System.Windows.Forms.RadioButton()
        Me.chkEnableHotkey = New System.Windows.Forms.CheckBox()
        Me.lblHotkey = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdChooseHotkeys = New C1.Win.C1Input.C1Button()
        Me.lblManual = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkEnableButton = New System.Windows.Forms.CheckBox()
        Me.cmdMultiFolders = New C1.Win.C1Input.C1Button()
        Me.cmdSingleFolder = New C1.Win.C1Input.C1Button()
        Me.lstFolderName = New C1.Win.C1List.C1List()
        Me.chkAutomatic = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.frameSaveOptions = New System.Windows.Forms.GroupBox()
        Me.chkIncludeMailboxName = New System.Windows.Forms.CheckBox()
        Me.grpExecuteProgramOptions = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseForDOSCommand = New C1.Win.C1Input.C1Button()
        Me.txtDOSDestinationPath = New C1.Win.C1Input.C1TextBox()
        Me.cboDOSCommands = New C1.Win.C1List.C1Combo()
        Me.optDOSCommand = New System.Windows.Forms.RadioButton()
        Me.optManualCommand = New System.Windows.Forms.RadioButton()
        Me.txtExecuteCommandLine = New C1.Win.C1Input.C1TextBox()
        Me.cmdExecuteBrowseForProgram = New C1.Win.C1Input.C1Button()
        Me.chkOverwriteWanted = New System.Windows.Forms.CheckBox()
        Me.chkErrorPrompt = New System.Windows.Forms.CheckBox()
        Me.cboExecuteOn = New System.Windows.Forms.ComboBox()
        Me.chkExecute = New System.Windows.Forms.CheckBox()
        Me.optPostProcessDelete = New System.Windows.Forms.RadioButton()
        Me.optPostProcessMarkAsUnread = New System.Windows.Forms.RadioButton()
        Me.optPostProcessMarkAsRead = New System.Windows.Forms.RadioButton()
        Me.Label1 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkPromptToSave = New System.Windows.Forms.CheckBox()
        Me.chkImitate = New System.Windows.Forms.CheckBox()
        Me.cmdRenameOptions = New C1.Win.C1Input.C1Button()
        Me.chkAutomaticRename = New System.Windows.Forms.CheckBox()
        Me.frmWhereToSave = New System.Windows.Forms.GroupBox()
        Me.txtSaveFolder = New C1.Win.C1Input.C1TextBox()
        Me.cmdSaveFolder = New C1.Win.C1Input.C1Button()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.chkSaveAttachmentsWanted = New System.Windows.Forms.CheckBox()
        Me.chkSaveEmailsWanted = New System.Windows.Forms.CheckBox()
        Me.frmAttachmentSettings = New System.Windows.Forms.GroupBox()
        Me.optReadWriteStatusReadWrite = New System.Windows.Forms.RadioButton()
        Me.optReadWriteStatusReadOnly = New System.Windows.Forms.RadioButton()
        Me.optReadWriteStatusDontChange = New System.Windows.Forms.RadioButton()
        Me.Label2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtExclusionList = New C1.Win.C1Input.C1TextBox()
        Me.lblLinkLocation2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboLinkLocation = New System.Windows.Forms.ComboBox()
        Me.lblExclusionList = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkSendDeleteAttachments = New System.Windows.Forms.CheckBox()
        Me.lblLinkLocation = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkSendRemoveAttachments = New System.Windows.Forms.CheckBox()
        Me.chkAutomaticReattachWanted = New System.Windows.Forms.CheckBox()
        Me.chkRetainPaperclip = New System.Windows.Forms.CheckBox()
        Me.chkAddURL = New System.Windows.Forms.CheckBox()
        Me.chkRemoveAttachment = New System.Windows.Forms.CheckBox()
        Me.frmEmailSettings = New System.Windows.Forms.GroupBox()
        Me.cboEmailFormats2 = New System.Windows.Forms.ComboBox()
        Me.lblEmailFormats2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.Label3 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboEmailFormats1 = New System.Windows.Forms.ComboBox()
        Me.lblEmailFormats1 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.cmdFixNow = New C1.Win.C1Input.C1Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmdUndo = New C1.Win.C1Input.C1Button()
        Me.lblUndo = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdUpdateNow = New C1.Win.C1Input.C1Button()
        Me.lblUpdateNow = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdProcessNow2 = New C1.Win.C1Input.C1Button()
        Me.Label7 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vsIndexTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.frmWhenToSave.SuspendLayout()
        Me.frmFilteringRules.SuspendLayout()
        CType(Me.cmdAdvancedFilters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveByAttachmentSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveByFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveByName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSaveBySubject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdChooseHotkeys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMultiFolders, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.frameSaveOptions.SuspendLayout()
        Me.grpExecuteProgramOptions.SuspendLayout()
        CType(Me.cmdBrowseForDOSCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDOSDestinationPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDOSCommands, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExecuteCommandLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdExecuteBrowseForProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdRenameOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmWhereToSave.SuspendLayout()
        CType(Me.txtSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.frmAttachmentSettings.SuspendLayout()
        CType(Me.txtExclusionList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmEmailSettings.SuspendLayout()
        Me.C1DockingTabPage4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        CType(Me.cmdFixNow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.cmdUndo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdUpdateNow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'vsIndexTab1
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.vsIndexTab1.Location = New System.Drawing.Point(6, 4)
        Me.vsIndexTab1.Name = "vsIndexTab1"
        Me.vsIndexTab1.SelectedIndex = 1
        Me.vsIndexTab1.Size = New System.Drawing.Size(466, 400)
        Me.vsIndexTab1.TabIndex = 0
        Me.vsIndexTab1.TabsSpacing = 5
        Me.vsIndexTab1.TabStyle = CType(4, C1.Win.C1Command.TabStyleEnum)
        Me.vsIndexTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.vsIndexTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        'C1DockingTabPage1
        Me.C1DockingTabPage1.Controls.Add(Me.frmWhenToSave)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(464, 375)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "Overall Settings &1"
        'frmWhenToSave
        Me.frmWhenToSave.AutoSize = True
        Me.frmWhenToSave.Controls.Add(Me.frmFilteringRules)
        Me.frmWhenToSave.Controls.Add(Me.chkEnableHotkey)
        Me.frmWhenToSave.Controls.Add(Me.lblHotkey)
        Me.frmWhenToSave.Controls.Add(Me.cmdChooseHotkeys)
        Me.frmWhenToSave.Controls.Add(Me.lblManual)
        Me.frmWhenToSave.Controls.Add(Me.chkEnableButton)
        Me.frmWhenToSave.Controls.Add(Me.cmdMultiFolders)
        Me.frmWhenToSave.Controls.Add(Me.cmdSingleFolder)
        Me.frmWhenToSave.Controls.Add(Me.lstFolderName)
        Me.frmWhenToSave.Controls.Add(Me.chkAutomatic)
        Me.frmWhenToSave.Location = New System.Drawing.Point(3, 1)
        Me.frmWhenToSave.Name = "frmWhenToSave"
        Me.frmWhenToSave.Size = New System.Drawing.Size(457, 367)
        Me.frmWhenToSave.TabIndex = 2
        Me.frmWhenToSave.TabStop = False
        Me.frmWhenToSave.Text = "When to Save the Emails and/or Attachments"
        'frmFilteringRules
        Me.frmFilteringRules.AutoSize = True
        Me.frmFilteringRules.Controls.Add(Me.lblDays)
        Me.frmFilteringRules.Controls.Add(Me.cboSaveByReceivedDate)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByReceivedDate)
        Me.frmFilteringRules.Controls.Add(Me.Label4)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveUsingMultipleFilters)
        Me.frmFilteringRules.Controls.Add(Me.cmdAdvancedFilters)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByAttachmentSize)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveByName)
        Me.frmFilteringRules.Controls.Add(Me.txtSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByAttachmentSize)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByFrom)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveByName)
        Me.frmFilteringRules.Controls.Add(Me.chkSaveBySubject)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveOnly)
        Me.frmFilteringRules.Controls.Add(Me.optFilteringRuleSaveAll)
        Me.frmFilteringRules.Location = New System.Drawing.Point(2, 162)
        Me.frmFilteringRules.Name = "frmFilteringRules"
        Me.frmFilteringRules.Size = New System.Drawing.Size(449, 186)
        Me.frmFilteringRules.TabIndex = 3
        Me.frmFilteringRules.TabStop = False
        Me.frmFilteringRules.Text = "Filtering Rules"
        'lblDays
        Me.lblDays.AutoSize = True
        Me.lblDays.Location = New System.Drawing.Point(267, 146)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(28, 19)
        Me.lblDays.TabIndex = 23
        Me.lblDays.Text = "days"
        Me.lblDays.UseMnemonic = True
        'cboSaveByReceivedDate
        Me.cboSaveByReceivedDate.Enabled = False
        Me.cboSaveByReceivedDate.FormattingEnabled = True
        Me.cboSaveByReceivedDate.Items.AddRange(New Object() {"7", "14", "30", "60", "90", "120", "180", "365"})
        Me.cboSaveByReceivedDate.Location = New System.Drawing.Point(215, 146)
        Me.cboSaveByReceivedDate.Name = "cboSaveByReceivedDate"
        Me.cboSaveByReceivedDate.Size = New System.Drawing.Size(41, 21)
        Me.cboSaveByReceivedDate.TabIndex = 22
        Me.cboSaveByReceivedDate.Text = "30"
        'chkSaveByReceivedDate
        Me.chkSaveByReceivedDate.AutoSize = True
        Me.chkSaveByReceivedDate.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByReceivedDate.Location = New System.Drawing.Point(35, 147)
        Me.chkSaveByReceivedDate.Name = "chkSaveByReceivedDate"
        Me.chkSaveByReceivedDate.Size = New System.Drawing.Size(170, 17)
        Me.chkSaveByReceivedDate.TabIndex = 21
        Me.chkSaveByReceivedDate.Text = "If Received Date is older than:"
        Me.chkSaveByReceivedDate.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(312, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 19)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "KB"
        Me.Label4.UseMnemonic = True
        'optFilteringRuleSaveUsingMultipleFilters
        Me.optFilteringRuleSaveUsingMultipleFilters.AutoSize = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Location = New System.Drawing.Point(290, 10)
        Me.optFilteringRuleSaveUsingMultipleFilters.Name = "optFilteringRuleSaveUsingMultipleFilters"
        Me.optFilteringRuleSaveUsingMultipleFilters.Size = New System.Drawing.Size(143, 17)
        Me.optFilteringRuleSaveUsingMultipleFilters.TabIndex = 19
        Me.optFilteringRuleSaveUsingMultipleFilters.TabStop = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Text = "Save using multiple filters"
        Me.optFilteringRuleSaveUsingMultipleFilters.UseVisualStyleBackColor = True
        Me.optFilteringRuleSaveUsingMultipleFilters.Visible = False
        'cmdAdvancedFilters
        Me.cmdAdvancedFilters.Location = New System.Drawing.Point(328, 30)
        Me.cmdAdvancedFilters.Name = "cmdAdvancedFilters"
        Me.cmdAdvancedFilters.Size = New System.Drawing.Size(106, 20)
        Me.cmdAdvancedFilters.TabIndex = 18
        Me.cmdAdvancedFilters.Text = "Advanced Filters..."
        Me.cmdAdvancedFilters.UseVisualStyleBackColor = True
        Me.cmdAdvancedFilters.Visible = False
        'txtSaveByAttachmentSize
        Me.txtSaveByAttachmentSize.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveByAttachmentSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveByAttachmentSize.Location = New System.Drawing.Point(230, 124)
        Me.txtSaveByAttachmentSize.Name = "txtSaveByAttachmentSize"
        Me.txtSaveByAttachmentSize.Size = New System.Drawing.Size(72, 18)
        Me.txtSaveByAttachmentSize.TabIndex = 6
        Me.txtSaveByAttachmentSize.Tag = Nothing
        Me.txtSaveByAttachmentSize.TextDetached = True
        'txtSaveByFrom
        Me.txtSaveByFrom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveByFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveByFrom.Location = New System.Drawing.Point(156, 102)
        Me.txtSaveByFrom.Name = "txtSaveByFrom"
        Me.txtSaveByFrom.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveByFrom.TabIndex = 5
        Me.txtSaveByFrom.Tag = Nothing
        Me.txtSaveByFrom.TextDetached = True
        'txtSaveByName
        Me.txtSaveByName.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveByName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveByName.Location = New System.Drawing.Point(156, 80)
        Me.txtSaveByName.Name = "txtSaveByName"
        Me.txtSaveByName.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveByName.TabIndex = 3
        Me.txtSaveByName.Tag = Nothing
        Me.txtSaveByName.TextDetached = True
        'txtSaveBySubject
        Me.txtSaveBySubject.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveBySubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveBySubject.Location = New System.Drawing.Point(156, 58)
        Me.txtSaveBySubject.Name = "txtSaveBySubject"
        Me.txtSaveBySubject.Size = New System.Drawing.Size(284, 18)
        Me.txtSaveBySubject.TabIndex = 1
        Me.txtSaveBySubject.Tag = Nothing
        Me.txtSaveBySubject.TextDetached = True
        'chkSaveByAttachmentSize
        Me.chkSaveByAttachmentSize.AutoSize = True
        Me.chkSaveByAttachmentSize.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByAttachmentSize.Location = New System.Drawing.Point(35, 124)
        Me.chkSaveByAttachmentSize.Name = "chkSaveByAttachmentSize"
        Me.chkSaveByAttachmentSize.Size = New System.Drawing.Size(188, 17)
        Me.chkSaveByAttachmentSize.TabIndex = 7
        Me.chkSaveByAttachmentSize.Text = "If Attachment Size is greater than: "
        Me.chkSaveByAttachmentSize.UseVisualStyleBackColor = True
        'chkSaveByFrom
        Me.chkSaveByFrom.AutoSize = True
        Me.chkSaveByFrom.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByFrom.Location = New System.Drawing.Point(35, 102)
        Me.chkSaveByFrom.Name = "chkSaveByFrom"
        Me.chkSaveByFrom.Size = New System.Drawing.Size(115, 17)
        Me.chkSaveByFrom.TabIndex = 4
        Me.chkSaveByFrom.Text = "If ""From"" Contains:"
        Me.chkSaveByFrom.UseVisualStyleBackColor = True
        'chkSaveByName
        Me.chkSaveByName.AutoSize = True
        Me.chkSaveByName.ForeColor = System.Drawing.Color.Black
        Me.chkSaveByName.Location = New System.Drawing.Point(35, 80)
        Me.chkSaveByName.Name = "chkSaveByName"
        Me.chkSaveByName.Size = New System.Drawing.Size(124, 17)
        Me.chkSaveByName.TabIndex = 2
        Me.chkSaveByName.Text = "If Filename Contains:"
        Me.chkSaveByName.UseVisualStyleBackColor = True
        'chkSaveBySubject
        Me.chkSaveBySubject.AutoSize = True
        Me.chkSaveBySubject.ForeColor = System.Drawing.Color.Black
        Me.chkSaveBySubject.Location = New System.Drawing.Point(35, 58)
        Me.chkSaveBySubject.Name = "chkSaveBySubject"
        Me.chkSaveBySubject.Size = New System.Drawing.Size(118, 17)
        Me.chkSaveBySubject.TabIndex = 0
        Me.chkSaveBySubject.Text = "If Subject Contains:"
        Me.chkSaveBySubject.UseVisualStyleBackColor = True
        'optFilteringRuleSaveOnly
        Me.optFilteringRuleSaveOnly.AutoSize = True
        Me.optFilteringRuleSaveOnly.ForeColor = System.Drawing.Color.Black
        Me.optFilteringRuleSaveOnly.Location = New System.Drawing.Point(24, 36)
        Me.optFilteringRuleSaveOnly.Name = "optFilteringRuleSaveOnly"
        Me.optFilteringRuleSaveOnly.Size = New System.Drawing.Size(167, 17)
        Me.optFilteringRuleSaveOnly.TabIndex = 1
        Me.optFilteringRuleSaveOnly.TabStop = True
        Me.optFilteringRuleSaveOnly.Text = "Save only those which match:"
        Me.optFilteringRuleSaveOnly.UseVisualStyleBackColor = True
        'optFilteringRuleSaveAll
        Me.optFilteringRuleSaveAll.AutoSize = True
        Me.optFilteringRuleSaveAll.ForeColor = System.Drawing.Color.Black
        Me.optFilteringRuleSaveAll.Location = New System.Drawing.Point(24, 16)
        Me.optFilteringRuleSaveAll.Name = "optFilteringRuleSaveAll"
        Me.optFilteringRuleSaveAll.Size = New System.Drawing.Size(191, 17)
        Me.optFilteringRuleSaveAll.TabIndex = 0
        Me.optFilteringRuleSaveAll.TabStop = True
        Me.optFilteringRuleSaveAll.Text = "Save all emails and/or attachments"
        Me.optFilteringRuleSaveAll.UseVisualStyleBackColor = True
        'chkEnableHotkey
        Me.chkEnableHotkey.AutoSize = True
        Me.chkEnableHotkey.Location = New System.Drawing.Point(326, 114)
        Me.chkEnableHotkey.Name = "chkEnableHotkey"
        Me.chkEnableHotkey.Size = New System.Drawing.Size(59, 17)
        Me.chkEnableHotkey.TabIndex = 11
        Me.chkEnableHotkey.Text = "Enable"
        Me.chkEnableHotkey.UseVisualStyleBackColor = True
        Me.chkEnableHotkey.Visible = False
        'lblHotkey
        Me.lblHotkey.Location = New System.Drawing.Point(366, 117)
        Me.lblHotkey.Name = "lblHotkey"
        Me.lblHotkey.Size = New System.Drawing.Size(74, 14)
        Me.lblHotkey.TabIndex = 10
        Me.lblHotkey.Text = "Ctrl+Shft+Alt+F7"
        Me.lblHotkey.UseMnemonic = True
        Me.lblHotkey.Visible = False
        'cmdChooseHotkeys
        Me.cmdChooseHotkeys.Location = New System.Drawing.Point(354, 93)
        Me.cmdChooseHotkeys.Name = "cmdChooseHotkeys"
        Me.cmdChooseHotkeys.Size = New System.Drawing.Size(56, 20)
        Me.cmdChooseHotkeys.TabIndex = 2
        Me.cmdChooseHotkeys.Text = "Hotkey"
        Me.cmdChooseHotkeys.UseVisualStyleBackColor = True
        Me.cmdChooseHotkeys.Visible = False
        'lblManual
        Me.lblManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblManual.ForeColor = System.Drawing.Color.Black
        Me.lblManual.Location = New System.Drawing.Point(7, 129)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(72, 22)
        Me.lblManual.TabIndex = 8
        Me.lblManual.Text = "Manual:"
        Me.lblManual.UseMnemonic = True
        'chkEnableButton
        Me.chkEnableButton.AutoSize = True
        Me.chkEnableButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableButton.ForeColor = System.Drawing.Color.Black
        Me.chkEnableButton.Location = New System.Drawing.Point(84, 131)
        Me.chkEnableButton.Name = "chkEnableButton"
        Me.chkEnableButton.Size = New System.Drawing.Size(312, 17)
        Me.chkEnableButton.TabIndex = 7
        Me.chkEnableButton.Text = "Show button to remove attachments in main Outlook window"
        Me.chkEnableButton.UseVisualStyleBackColor = True
        'cmdMultiFolders
        Me.cmdMultiFolders.AutoSize = True
        Me.cmdMultiFolders.Location = New System.Drawing.Point(316, 68)
        Me.cmdMultiFolders.Name = "cmdMultiFolders"
        Me.cmdMultiFolders.Size = New System.Drawing.Size(123, 23)
        Me.cmdMultiFolders.TabIndex = 1
        Me.cmdMultiFolders.Text = "Choose Multi Folder..."
        Me.cmdMultiFolders.UseVisualStyleBackColor = True
        Me.cmdMultiFolders.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        'cmdSingleFolder
        Me.cmdSingleFolder.AutoSize = True
        Me.cmdSingleFolder.Location = New System.Drawing.Point(316, 40)
        Me.cmdSingleFolder.Name = "cmdSingleFolder"
        Me.cmdSingleFolder.Size = New System.Drawing.Size(123, 23)
        Me.cmdSingleFolder.TabIndex = 0
        Me.cmdSingleFolder.Text = "Choose Folder..."
        Me.cmdSingleFolder.UseVisualStyleBackColor = True
        Me.cmdSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        'lstFolderName
        Me.lstFolderName.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstFolderName.Caption = "Outlook Folders"
        Me.lstFolderName.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstFolderName.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstFolderName.Images.Add(CType(resources.GetObject("lstFolderName.Images"), System.Drawing.Image))
        Me.lstFolderName.Location = New System.Drawing.Point(4, 39)
        Me.lstFolderName.MatchEntryTimeout = CType(2000, Long)
        Me.lstFolderName.Name = "lstFolderName"
        Me.lstFolderName.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstFolderName.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstFolderName.PreviewInfo.ZoomFactor = 75.0R
        Me.lstFolderName.PrintInfo.PageSettings = CType(resources.GetObject("lstFolderName.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.lstFolderName.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.lstFolderName.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstFolderName.ShowHeaderCheckBox = False
        Me.lstFolderName.Size = New System.Drawing.Size(309, 84)
        Me.lstFolderName.TabIndex = 4
        Me.lstFolderName.Text = "C1List1"
        Me.lstFolderName.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.lstFolderName.PropBag = resources.GetString("lstFolderName.PropBag")
        'chkAutomatic
        Me.chkAutomatic.AutoSize = True
        Me.chkAutomatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutomatic.ForeColor = System.Drawing.Color.Black
        Me.chkAutomatic.Location = New System.Drawing.Point(13, 18)
        Me.chkAutomatic.Name = "chkAutomatic"
        Me.chkAutomatic.Size = New System.Drawing.Size(86, 17)
        Me.chkAutomatic.TabIndex = 0
        Me.chkAutomatic.Text = "Automatic:"
        Me.chkAutomatic.UseVisualStyleBackColor = True
        'C1DockingTabPage2
        Me.C1DockingTabPage2.Controls.Add(Me.frameSaveOptions)
        Me.C1DockingTabPage2.Controls.Add(Me.frmWhereToSave)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(464, 375)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "Overall Settings &2"
        'frameSaveOptions
        Me.frameSaveOptions.AutoSize = True
        Me.frameSaveOptions.Controls.Add(Me.chkIncludeMailboxName)
        Me.frameSaveOptions.Controls.Add(Me.grpExecuteProgramOptions)
        Me.frameSaveOptions.Controls.Add(Me.chkOverwriteWanted)
        Me.frameSaveOptions.Controls.Add(Me.chkErrorPrompt)
        Me.frameSaveOptions.Controls.Add(Me.cboExecuteOn)
        Me.frameSaveOptions.Controls.Add(Me.chkExecute)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessDelete)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessMarkAsUnread)
        Me.frameSaveOptions.Controls.Add(Me.optPostProcessMarkAsRead)
        Me.frameSaveOptions.Controls.Add(Me.Label1)
        Me.frameSaveOptions.Controls.Add(Me.chkPromptToSave)
        Me.frameSaveOptions.Controls.Add(Me.chkImitate)
        Me.frameSaveOptions.Controls.Add(Me.cmdRenameOptions)
        Me.frameSaveOptions.Controls.Add(Me.chkAutomaticRename)
        Me.frameSaveOptions.ForeColor = System.Drawing.Color.Black
        Me.frameSaveOptions.Location = New System.Drawing.Point(8, 103)
        Me.frameSaveOptions.Name = "frameSaveOptions"
        Me.frameSaveOptions.Size = New System.Drawing.Size(448, 259)
        Me.frameSaveOptions.TabIndex = 5
        Me.frameSaveOptions.TabStop = False
        Me.frameSaveOptions.Text = "Save Options"
        'chkIncludeMailboxName
        Me.chkIncludeMailboxName.AutoSize = True
        Me.chkIncludeMailboxName.ForeColor = System.Drawing.Color.Black
        Me.chkIncludeMailboxName.Location = New System.Drawing.Point(29, 82)
        Me.chkIncludeMailboxName.Name = "chkIncludeMailboxName"
        Me.chkIncludeMailboxName.Size = New System.Drawing.Size(228, 17)
        Me.chkIncludeMailboxName.TabIndex = 18
        Me.chkIncludeMailboxName.Text = "Include the mailbox name in the folder path"
        Me.chkIncludeMailboxName.UseVisualStyleBackColor = True
        'grpExecuteProgramOptions
        Me.grpExecuteProgramOptions.Controls.Add(Me.cmdBrowseForDOSCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.txtDOSDestinationPath)
        Me.grpExecuteProgramOptions.Controls.Add(Me.cboDOSCommands)
        Me.grpExecuteProgramOptions.Controls.Add(Me.optDOSCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.optManualCommand)
        Me.grpExecuteProgramOptions.Controls.Add(Me.txtExecuteCommandLine)
        Me.grpExecuteProgramOptions.Controls.Add(Me.cmdExecuteBrowseForProgram)
        Me.grpExecuteProgramOptions.Location = New System.Drawing.Point(9, 181)
        Me.grpExecuteProgramOptions.Name = "grpExecuteProgramOptions"
        Me.grpExecuteProgramOptions.Size = New System.Drawing.Size(432, 59)
        Me.grpExecuteProgramOptions.TabIndex = 14
        Me.grpExecuteProgramOptions.TabStop = False
        'cmdBrowseForDOSCommand
        Me.cmdBrowseForDOSCommand.AutoSize = True
        Me.cmdBrowseForDOSCommand.Location = New System.Drawing.Point(396, 33)
        Me.cmdBrowseForDOSCommand.Name = "cmdBrowseForDOSCommand"
        Me.cmdBrowseForDOSCommand.Size = New System.Drawing.Size(28, 23)
        Me.cmdBrowseForDOSCommand.TabIndex = 30
        Me.cmdBrowseForDOSCommand.Text = "..."
        Me.cmdBrowseForDOSCommand.UseVisualStyleBackColor = True
        'txtDOSDestinationPath
        Me.txtDOSDestinationPath.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtDOSDestinationPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDOSDestinationPath.Location = New System.Drawing.Point(106, 35)
        Me.txtDOSDestinationPath.Name = "txtDOSDestinationPath"
        Me.txtDOSDestinationPath.ReadOnly = True
        Me.txtDOSDestinationPath.Size = New System.Drawing.Size(281, 18)
        Me.txtDOSDestinationPath.TabIndex = 29
        Me.txtDOSDestinationPath.Tag = Nothing
        Me.txtDOSDestinationPath.TextDetached = True
        'cboDOSCommands
        Me.cboDOSCommands.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.cboDOSCommands.AutoSelect = True
        Me.cboDOSCommands.Caption = ""
        Me.cboDOSCommands.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboDOSCommands.ColumnHeaders = False
        Me.cboDOSCommands.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboDOSCommands.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboDOSCommands.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboDOSCommands.EditorForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDOSCommands.Images.Add(CType(resources.GetObject("cboDOSCommands.Images"), System.Drawing.Image))
        Me.cboDOSCommands.LimitToList = True
        Me.cboDOSCommands.Location = New System.Drawing.Point(27, 34)
        Me.cboDOSCommands.MatchEntryTimeout = CType(2000, Long)
        Me.cboDOSCommands.MaxDropDownItems = CType(5, Short)
        Me.cboDOSCommands.MaxLength = 32767
        Me.cboDOSCommands.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboDOSCommands.Name = "cboDOSCommands"
        Me.cboDOSCommands.RowDivider.Style = C1.Win.C1List.LineStyleEnum.None
        Me.cboDOSCommands.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboDOSCommands.Size = New System.Drawing.Size(73, 21)
        Me.cboDOSCommands.TabIndex = 28
        Me.cboDOSCommands.Text = "Copy"
        Me.cboDOSCommands.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboDOSCommands.PropBag = resources.GetString("cboDOSCommands.PropBag")
        'optDOSCommand
        Me.optDOSCommand.AutoSize = True
        Me.optDOSCommand.Location = New System.Drawing.Point(8, 38)
        Me.optDOSCommand.Name = "optDOSCommand"
        Me.optDOSCommand.Size = New System.Drawing.Size(14, 13)
        Me.optDOSCommand.TabIndex = 27
        Me.optDOSCommand.TabStop = True
        Me.optDOSCommand.UseVisualStyleBackColor = True
        'optManualCommand
        Me.optManualCommand.AutoSize = True
        Me.optManualCommand.Location = New System.Drawing.Point(8, 14)
        Me.optManualCommand.Name = "optManualCommand"
        Me.optManualCommand.Size = New System.Drawing.Size(14, 13)
        Me.optManualCommand.TabIndex = 12
        Me.optManualCommand.TabStop = True
        Me.optManualCommand.UseVisualStyleBackColor = True
        'txtExecuteCommandLine
        Me.txtExecuteCommandLine.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtExecuteCommandLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExecuteCommandLine.Location = New System.Drawing.Point(27, 11)
        Me.txtExecuteCommandLine.Name = "txtExecuteCommandLine"
        Me.txtExecuteCommandLine.Size = New System.Drawing.Size(360, 18)
        Me.txtExecuteCommandLine.TabIndex = 8
        Me.txtExecuteCommandLine.Tag = Nothing
        Me.txtExecuteCommandLine.TextDetached = True
        'cmdExecuteBrowseForProgram
        Me.cmdExecuteBrowseForProgram.AutoSize = True
        Me.cmdExecuteBrowseForProgram.Location = New System.Drawing.Point(396, 9)
        Me.cmdExecuteBrowseForProgram.Name = "cmdExecuteBrowseForProgram"
        Me.cmdExecuteBrowseForProgram.Size = New System.Drawing.Size(28, 23)
        Me.cmdExecuteBrowseForProgram.TabIndex = 11
        Me.cmdExecuteBrowseForProgram.Text = "..."
        Me.cmdExecuteBrowseForProgram.UseVisualStyleBackColor = True
        'chkOverwriteWanted
        Me.chkOverwriteWanted.AutoSize = True
        Me.chkOverwriteWanted.Location = New System.Drawing.Point(31, 41)
        Me.chkOverwriteWanted.Name = "chkOverwriteWanted"
        Me.chkOverwriteWanted.Size = New System.Drawing.Size(130, 17)
        Me.chkOverwriteWanted.TabIndex = 13
        Me.chkOverwriteWanted.Text = "Overwrite existing files"
        Me.chkOverwriteWanted.UseVisualStyleBackColor = True
        'chkErrorPrompt
        Me.chkErrorPrompt.AutoSize = True
        Me.chkErrorPrompt.Location = New System.Drawing.Point(10, 121)
        Me.chkErrorPrompt.Name = "chkErrorPrompt"
        Me.chkErrorPrompt.Size = New System.Drawing.Size(147, 17)
        Me.chkErrorPrompt.TabIndex = 12
        Me.chkErrorPrompt.Text = "Prompt when errors occur"
        Me.chkErrorPrompt.UseVisualStyleBackColor = True
        'cboExecuteOn
        Me.cboExecuteOn.FormattingEnabled = True
        Me.cboExecuteOn.Location = New System.Drawing.Point(208, 147)
        Me.cboExecuteOn.Name = "cboExecuteOn"
        Me.cboExecuteOn.Size = New System.Drawing.Size(188, 21)
        Me.cboExecuteOn.TabIndex = 7
        Me.cboExecuteOn.Text = "Outlook Format (.msg)"
        'chkExecute
        Me.chkExecute.AutoSize = True
        Me.chkExecute.ForeColor = System.Drawing.Color.Black
        Me.chkExecute.Location = New System.Drawing.Point(10, 149)
        Me.chkExecute.Name = "chkExecute"
        Me.chkExecute.Size = New System.Drawing.Size(191, 17)
        Me.chkExecute.TabIndex = 8
        Me.chkExecute.Text = "Execute a program after saving the"
        Me.chkExecute.UseVisualStyleBackColor = True
        'optPostProcessDelete
        Me.optPostProcessDelete.AutoSize = True
        Me.optPostProcessDelete.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessDelete.Location = New System.Drawing.Point(302, 126)
        Me.optPostProcessDelete.Name = "optPostProcessDelete"
        Me.optPostProcessDelete.Size = New System.Drawing.Size(83, 17)
        Me.optPostProcessDelete.TabIndex = 6
        Me.optPostProcessDelete.TabStop = True
        Me.optPostProcessDelete.Text = "Delete email"
        Me.optPostProcessDelete.UseVisualStyleBackColor = True
        'optPostProcessMarkAsUnread
        Me.optPostProcessMarkAsUnread.AutoSize = True
        Me.optPostProcessMarkAsUnread.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessMarkAsUnread.Location = New System.Drawing.Point(302, 107)
        Me.optPostProcessMarkAsUnread.Name = "optPostProcessMarkAsUnread"
        Me.optPostProcessMarkAsUnread.Size = New System.Drawing.Size(127, 17)
        Me.optPostProcessMarkAsUnread.TabIndex = 5
        Me.optPostProcessMarkAsUnread.TabStop = True
        Me.optPostProcessMarkAsUnread.Text = "Keep email as unread"
        Me.optPostProcessMarkAsUnread.UseVisualStyleBackColor = True
        'optPostProcessMarkAsRead
        Me.optPostProcessMarkAsRead.AutoSize = True
        Me.optPostProcessMarkAsRead.ForeColor = System.Drawing.Color.Black
        Me.optPostProcessMarkAsRead.Location = New System.Drawing.Point(302, 88)
        Me.optPostProcessMarkAsRead.Name = "optPostProcessMarkAsRead"
        Me.optPostProcessMarkAsRead.Size = New System.Drawing.Size(114, 17)
        Me.optPostProcessMarkAsRead.TabIndex = 4
        Me.optPostProcessMarkAsRead.TabStop = True
        Me.optPostProcessMarkAsRead.Text = "Mark email as read"
        Me.optPostProcessMarkAsRead.UseVisualStyleBackColor = True
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(282, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "After processing:"
        Me.Label1.UseMnemonic = True
        'chkPromptToSave
        Me.chkPromptToSave.AutoSize = True
        Me.chkPromptToSave.ForeColor = System.Drawing.Color.Black
        Me.chkPromptToSave.Location = New System.Drawing.Point(10, 99)
        Me.chkPromptToSave.Name = "chkPromptToSave"
        Me.chkPromptToSave.Size = New System.Drawing.Size(247, 17)
        Me.chkPromptToSave.TabIndex = 3
        Me.chkPromptToSave.Text = "Prompt for save location when saving manually"
        Me.chkPromptToSave.UseVisualStyleBackColor = True
        'chkImitate
        Me.chkImitate.AutoSize = True
        Me.chkImitate.ForeColor = System.Drawing.Color.Black
        Me.chkImitate.Location = New System.Drawing.Point(10, 64)
        Me.chkImitate.Name = "chkImitate"
        Me.chkImitate.Size = New System.Drawing.Size(166, 17)
        Me.chkImitate.TabIndex = 2
        Me.chkImitate.Text = "Mimic Outlook folder structure"
        Me.chkImitate.UseVisualStyleBackColor = True
        'cmdRenameOptions
        Me.cmdRenameOptions.AutoSize = True
        Me.cmdRenameOptions.Location = New System.Drawing.Point(333, 19)
        Me.cmdRenameOptions.Name = "cmdRenameOptions"
        Me.cmdRenameOptions.Size = New System.Drawing.Size(109, 23)
        Me.cmdRenameOptions.TabIndex = 1
        Me.cmdRenameOptions.Text = "&Rename Options..."
        Me.cmdRenameOptions.UseVisualStyleBackColor = True
        'chkAutomaticRename
        Me.chkAutomaticRename.AutoSize = True
        Me.chkAutomaticRename.ForeColor = System.Drawing.Color.Black
        Me.chkAutomaticRename.Location = New System.Drawing.Point(10, 22)
        Me.chkAutomaticRename.Name = "chkAutomaticRename"
        Me.chkAutomaticRename.Size = New System.Drawing.Size(320, 17)
        Me.chkAutomaticRename.TabIndex = 0
        Me.chkAutomaticRename.Text = "Automatically rename emails and/or attachments when saving:"
        Me.chkAutomaticRename.UseVisualStyleBackColor = True
        'frmWhereToSave
        Me.frmWhereToSave.AutoSize = True
        Me.frmWhereToSave.Controls.Add(Me.txtSaveFolder)
        Me.frmWhereToSave.Controls.Add(Me.cmdSaveFolder)
        Me.frmWhereToSave.Location = New System.Drawing.Point(8, 12)
        Me.frmWhereToSave.Name = "frmWhereToSave"
        Me.frmWhereToSave.Size = New System.Drawing.Size(448, 89)
        Me.frmWhereToSave.TabIndex = 0
        Me.frmWhereToSave.TabStop = False
        Me.frmWhereToSave.Text = "Where to Save the Email(s) and/or Attachment(s)"
        'txtSaveFolder
        Me.txtSaveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtSaveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSaveFolder.Location = New System.Drawing.Point(18, 52)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(424, 18)
        Me.txtSaveFolder.TabIndex = 1
        Me.txtSaveFolder.Tag = Nothing
        Me.txtSaveFolder.TextDetached = True
        'cmdSaveFolder
        Me.cmdSaveFolder.AutoSize = True
        Me.cmdSaveFolder.Location = New System.Drawing.Point(16, 22)
        Me.cmdSaveFolder.Name = "cmdSaveFolder"
        Me.cmdSaveFolder.Size = New System.Drawing.Size(116, 23)
        Me.cmdSaveFolder.TabIndex = 0
        Me.cmdSaveFolder.Text = "&Choose Folder..."
        Me.cmdSaveFolder.UseVisualStyleBackColor = True
        'C1DockingTabPage3
        Me.C1DockingTabPage3.Controls.Add(Me.chkSaveAttachmentsWanted)
        Me.C1DockingTabPage3.Controls.Add(Me.chkSaveEmailsWanted)
        Me.C1DockingTabPage3.Controls.Add(Me.frmAttachmentSettings)
        Me.C1DockingTabPage3.Controls.Add(Me.frmEmailSettings)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(464, 375)
        Me.C1DockingTabPage3.TabIndex = 2
        Me.C1DockingTabPage3.Text = "Specific &Settings"
        'chkSaveAttachmentsWanted
        Me.chkSaveAttachmentsWanted.AutoSize = True
        Me.chkSaveAttachmentsWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveAttachmentsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkSaveAttachmentsWanted.Location = New System.Drawing.Point(9, 125)
        Me.chkSaveAttachmentsWanted.Name = "chkSaveAttachmentsWanted"
        Me.chkSaveAttachmentsWanted.Size = New System.Drawing.Size(194, 17)
        Me.chkSaveAttachmentsWanted.TabIndex = 1
        Me.chkSaveAttachmentsWanted.Text = "Enable saving of attachments"
        Me.chkSaveAttachmentsWanted.UseVisualStyleBackColor = True
        'chkSaveEmailsWanted
        Me.chkSaveEmailsWanted.AutoSize = True
        Me.chkSaveEmailsWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveEmailsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkSaveEmailsWanted.Location = New System.Drawing.Point(10, 10)
        Me.chkSaveEmailsWanted.Name = "chkSaveEmailsWanted"
        Me.chkSaveEmailsWanted.Size = New System.Drawing.Size(160, 17)
        Me.chkSaveEmailsWanted.TabIndex = 0
        Me.chkSaveEmailsWanted.Text = "Enable saving of emails"
        Me.chkSaveEmailsWanted.UseVisualStyleBackColor = True
        'frmAttachmentSettings
        Me.frmAttachmentSettings.Controls.Add(Me.optReadWriteStatusReadWrite)
        Me.frmAttachmentSettings.Controls.Add(Me.optReadWriteStatusReadOnly)
        Me.frmAttachmentSettings.Controls.Add(Me.optReadWriteStatusDontChange)
        Me.frmAttachmentSettings.Controls.Add(Me.Label2)
        Me.frmAttachmentSettings.Controls.Add(Me.txtExclusionList)
        Me.frmAttachmentSettings.Controls.Add(Me.lblLinkLocation2)
        Me.frmAttachmentSettings.Controls.Add(Me.cboLinkLocation)
        Me.frmAttachmentSettings.Controls.Add(Me.lblExclusionList)
        Me.frmAttachmentSettings.Controls.Add(Me.chkSendDeleteAttachments)
        Me.frmAttachmentSettings.Controls.Add(Me.lblLinkLocation)
        Me.frmAttachmentSettings.Controls.Add(Me.chkSendRemoveAttachments)
        Me.frmAttachmentSettings.Controls.Add(Me.chkAutomaticReattachWanted)
        Me.frmAttachmentSettings.Controls.Add(Me.chkRetainPaperclip)
        Me.frmAttachmentSettings.Controls.Add(Me.chkAddURL)
        Me.frmAttachmentSettings.Controls.Add(Me.chkRemoveAttachment)
        Me.frmAttachmentSettings.Location = New System.Drawing.Point(8, 143)
        Me.frmAttachmentSettings.Name = "frmAttachmentSettings"
        Me.frmAttachmentSettings.Size = New System.Drawing.Size(448, 189)
        Me.frmAttachmentSettings.TabIndex = 5
        Me.frmAttachmentSettings.TabStop = False
        Me.frmAttachmentSettings.Text = "Attachment Specific Settings"
        'optReadWriteStatusReadWrite
        Me.optReadWriteStatusReadWrite.ForeColor = System.Drawing.Color.Black
        Me.optReadWriteStatusReadWrite.Location = New System.Drawing.Point(278, 106)
        Me.optReadWriteStatusReadWrite.Name = "optReadWriteStatusReadWrite"
        Me.optReadWriteStatusReadWrite.Size = New System.Drawing.Size(157, 30)
        Me.optReadWriteStatusReadWrite.TabIndex = 12
        Me.optReadWriteStatusReadWrite.TabStop = True
        Me.optReadWriteStatusReadWrite.Text = "Make attachment(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "read/write"
        Me.optReadWriteStatusReadWrite.UseVisualStyleBackColor = True
        'optReadWriteStatusReadOnly
        Me.optReadWriteStatusReadOnly.ForeColor = System.Drawing.Color.Black
        Me.optReadWriteStatusReadOnly.Location = New System.Drawing.Point(278, 70)
        Me.optReadWriteStatusReadOnly.Name = "optReadWriteStatusReadOnly"
        Me.optReadWriteStatusReadOnly.Size = New System.Drawing.Size(158, 30)
        Me.optReadWriteStatusReadOnly.TabIndex = 11
        Me.optReadWriteStatusReadOnly.TabStop = True
        Me.optReadWriteStatusReadOnly.Text = "Make attachment(s)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "read only"
        Me.optReadWriteStatusReadOnly.UseVisualStyleBackColor = True
        'optReadWriteStatusDontChange
        Me.optReadWriteStatusDontChange.AutoSize = True
        Me.optReadWriteStatusDontChange.ForeColor = System.Drawing.Color.Black
        Me.optReadWriteStatusDontChange.Location = New System.Drawing.Point(278, 42)
        Me.optReadWriteStatusDontChange.Name = "optReadWriteStatusDontChange"
        Me.optReadWriteStatusDontChange.Size = New System.Drawing.Size(120, 17)
        Me.optReadWriteStatusDontChange.TabIndex = 10
        Me.optReadWriteStatusDontChange.TabStop = True
        Me.optReadWriteStatusDontChange.Text = "Don't change status"
        Me.optReadWriteStatusDontChange.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(261, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 21)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Attachment Read/Write Status:"
        Me.Label2.UseMnemonic = True
        'txtExclusionList
        Me.txtExclusionList.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtExclusionList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExclusionList.Location = New System.Drawing.Point(154, 162)
        Me.txtExclusionList.Name = "txtExclusionList"
        Me.txtExclusionList.Size = New System.Drawing.Size(276, 18)
        Me.txtExclusionList.TabIndex = 9
        Me.txtExclusionList.Tag = Nothing
        Me.txtExclusionList.TextDetached = True
        'lblLinkLocation2
        Me.lblLinkLocation2.ForeColor = System.Drawing.Color.Black
        Me.lblLinkLocation2.Location = New System.Drawing.Point(178, 62)
        Me.lblLinkLocation2.Name = "lblLinkLocation2"
        Me.lblLinkLocation2.Size = New System.Drawing.Size(84, 20)
        Me.lblLinkLocation2.TabIndex = 4
        Me.lblLinkLocation2.Text = "of the message"
        Me.lblLinkLocation2.UseMnemonic = True
        'cboLinkLocation
        Me.cboLinkLocation.FormattingEnabled = True
        Me.cboLinkLocation.Location = New System.Drawing.Point(114, 62)
        Me.cboLinkLocation.Name = "cboLinkLocation"
        Me.cboLinkLocation.Size = New System.Drawing.Size(58, 21)
        Me.cboLinkLocation.TabIndex = 3
        Me.cboLinkLocation.Text = "Bottom"
        'lblExclusionList
        Me.lblExclusionList.ForeColor = System.Drawing.Color.Black
        Me.lblExclusionList.Location = New System.Drawing.Point(11, 163)
        Me.lblExclusionList.Name = "lblExclusionList"
        Me.lblExclusionList.Size = New System.Drawing.Size(150, 21)
        Me.lblExclusionList.TabIndex = 7
        Me.lblExclusionList.Text = "Files or file types to exclude:"
        Me.lblExclusionList.UseMnemonic = True
        'chkSendDeleteAttachments
        Me.chkSendDeleteAttachments.AutoSize = True
        Me.chkSendDeleteAttachments.ForeColor = System.Drawing.Color.Black
        Me.chkSendDeleteAttachments.Location = New System.Drawing.Point(36, 143)
        Me.chkSendDeleteAttachments.Name = "chkSendDeleteAttachments"
        Me.chkSendDeleteAttachments.Size = New System.Drawing.Size(216, 17)
        Me.chkSendDeleteAttachments.TabIndex = 8
        Me.chkSendDeleteAttachments.Text = "Always delete attachments in Sent Items"
        Me.chkSendDeleteAttachments.UseVisualStyleBackColor = True
        'lblLinkLocation
        Me.lblLinkLocation.ForeColor = System.Drawing.Color.Black
        Me.lblLinkLocation.Location = New System.Drawing.Point(28, 62)
        Me.lblLinkLocation.Name = "lblLinkLocation"
        Me.lblLinkLocation.Size = New System.Drawing.Size(84, 18)
        Me.lblLinkLocation.TabIndex = 2
        Me.lblLinkLocation.Text = "Insert link at the"
        Me.lblLinkLocation.UseMnemonic = True
        'chkSendRemoveAttachments
        Me.chkSendRemoveAttachments.AutoSize = True
        Me.chkSendRemoveAttachments.ForeColor = System.Drawing.Color.Black
        Me.chkSendRemoveAttachments.Location = New System.Drawing.Point(11, 123)
        Me.chkSendRemoveAttachments.Name = "chkSendRemoveAttachments"
        Me.chkSendRemoveAttachments.Size = New System.Drawing.Size(222, 17)
        Me.chkSendRemoveAttachments.TabIndex = 7
        Me.chkSendRemoveAttachments.Text = "Always remove attachments in Sent Items"
        Me.chkSendRemoveAttachments.UseVisualStyleBackColor = True
        'chkAutomaticReattachWanted
        Me.chkAutomaticReattachWanted.AutoSize = True
        Me.chkAutomaticReattachWanted.ForeColor = System.Drawing.Color.Black
        Me.chkAutomaticReattachWanted.Location = New System.Drawing.Point(11, 103)
        Me.chkAutomaticReattachWanted.Name = "chkAutomaticReattachWanted"
        Me.chkAutomaticReattachWanted.Size = New System.Drawing.Size(249, 17)
        Me.chkAutomaticReattachWanted.TabIndex = 6
        Me.chkAutomaticReattachWanted.Text = "Automatically re-attach when composing replies"
        Me.chkAutomaticReattachWanted.UseVisualStyleBackColor = True
        'chkRetainPaperclip
        Me.chkRetainPaperclip.AutoSize = True
        Me.chkRetainPaperclip.ForeColor = System.Drawing.Color.Black
        Me.chkRetainPaperclip.Location = New System.Drawing.Point(11, 83)
        Me.chkRetainPaperclip.Name = "chkRetainPaperclip"
        Me.chkRetainPaperclip.Size = New System.Drawing.Size(126, 17)
        Me.chkRetainPaperclip.TabIndex = 5
        Me.chkRetainPaperclip.Text = "Retain paperclip icon"
        Me.chkRetainPaperclip.UseVisualStyleBackColor = True
        'chkAddURL
        Me.chkAddURL.AutoSize = True
        Me.chkAddURL.ForeColor = System.Drawing.Color.Black
        Me.chkAddURL.Location = New System.Drawing.Point(11, 42)
        Me.chkAddURL.Name = "chkAddURL"
        Me.chkAddURL.Size = New System.Drawing.Size(207, 17)
        Me.chkAddURL.TabIndex = 1
        Me.chkAddURL.Text = "Include a link to the saved attachment"
        Me.chkAddURL.UseVisualStyleBackColor = True
        'chkRemoveAttachment
        Me.chkRemoveAttachment.AutoSize = True
        Me.chkRemoveAttachment.ForeColor = System.Drawing.Color.Black
        Me.chkRemoveAttachment.Location = New System.Drawing.Point(11, 22)
        Me.chkRemoveAttachment.Name = "chkRemoveAttachment"
        Me.chkRemoveAttachment.Size = New System.Drawing.Size(190, 17)
        Me.chkRemoveAttachment.TabIndex = 0
        Me.chkRemoveAttachment.Text = "Remove attachment from the email"
        Me.chkRemoveAttachment.UseVisualStyleBackColor = True
        'frmEmailSettings
        Me.frmEmailSettings.Controls.Add(Me.cboEmailFormats2)
        Me.frmEmailSettings.Controls.Add(Me.lblEmailFormats2)
        Me.frmEmailSettings.Controls.Add(Me.Label3)
        Me.frmEmailSettings.Controls.Add(Me.cboEmailFormats1)
        Me.frmEmailSettings.Controls.Add(Me.lblEmailFormats1)
        Me.frmEmailSettings.Location = New System.Drawing.Point(7, 29)
        Me.frmEmailSettings.Name = "frmEmailSettings"
        Me.frmEmailSettings.Size = New System.Drawing.Size(448, 89)
        Me.frmEmailSettings.TabIndex = 4
        Me.frmEmailSettings.TabStop = False
        Me.frmEmailSettings.Text = "Email Specific Settings"
        'cboEmailFormats2
        Me.cboEmailFormats2.FormattingEnabled = True
        Me.cboEmailFormats2.Location = New System.Drawing.Point(105, 55)
        Me.cboEmailFormats2.Name = "cboEmailFormats2"
        Me.cboEmailFormats2.Size = New System.Drawing.Size(132, 21)
        Me.cboEmailFormats2.TabIndex = 1
        Me.cboEmailFormats2.Text = "Outlook Format (.msg)"
        'lblEmailFormats2
        Me.lblEmailFormats2.ForeColor = System.Drawing.Color.Black
        Me.lblEmailFormats2.Location = New System.Drawing.Point(8, 55)
        Me.lblEmailFormats2.Name = "lblEmailFormats2"
        Me.lblEmailFormats2.Size = New System.Drawing.Size(98, 18)
        Me.lblEmailFormats2.TabIndex = 3
        Me.lblEmailFormats2.Text = "Also save emails as"
        Me.lblEmailFormats2.UseMnemonic = True
        'Label3
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(242, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(196, 55)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Note: If both emails and attachments are to be saved, then the emails are saved f" &
    "irst (i.e., with their attachments)."
        Me.Label3.UseMnemonic = True
        'cboEmailFormats1
        Me.cboEmailFormats1.FormattingEnabled = True
        Me.cboEmailFormats1.Location = New System.Drawing.Point(105, 23)
        Me.cboEmailFormats1.Name = "cboEmailFormats1"
        Me.cboEmailFormats1.Size = New System.Drawing.Size(132, 21)
        Me.cboEmailFormats1.TabIndex = 0
        Me.cboEmailFormats1.Text = "Outlook Format (.msg)"
        'lblEmailFormats1
        Me.lblEmailFormats1.ForeColor = System.Drawing.Color.Black
        Me.lblEmailFormats1.Location = New System.Drawing.Point(12, 23)
        Me.lblEmailFormats1.Name = "lblEmailFormats1"
        Me.lblEmailFormats1.Size = New System.Drawing.Size(90, 18)
        Me.lblEmailFormats1.TabIndex = 0
        Me.lblEmailFormats1.Text = "Save emails as"
        Me.lblEmailFormats1.UseMnemonic = True
        'C1DockingTabPage4
        Me.C1DockingTabPage4.Controls.Add(Me.Frame8)
        Me.C1DockingTabPage4.Controls.Add(Me.Frame1)
        Me.C1DockingTabPage4.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.Size = New System.Drawing.Size(464, 375)
        Me.C1DockingTabPage4.TabIndex = 3
        Me.C1DockingTabPage4.Text = "&Utilities"
        'Frame8
        Me.Frame8.Controls.Add(Me.cmdFixNow)
        Me.Frame8.Location = New System.Drawing.Point(22, 240)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(238, 54)
        Me.Frame8.TabIndex = 1
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Fix Broken URLs"
        Me.Frame8.Visible = False
        'cmdFixNow
        Me.cmdFixNow.Location = New System.Drawing.Point(70, 20)
        Me.cmdFixNow.Name = "cmdFixNow"
        Me.cmdFixNow.Size = New System.Drawing.Size(96, 22)
        Me.cmdFixNow.TabIndex = 6
        Me.cmdFixNow.Text = "&Fix Now..."
        Me.cmdFixNow.UseVisualStyleBackColor = True
        Me.cmdFixNow.Visible = False
        'Frame1
        Me.Frame1.Controls.Add(Me.cmdUndo)
        Me.Frame1.Controls.Add(Me.lblUndo)
        Me.Frame1.Controls.Add(Me.cmdUpdateNow)
        Me.Frame1.Controls.Add(Me.lblUpdateNow)
        Me.Frame1.Controls.Add(Me.cmdProcessNow2)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Location = New System.Drawing.Point(16, 18)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(438, 184)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tools for Working with Emails and Attachment"
        'cmdUndo
        Me.cmdUndo.Location = New System.Drawing.Point(268, 122)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.Size = New System.Drawing.Size(96, 22)
        Me.cmdUndo.TabIndex = 5
        Me.cmdUndo.Text = "Undo &Now..."
        Me.cmdUndo.UseVisualStyleBackColor = True
        'lblUndo
        Me.lblUndo.ForeColor = System.Drawing.Color.Black
        Me.lblUndo.Location = New System.Drawing.Point(28, 122)
        Me.lblUndo.Name = "lblUndo"
        Me.lblUndo.Size = New System.Drawing.Size(206, 22)
        Me.lblUndo.TabIndex = 4
        Me.lblUndo.Text = "Process already received emails:"
        Me.lblUndo.UseMnemonic = True
        'cmdUpdateNow
        Me.cmdUpdateNow.Location = New System.Drawing.Point(268, 83)
        Me.cmdUpdateNow.Name = "cmdUpdateNow"
        Me.cmdUpdateNow.Size = New System.Drawing.Size(96, 22)
        Me.cmdUpdateNow.TabIndex = 3
        Me.cmdUpdateNow.Text = "&Update Now..."
        Me.cmdUpdateNow.UseVisualStyleBackColor = True
        'lblUpdateNow
        Me.lblUpdateNow.ForeColor = System.Drawing.Color.Black
        Me.lblUpdateNow.Location = New System.Drawing.Point(26, 83)
        Me.lblUpdateNow.Name = "lblUpdateNow"
        Me.lblUpdateNow.Size = New System.Drawing.Size(228, 22)
        Me.lblUpdateNow.TabIndex = 2
        Me.lblUpdateNow.Text = "Update URL links in already processed emails:"
        Me.lblUpdateNow.UseMnemonic = True
        'cmdProcessNow2
        Me.cmdProcessNow2.Location = New System.Drawing.Point(268, 44)
        Me.cmdProcessNow2.Name = "cmdProcessNow2"
        Me.cmdProcessNow2.Size = New System.Drawing.Size(96, 22)
        Me.cmdProcessNow2.TabIndex = 1
        Me.cmdProcessNow2.Text = "&Process Now..."
        Me.cmdProcessNow2.UseVisualStyleBackColor = True
        'Label7
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(26, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(206, 22)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Process already received emails:"
        Me.Label7.UseMnemonic = True
        'OpenFileDialog1
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'UC1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.vsIndexTab1)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(475, 407)
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vsIndexTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage1.PerformLayout()
        Me.frmWhenToSave.ResumeLayout(False)
        Me.frmWhenToSave.PerformLayout()
        Me.frmFilteringRules.ResumeLayout(False)
        Me.frmFilteringRules.PerformLayout()
        CType(Me.cmdAdvancedFilters, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveByAttachmentSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveByFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveByName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSaveBySubject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdChooseHotkeys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMultiFolders, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.C1DockingTabPage2.PerformLayout()
        Me.frameSaveOptions.ResumeLayout(False)
        Me.frameSaveOptions.PerformLayout()
        Me.grpExecuteProgramOptions.ResumeLayout(False)
        Me.grpExecuteProgramOptions.PerformLayout()
        CType(Me.cmdBrowseForDOSCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDOSDestinationPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboDOSCommands, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExecuteCommandLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdExecuteBrowseForProgram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdRenameOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmWhereToSave.ResumeLayout(False)
        Me.frmWhereToSave.PerformLayout()
        CType(Me.txtSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.C1DockingTabPage3.PerformLayout()
        Me.frmAttachmentSettings.ResumeLayout(False)
        Me.frmAttachmentSettings.PerformLayout()
        CType(Me.txtExclusionList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmEmailSettings.ResumeLayout(False)
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        CType(Me.cmdFixNow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        CType(Me.cmdUndo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdUpdateNow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
