' Declares a Windows Forms user control, registered for COM under a ProgId, that implements the
' engine's module property interface. This part of the class holds its designer-created controls,
' mostly buttons, check boxes, radio buttons, combo boxes, text boxes and labels from the C1 and
' Windows Forms libraries. It also holds its private state: a host reference, Boolean flags,
' string and dictionary lookups, a keystroke and a native window-handle call.
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports C1.Win.C1Command
Imports C1.Win.C1List
Imports C1.Win.C1Input
Imports ElnetoInterfaceEngine.HelperFunctions
Imports HookLibrary
Imports ElnetoShared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Runtime.InteropServices.ProgId("UC1_NET.UC1")> _
Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler that names one of them in a
    ''' Handles clause is attached automatically whenever the field is assigned a control, and
    ''' detached when it is reassigned.
    ''' </summary>
    Friend WithEvents cmdChooseHotkeys As C1.Win.C1Input.C1Button
    Friend WithEvents chkEnableHotkey As System.Windows.Forms.CheckBox
    Friend WithEvents optFilteringRuleSaveUsingMultipleFilters As System.Windows.Forms.RadioButton
    Friend WithEvents cmdAdvancedFilters As C1.Win.C1Input.C1Button
    Friend WithEvents chkErrorPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFixNow As C1.Win.C1Input.C1Button
    Friend WithEvents Label4 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkSaveByReceivedDate As System.Windows.Forms.CheckBox
    Friend WithEvents cboSaveByReceivedDate As System.Windows.Forms.ComboBox
    Friend WithEvents chkOverwriteWanted As System.Windows.Forms.CheckBox
    Friend WithEvents lblDays As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents grpExecuteProgramOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseForDOSCommand As C1.Win.C1Input.C1Button
    Friend WithEvents txtDOSDestinationPath As C1.Win.C1Input.C1TextBox
    Friend WithEvents cboDOSCommands As C1.Win.C1List.C1Combo
    Friend WithEvents optDOSCommand As System.Windows.Forms.RadioButton
    Friend WithEvents optManualCommand As System.Windows.Forms.RadioButton
    Friend WithEvents chkIncludeMailboxName As System.Windows.Forms.CheckBox

#Region "Member variables"
    ''' <summary>
    ''' Typed as Object, so each member used on it is resolved late, at run time, not checked at
    ''' compile time.
    ''' </summary>
    Private m_host As Object 'keep m_host as the first property
    Private m_isDirty As Boolean
    Private m_initializing As Boolean
    Private m_manualSetting As Boolean

    Private m_synchronizeFolderList As Dictionary(Of String, CFolder)

    Private m_lastHotHelp As String
    Private m_errorState As String
    Private m_helpTexts As Dictionary(Of String, String)

    Private m_langStrings As Dictionary(Of String, String)

    'This variable will hold our keystroke
    Private m_hotkeyKeystroke As KeyStroke


    Private m_needToWarn As Boolean
    Private m_CheckFolderList As Boolean


#End Region

    ''' <summary>
    ''' Win32 user32 call that returns the handle of the active window attached to the calling
    ''' thread's message queue, or zero when there is none; the handle is received as a 32-bit
    ''' Integer.
    ''' </summary>
    Private Declare Function GetActiveWindow Lib "user32" () As Integer
End Class
