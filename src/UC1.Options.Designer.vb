Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents optReadWriteStatusDontChange As RadioButton
    Friend WithEvents Label2 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents optReadWriteStatusReadWrite As RadioButton
    Friend WithEvents chkImitate As CheckBox
    Friend WithEvents cmdRenameOptions As C1.Win.C1Input.C1Button
    Friend WithEvents cboExecuteOn As ComboBox
    Friend WithEvents chkExecute As CheckBox
    Friend WithEvents optPostProcessDelete As RadioButton
    Friend WithEvents optPostProcessMarkAsUnread As RadioButton
    Friend WithEvents optPostProcessMarkAsRead As RadioButton
    Friend WithEvents Label1 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkPromptToSave As CheckBox
    Friend WithEvents cmdExecuteBrowseForProgram As C1.Win.C1Input.C1Button
    Friend WithEvents txtExecuteCommandLine As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkAutomatic As CheckBox
    Friend WithEvents chkEnableButton As CheckBox
    Friend WithEvents cmdMultiFolders As C1.Win.C1Input.C1Button
    Friend WithEvents cmdSingleFolder As C1.Win.C1Input.C1Button
    Friend WithEvents lstFolderName As C1.Win.C1List.C1List
    Friend WithEvents optFilteringRuleSaveOnly As RadioButton
    Friend WithEvents optFilteringRuleSaveAll As RadioButton
    Friend WithEvents lblManual As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents txtSaveByAttachmentSize As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtSaveByFrom As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtSaveByName As C1.Win.C1Input.C1TextBox
    Friend WithEvents txtSaveBySubject As C1.Win.C1Input.C1TextBox
    Friend WithEvents chkSaveByAttachmentSize As CheckBox
    Friend WithEvents chkSaveByFrom As CheckBox
    Friend WithEvents chkSaveByName As CheckBox
    Friend WithEvents chkSaveBySubject As CheckBox
    Friend WithEvents lblHotkey As C1.Win.C1SuperTooltip.C1SuperLabel
End Class
