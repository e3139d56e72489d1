<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRenameOptions
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtExample2ResultingFileName As System.Windows.Forms.TextBox
    Public WithEvents txtExample2TemplateFileName As System.Windows.Forms.TextBox
    Public WithEvents txtExample1ResultingFileName As System.Windows.Forms.TextBox
    Public WithEvents txtExample1TemplateFilename As System.Windows.Forms.TextBox
    Public WithEvents lblExample1 As System.Windows.Forms.Label
    Public WithEvents lblExample2 As System.Windows.Forms.Label
    Public WithEvents lblExample2ResultingFileName As System.Windows.Forms.Label
    Public WithEvents lblExample2TemplateFileName As System.Windows.Forms.Label
    Public WithEvents lblExample1ResultingFileName As System.Windows.Forms.Label
    Public WithEvents lblExample1TemplateFileName As System.Windows.Forms.Label
    Public WithEvents lblExamples As System.Windows.Forms.Label
    Public WithEvents FrameExamples As System.Windows.Forms.GroupBox
    Public WithEvents lblKeywordSubject As System.Windows.Forms.Label
    Public WithEvents lblKeywordReceivedDate As System.Windows.Forms.Label
    Public WithEvents lblKeywordSenderAddress As System.Windows.Forms.Label
    Public WithEvents lblKeywordSenderName As System.Windows.Forms.Label
    Public WithEvents lblKeywordAttachmentName As System.Windows.Forms.Label
    Public WithEvents FrameKeywords As System.Windows.Forms.GroupBox
    Public WithEvents txtTemplateFileName As System.Windows.Forms.TextBox
    Public WithEvents lblTemplateFilename As System.Windows.Forms.Label
    Public WithEvents lblInstructions As System.Windows.Forms.Label
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents FrameRenameOptions As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRenameOptions))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrameRenameOptions = New System.Windows.Forms.GroupBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.grpDateTimeFormat = New System.Windows.Forms.GroupBox
        Me.cboTimeFormat = New System.Windows.Forms.ComboBox
        Me.lblTimeFormat = New System.Windows.Forms.Label
        Me.cboDateFormat = New System.Windows.Forms.ComboBox
        Me.btnValidateFormat = New C1.Win.C1Input.C1Button
        Me.lblDateFormat = New System.Windows.Forms.Label
        Me.chkAutomaticRenameEmailAlso = New System.Windows.Forms.CheckBox
        Me.FrameExamples = New System.Windows.Forms.GroupBox
        Me.txtExample2ResultingFileName = New System.Windows.Forms.TextBox
        Me.txtExample2TemplateFileName = New System.Windows.Forms.TextBox
        Me.txtExample1ResultingFileName = New System.Windows.Forms.TextBox
        Me.txtExample1TemplateFilename = New System.Windows.Forms.TextBox
        Me.lblExample1 = New System.Windows.Forms.Label
        Me.lblExample2 = New System.Windows.Forms.Label
        Me.lblExample2ResultingFileName = New System.Windows.Forms.Label
        Me.lblExample2TemplateFileName = New System.Windows.Forms.Label
        Me.lblExample1ResultingFileName = New System.Windows.Forms.Label
        Me.lblExample1TemplateFileName = New System.Windows.Forms.Label
        Me.lblExamples = New System.Windows.Forms.Label
        Me.FrameKeywords = New System.Windows.Forms.GroupBox
        Me.lblKeywordSubject = New System.Windows.Forms.Label
        Me.lblKeywordReceivedDate = New System.Windows.Forms.Label
        Me.lblKeywordSenderAddress = New System.Windows.Forms.Label
        Me.lblKeywordSenderName = New System.Windows.Forms.Label
        Me.lblKeywordAttachmentName = New System.Windows.Forms.Label
        Me.txtTemplateFileName = New System.Windows.Forms.TextBox
        Me.lblTemplateFilename = New System.Windows.Forms.Label
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.cmdExit = New C1.Win.C1Input.C1Button
        Me.FrameRenameOptions.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.grpDateTimeFormat.SuspendLayout()
        Me.FrameExamples.SuspendLayout()
        Me.FrameKeywords.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameRenameOptions
        '
        Me.FrameRenameOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.FrameRenameOptions.Controls.Add(Me.Picture1)
        Me.FrameRenameOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameRenameOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRenameOptions.Location = New System.Drawing.Point(12, 12)
        Me.FrameRenameOptions.Name = "FrameRenameOptions"
        Me.FrameRenameOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRenameOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRenameOptions.Size = New System.Drawing.Size(514, 556)
        Me.FrameRenameOptions.TabIndex = 0
        Me.FrameRenameOptions.TabStop = False
        Me.FrameRenameOptions.Text = "Rename Options"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Picture1.Controls.Add(Me.grpDateTimeFormat)
        Me.Picture1.Controls.Add(Me.chkAutomaticRenameEmailAlso)
        Me.Picture1.Controls.Add(Me.FrameExamples)
        Me.Picture1.Controls.Add(Me.FrameKeywords)
        Me.Picture1.Controls.Add(Me.txtTemplateFileName)
        Me.Picture1.Controls.Add(Me.lblTemplateFilename)
        Me.Picture1.Controls.Add(Me.lblInstructions)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(4, 13)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(508, 543)
        Me.Picture1.TabIndex = 1
        Me.Picture1.TabStop = True
        '
        'grpDateTimeFormat
        '
        Me.grpDateTimeFormat.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.grpDateTimeFormat.Controls.Add(Me.cboTimeFormat)
        Me.grpDateTimeFormat.Controls.Add(Me.lblTimeFormat)
        Me.grpDateTimeFormat.Controls.Add(Me.cboDateFormat)
        Me.grpDateTimeFormat.Controls.Add(Me.btnValidateFormat)
        Me.grpDateTimeFormat.Controls.Add(Me.lblDateFormat)
        Me.grpDateTimeFormat.Location = New System.Drawing.Point(5, 291)
        Me.grpDateTimeFormat.Name = "grpDateTimeFormat"
        Me.grpDateTimeFormat.Size = New System.Drawing.Size(499, 46)
        Me.grpDateTimeFormat.TabIndex = 18
        Me.grpDateTimeFormat.TabStop = False
        Me.grpDateTimeFormat.Text = "Date and Time Formats"
        '
        'cboTimeFormat
        '
        Me.cboTimeFormat.FormattingEnabled = True
        Me.cboTimeFormat.Location = New System.Drawing.Point(257, 16)
        Me.cboTimeFormat.Name = "cboTimeFormat"
        Me.cboTimeFormat.Size = New System.Drawing.Size(90, 22)
        Me.cboTimeFormat.TabIndex = 3
        '
        'lblTimeFormat
        '
        Me.lblTimeFormat.AutoSize = True
        Me.lblTimeFormat.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblTimeFormat.Location = New System.Drawing.Point(183, 20)
        Me.lblTimeFormat.Name = "lblTimeFormat"
        Me.lblTimeFormat.Size = New System.Drawing.Size(68, 14)
        Me.lblTimeFormat.TabIndex = 2
        Me.lblTimeFormat.Text = "Time Format:"
        '
        'cboDateFormat
        '
        Me.cboDateFormat.BackColor = System.Drawing.SystemColors.Window
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Location = New System.Drawing.Point(80, 16)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(90, 22)
        Me.cboDateFormat.TabIndex = 1
        '
        'btnValidateFormat
        '
        Me.btnValidateFormat.Location = New System.Drawing.Point(359, 16)
        Me.btnValidateFormat.Name = "btnValidateFormat"
        Me.btnValidateFormat.Size = New System.Drawing.Size(134, 22)
        Me.btnValidateFormat.TabIndex = 16
        Me.btnValidateFormat.Text = "&Validate Format"
        Me.btnValidateFormat.UseVisualStyleBackColor = True
        Me.btnValidateFormat.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lblDateFormat
        '
        Me.lblDateFormat.AutoSize = True
        Me.lblDateFormat.ForeColor = System.Drawing.SystemColors.Desktop
        Me.lblDateFormat.Location = New System.Drawing.Point(10, 20)
        Me.lblDateFormat.Name = "lblDateFormat"
        Me.lblDateFormat.Size = New System.Drawing.Size(68, 14)
        Me.lblDateFormat.TabIndex = 0
        Me.lblDateFormat.Text = "Date Format:"
        '
        'chkAutomaticRenameEmailAlso
        '
        Me.chkAutomaticRenameEmailAlso.AutoSize = True
        Me.chkAutomaticRenameEmailAlso.ForeColor = System.Drawing.Color.Black
        Me.chkAutomaticRenameEmailAlso.Location = New System.Drawing.Point(14, 104)
        Me.chkAutomaticRenameEmailAlso.Name = "chkAutomaticRenameEmailAlso"
        Me.chkAutomaticRenameEmailAlso.Size = New System.Drawing.Size(270, 18)
        Me.chkAutomaticRenameEmailAlso.TabIndex = 13
        Me.chkAutomaticRenameEmailAlso.Text = "Automatically rename emails as per settings below"
        Me.chkAutomaticRenameEmailAlso.UseVisualStyleBackColor = True
        '
        'FrameExamples
        '
        Me.FrameExamples.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.FrameExamples.Controls.Add(Me.txtExample2ResultingFileName)
        Me.FrameExamples.Controls.Add(Me.txtExample2TemplateFileName)
        Me.FrameExamples.Controls.Add(Me.txtExample1ResultingFileName)
        Me.FrameExamples.Controls.Add(Me.txtExample1TemplateFilename)
        Me.FrameExamples.Controls.Add(Me.lblExample1)
        Me.FrameExamples.Controls.Add(Me.lblExample2)
        Me.FrameExamples.Controls.Add(Me.lblExample2ResultingFileName)
        Me.FrameExamples.Controls.Add(Me.lblExample2TemplateFileName)
        Me.FrameExamples.Controls.Add(Me.lblExample1ResultingFileName)
        Me.FrameExamples.Controls.Add(Me.lblExample1TemplateFileName)
        Me.FrameExamples.Controls.Add(Me.lblExamples)
        Me.FrameExamples.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameExamples.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameExamples.Location = New System.Drawing.Point(5, 342)
        Me.FrameExamples.Name = "FrameExamples"
        Me.FrameExamples.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameExamples.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExamples.Size = New System.Drawing.Size(499, 191)
        Me.FrameExamples.TabIndex = 12
        Me.FrameExamples.TabStop = False
        Me.FrameExamples.Text = "Examples"
        '
        'txtExample2ResultingFileName
        '
        Me.txtExample2ResultingFileName.AcceptsReturn = True
        Me.txtExample2ResultingFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtExample2ResultingFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExample2ResultingFileName.Enabled = False
        Me.txtExample2ResultingFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExample2ResultingFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExample2ResultingFileName.Location = New System.Drawing.Point(109, 160)
        Me.txtExample2ResultingFileName.MaxLength = 0
        Me.txtExample2ResultingFileName.Name = "txtExample2ResultingFileName"
        Me.txtExample2ResultingFileName.ReadOnly = True
        Me.txtExample2ResultingFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExample2ResultingFileName.Size = New System.Drawing.Size(377, 20)
        Me.txtExample2ResultingFileName.TabIndex = 21
        Me.txtExample2ResultingFileName.Text = "2011-11-20 bob.jones@mycompany.com ***  Here's the expense report for last mont" & _
            "h.xls"
        '
        'txtExample2TemplateFileName
        '
        Me.txtExample2TemplateFileName.AcceptsReturn = True
        Me.txtExample2TemplateFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtExample2TemplateFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExample2TemplateFileName.Enabled = False
        Me.txtExample2TemplateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExample2TemplateFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExample2TemplateFileName.Location = New System.Drawing.Point(109, 138)
        Me.txtExample2TemplateFileName.MaxLength = 0
        Me.txtExample2TemplateFileName.Name = "txtExample2TemplateFileName"
        Me.txtExample2TemplateFileName.ReadOnly = True
        Me.txtExample2TemplateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExample2TemplateFileName.Size = New System.Drawing.Size(377, 20)
        Me.txtExample2TemplateFileName.TabIndex = 19
        Me.txtExample2TemplateFileName.Text = "<received date> <sender address> *** <subject>"
        '
        'txtExample1ResultingFileName
        '
        Me.txtExample1ResultingFileName.AcceptsReturn = True
        Me.txtExample1ResultingFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtExample1ResultingFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExample1ResultingFileName.Enabled = False
        Me.txtExample1ResultingFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExample1ResultingFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExample1ResultingFileName.Location = New System.Drawing.Point(109, 99)
        Me.txtExample1ResultingFileName.MaxLength = 0
        Me.txtExample1ResultingFileName.Name = "txtExample1ResultingFileName"
        Me.txtExample1ResultingFileName.ReadOnly = True
        Me.txtExample1ResultingFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExample1ResultingFileName.Size = New System.Drawing.Size(377, 20)
        Me.txtExample1ResultingFileName.TabIndex = 17
        Me.txtExample1ResultingFileName.Text = "Accounting---Bob Jones---MonthlyExpenses.xls"
        '
        'txtExample1TemplateFilename
        '
        Me.txtExample1TemplateFilename.AcceptsReturn = True
        Me.txtExample1TemplateFilename.BackColor = System.Drawing.SystemColors.Window
        Me.txtExample1TemplateFilename.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExample1TemplateFilename.Enabled = False
        Me.txtExample1TemplateFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExample1TemplateFilename.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExample1TemplateFilename.Location = New System.Drawing.Point(110, 77)
        Me.txtExample1TemplateFilename.MaxLength = 0
        Me.txtExample1TemplateFilename.Name = "txtExample1TemplateFilename"
        Me.txtExample1TemplateFilename.ReadOnly = True
        Me.txtExample1TemplateFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExample1TemplateFilename.Size = New System.Drawing.Size(377, 20)
        Me.txtExample1TemplateFilename.TabIndex = 15
        Me.txtExample1TemplateFilename.Text = "Accounting---<sender name>---<attachment name>"
        '
        'lblExample1
        '
        Me.lblExample1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample1.Location = New System.Drawing.Point(15, 62)
        Me.lblExample1.Name = "lblExample1"
        Me.lblExample1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample1.Size = New System.Drawing.Size(79, 14)
        Me.lblExample1.TabIndex = 23
        Me.lblExample1.Text = "Example 1:"
        '
        'lblExample2
        '
        Me.lblExample2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample2.Location = New System.Drawing.Point(15, 123)
        Me.lblExample2.Name = "lblExample2"
        Me.lblExample2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample2.Size = New System.Drawing.Size(352, 15)
        Me.lblExample2.TabIndex = 22
        Me.lblExample2.Text = "Example 2 (using yyyy/mm/dd as the date/time format:"
        '
        'lblExample2ResultingFileName
        '
        Me.lblExample2ResultingFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample2ResultingFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample2ResultingFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample2ResultingFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample2ResultingFileName.Location = New System.Drawing.Point(5, 163)
        Me.lblExample2ResultingFileName.Name = "lblExample2ResultingFileName"
        Me.lblExample2ResultingFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample2ResultingFileName.Size = New System.Drawing.Size(102, 13)
        Me.lblExample2ResultingFileName.TabIndex = 20
        Me.lblExample2ResultingFileName.Text = "Resulting File Name:"
        '
        'lblExample2TemplateFileName
        '
        Me.lblExample2TemplateFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample2TemplateFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample2TemplateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample2TemplateFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample2TemplateFileName.Location = New System.Drawing.Point(13, 141)
        Me.lblExample2TemplateFileName.Name = "lblExample2TemplateFileName"
        Me.lblExample2TemplateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample2TemplateFileName.Size = New System.Drawing.Size(95, 14)
        Me.lblExample2TemplateFileName.TabIndex = 18
        Me.lblExample2TemplateFileName.Text = "Template Filename:"
        '
        'lblExample1ResultingFileName
        '
        Me.lblExample1ResultingFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample1ResultingFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample1ResultingFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample1ResultingFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample1ResultingFileName.Location = New System.Drawing.Point(6, 102)
        Me.lblExample1ResultingFileName.Name = "lblExample1ResultingFileName"
        Me.lblExample1ResultingFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample1ResultingFileName.Size = New System.Drawing.Size(102, 13)
        Me.lblExample1ResultingFileName.TabIndex = 16
        Me.lblExample1ResultingFileName.Text = "Resulting File Name:"
        '
        'lblExample1TemplateFileName
        '
        Me.lblExample1TemplateFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExample1TemplateFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExample1TemplateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExample1TemplateFileName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExample1TemplateFileName.Location = New System.Drawing.Point(14, 80)
        Me.lblExample1TemplateFileName.Name = "lblExample1TemplateFileName"
        Me.lblExample1TemplateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExample1TemplateFileName.Size = New System.Drawing.Size(95, 14)
        Me.lblExample1TemplateFileName.TabIndex = 14
        Me.lblExample1TemplateFileName.Text = "Template Filename:"
        '
        'lblExamples
        '
        Me.lblExamples.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblExamples.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExamples.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExamples.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExamples.Location = New System.Drawing.Point(15, 22)
        Me.lblExamples.Name = "lblExamples"
        Me.lblExamples.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExamples.Size = New System.Drawing.Size(474, 32)
        Me.lblExamples.TabIndex = 13
        Me.lblExamples.Text = "Assume an email with one attachment (""MonthlyExpenses.xls"") from Bob Jones (bob.jo" & _
            "nes@mycompany.com) arrives with subject ""Here's the expense report for last mon" & _
            "th""."
        '
        'FrameKeywords
        '
        Me.FrameKeywords.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.FrameKeywords.Controls.Add(Me.lblKeywordSubject)
        Me.FrameKeywords.Controls.Add(Me.lblKeywordReceivedDate)
        Me.FrameKeywords.Controls.Add(Me.lblKeywordSenderAddress)
        Me.FrameKeywords.Controls.Add(Me.lblKeywordSenderName)
        Me.FrameKeywords.Controls.Add(Me.lblKeywordAttachmentName)
        Me.FrameKeywords.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameKeywords.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameKeywords.Location = New System.Drawing.Point(3, 176)
        Me.FrameKeywords.Name = "FrameKeywords"
        Me.FrameKeywords.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameKeywords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameKeywords.Size = New System.Drawing.Size(499, 110)
        Me.FrameKeywords.TabIndex = 5
        Me.FrameKeywords.TabStop = False
        Me.FrameKeywords.Text = "Keywords"
        '
        'lblKeywordSubject
        '
        Me.lblKeywordSubject.AutoSize = True
        Me.lblKeywordSubject.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblKeywordSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeywordSubject.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeywordSubject.Location = New System.Drawing.Point(11, 36)
        Me.lblKeywordSubject.Name = "lblKeywordSubject"
        Me.lblKeywordSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeywordSubject.Size = New System.Drawing.Size(255, 14)
        Me.lblKeywordSubject.TabIndex = 10
        Me.lblKeywordSubject.Text = "<subject> - adds the subject as part of the filename"
        '
        'lblKeywordReceivedDate
        '
        Me.lblKeywordReceivedDate.AutoSize = True
        Me.lblKeywordReceivedDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblKeywordReceivedDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeywordReceivedDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordReceivedDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeywordReceivedDate.Location = New System.Drawing.Point(11, 88)
        Me.lblKeywordReceivedDate.Name = "lblKeywordReceivedDate"
        Me.lblKeywordReceivedDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeywordReceivedDate.Size = New System.Drawing.Size(344, 14)
        Me.lblKeywordReceivedDate.TabIndex = 9
        Me.lblKeywordReceivedDate.Text = "<received date> - adds the email received date as part of the filename"
        '
        'lblKeywordSenderAddress
        '
        Me.lblKeywordSenderAddress.AutoSize = True
        Me.lblKeywordSenderAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblKeywordSenderAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeywordSenderAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordSenderAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeywordSenderAddress.Location = New System.Drawing.Point(11, 71)
        Me.lblKeywordSenderAddress.Name = "lblKeywordSenderAddress"
        Me.lblKeywordSenderAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeywordSenderAddress.Size = New System.Drawing.Size(374, 14)
        Me.lblKeywordSenderAddress.TabIndex = 8
        Me.lblKeywordSenderAddress.Text = "<sender address> - adds the sender's email address as part of the filename"
        '
        'lblKeywordSenderName
        '
        Me.lblKeywordSenderName.AutoSize = True
        Me.lblKeywordSenderName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblKeywordSenderName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeywordSenderName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordSenderName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeywordSenderName.Location = New System.Drawing.Point(11, 54)
        Me.lblKeywordSenderName.Name = "lblKeywordSenderName"
        Me.lblKeywordSenderName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeywordSenderName.Size = New System.Drawing.Size(356, 14)
        Me.lblKeywordSenderName.TabIndex = 7
        Me.lblKeywordSenderName.Text = "<sender name> - adds the sender's display name as part of the filename"
        '
        'lblKeywordAttachmentName
        '
        Me.lblKeywordAttachmentName.AutoSize = True
        Me.lblKeywordAttachmentName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblKeywordAttachmentName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblKeywordAttachmentName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKeywordAttachmentName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKeywordAttachmentName.Location = New System.Drawing.Point(11, 18)
        Me.lblKeywordAttachmentName.Name = "lblKeywordAttachmentName"
        Me.lblKeywordAttachmentName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblKeywordAttachmentName.Size = New System.Drawing.Size(359, 14)
        Me.lblKeywordAttachmentName.TabIndex = 6
        Me.lblKeywordAttachmentName.Text = "<attachment name> - the name of the attachment as the sender specified"
        '
        'txtTemplateFileName
        '
        Me.txtTemplateFileName.AcceptsReturn = True
        Me.txtTemplateFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemplateFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTemplateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemplateFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTemplateFileName.Location = New System.Drawing.Point(13, 150)
        Me.txtTemplateFileName.MaxLength = 0
        Me.txtTemplateFileName.Name = "txtTemplateFileName"
        Me.txtTemplateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTemplateFileName.Size = New System.Drawing.Size(481, 20)
        Me.txtTemplateFileName.TabIndex = 0
        Me.txtTemplateFileName.Text = "<attachment name>"
        '
        'lblTemplateFilename
        '
        Me.lblTemplateFilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTemplateFilename.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTemplateFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTemplateFilename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTemplateFilename.Location = New System.Drawing.Point(11, 130)
        Me.lblTemplateFilename.Name = "lblTemplateFilename"
        Me.lblTemplateFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTemplateFilename.Size = New System.Drawing.Size(107, 13)
        Me.lblTemplateFilename.TabIndex = 4
        Me.lblTemplateFilename.Text = "Template Filename:"
        '
        'lblInstructions
        '
        Me.lblInstructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstructions.Location = New System.Drawing.Point(10, 9)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(490, 93)
        Me.lblInstructions.TabIndex = 2
        Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
        '
        'cmdExit
        '
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdExit.Location = New System.Drawing.Point(399, 574)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(94, 22)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        Me.cmdExit.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'frmRenameOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(540, 608)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.FrameRenameOptions)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "frmRenameOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Attachment Renaming Options"
        Me.FrameRenameOptions.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.grpDateTimeFormat.ResumeLayout(False)
        Me.grpDateTimeFormat.PerformLayout()
        Me.FrameExamples.ResumeLayout(False)
        Me.FrameExamples.PerformLayout()
        Me.FrameKeywords.ResumeLayout(False)
        Me.FrameKeywords.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdExit As C1.Win.C1Input.C1Button
    Friend WithEvents chkAutomaticRenameEmailAlso As System.Windows.Forms.CheckBox
    Friend WithEvents grpDateTimeFormat As System.Windows.Forms.GroupBox
    Friend WithEvents cboTimeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimeFormat As System.Windows.Forms.Label
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents btnValidateFormat As C1.Win.C1Input.C1Button
    Friend WithEvents lblDateFormat As System.Windows.Forms.Label
#End Region
End Class
