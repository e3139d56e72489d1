Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents vsIndexTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents frmFilteringRules As System.Windows.Forms.GroupBox
    Friend WithEvents frmWhenToSave As System.Windows.Forms.GroupBox
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents frameSaveOptions As System.Windows.Forms.GroupBox
    Friend WithEvents frmWhereToSave As System.Windows.Forms.GroupBox
    Friend WithEvents C1DockingTabPage3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents chkSaveAttachmentsWanted As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveEmailsWanted As System.Windows.Forms.CheckBox
    Friend WithEvents frmAttachmentSettings As System.Windows.Forms.GroupBox
    Friend WithEvents frmEmailSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblEmailFormats1 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUndo As C1.Win.C1Input.C1Button
    Friend WithEvents lblUndo As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdUpdateNow As C1.Win.C1Input.C1Button
    Friend WithEvents lblUpdateNow As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdProcessNow2 As C1.Win.C1Input.C1Button
    Friend WithEvents Label7 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents lblLinkLocation As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkSendRemoveAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutomaticReattachWanted As System.Windows.Forms.CheckBox
    Friend WithEvents chkRetainPaperclip As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddURL As System.Windows.Forms.CheckBox
    Friend WithEvents chkRemoveAttachment As System.Windows.Forms.CheckBox
    Friend WithEvents cboEmailFormats2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmailFormats2 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents Label3 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cboEmailFormats1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboLinkLocation As System.Windows.Forms.ComboBox
    Friend WithEvents lblExclusionList As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkSendDeleteAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents txtExclusionList As C1.Win.C1Input.C1TextBox
    Friend WithEvents lblLinkLocation2 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents txtSaveFolder As C1.Win.C1Input.C1TextBox
    Friend WithEvents cmdSaveFolder As C1.Win.C1Input.C1Button
    Friend WithEvents chkAutomaticRename As System.Windows.Forms.CheckBox
    Friend WithEvents optReadWriteStatusReadOnly As System.Windows.Forms.RadioButton
End Class
