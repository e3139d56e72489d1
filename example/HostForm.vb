' The example host: the window that shows the Attachment Save page as the suite's host does.
Public Class HostForm
    Inherits Form

    ''' <summary>
    ''' The page control this form hosts. It fills the area above the status label and the button
    ''' row, and it reaches this form only through Host.
    ''' </summary>
    Public ReadOnly Page As New AttachmentSaveProp.UC1
    ''' <summary>
    ''' Host is built in the constructor with this form, so the page's calls through it can update
    ''' lblStatus and cmdApply.
    ''' </summary>
    Public ReadOnly Host As Host
    ''' <summary>
    ''' lblStatus and cmdApply are public because Host writes the status text and switches Apply on
    ''' and off.
    ''' </summary>
    Public ReadOnly lblStatus As New Label With {.Dock = DockStyle.Bottom, .Height = 40}
    Public ReadOnly cmdApply As New Button With {.Text = "Apply", .Enabled = False}
    Private ReadOnly cmdOK As New Button With {.Text = "OK"}
    Private ReadOnly cmdCancel As New Button With {.Text = "Cancel"}

    Public Sub New(ByVal outlookApp As Microsoft.Office.Interop.Outlook.Application)
        Host = New Host(Me, outlookApp)
        Text = "Attachment Save"
        ' The 80 extra pixels hold the 40-pixel status label and the 36-pixel button row below the
        ' page.
        ClientSize = New Size(Page.Width, Page.Height + 80)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        ' With RightToLeft flow the first control added sits at the right edge, so the row reads
        ' OK, Apply, Cancel from left to right.
        buttons.Controls.AddRange(New Control() {cmdCancel, cmdApply, cmdOK})
        Page.Dock = DockStyle.Fill
        Controls.Add(Page)
        Controls.Add(lblStatus)
        Controls.Add(buttons)
        AddHandler cmdApply.Click, Sub() ApplyPage()
        ' OK applies first and closes only if the page no longer reports itself dirty, so an apply
        ' that leaves changes pending keeps the window open.
        AddHandler cmdOK.Click, Sub()
                                    ApplyPage()
                                    If Not Page.Dirty Then Close()
                                End Sub
        AddHandler cmdCancel.Click, Sub() Close()
    End Sub

    ' The page is shown first (it loads its strings then), and the host is handed to it after.
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        Page.SetHost(Host)
        ' Uses the page's message channel, with empty data, to ask whether the module is
        ' configured, and prints the answer to the console.
        Console.WriteLine("ModuleConfiguredCorrectly: " & Page.SendPropMessage("ModuleConfiguredCorrectly", ""))
    End Sub

    Private Sub ApplyPage()
        Page.Apply()
        ' After applying, Apply stays enabled only while the page still has unapplied changes.
        cmdApply.Enabled = Page.Dirty
    End Sub

End Class

' The members the page calls late-bound on its host.
Public Class Host

    Private ReadOnly m_form As HostForm
    Private ReadOnly m_outlook As Microsoft.Office.Interop.Outlook.Application
    Private ReadOnly m_engine As New Engine

    Public Sub New(ByVal form As HostForm, ByVal outlookApp As Microsoft.Office.Interop.Outlook.Application)
        m_form = form
        m_outlook = outlookApp
    End Sub

    Public Sub SetHotHelp(ByVal help As String, ByVal errorState As String)
        ' Help text goes on the first line of the status label and the error state on the second.
        m_form.lblStatus.Text = help & vbCrLf & errorState
    End Sub

    Public Sub OnStatusChange()
        ' Called by the page when its values change; it copies the page's Dirty state to the Apply
        ' button.
        m_form.cmdApply.Enabled = m_form.Page.Dirty
    End Sub

    Public Function ChooseHotkey(ByVal moduleName As String, ByRef keystroke As HookLibrary.KeyStroke) As MsgBoxResult
        ' The prompt starts with the current keystroke. InputBox returns "" for Cancel or empty
        ' input; then keystroke is left unchanged. Otherwise the typed text is converted and Ok
        ' returned.
        Dim text As String = InputBox("Keystroke for " & moduleName & " (for example Ctrl+F3):", "Hotkey", CYSUtil.YSUtil_GetHotkeyDisplayText(keystroke))
        If text = "" Then Return MsgBoxResult.Cancel
        keystroke = CYSUtil.YSUtil_ConvertToHotkey(text)
        Return MsgBoxResult.Ok
    End Function

    Public ReadOnly Property OutlookApplication() As Microsoft.Office.Interop.Outlook.Application
        Get
            Return m_outlook
        End Get
    End Property

    Public ReadOnly Property Engine() As ElnetoInterfaceEngine.IEngineAPI
        Get
            ' Pages reach the engine through this property. Here it is the Engine class below,
            ' which answers messages itself.
            Return m_engine
        End Get
    End Property

End Class

' The suite engine's part: the trial is always on, every other message is written out.
Public Class Engine
    Implements ElnetoInterfaceEngine.IEngineAPI

    Public Function YSSendMessageToModule(ByVal moduleName As String, ByVal message As String) As String Implements ElnetoInterfaceEngine.IEngineAPI.YSSendMessageToModule
        If moduleName = "engine" And message = "isInDemo" Then Return "yes"
        ' Any message other than engine/isInDemo is printed and answered "ok".
        Console.WriteLine("Engine: " & moduleName & " " & message)
        Return "ok"
    End Function

End Class

Public Module Program

    Public Sub Main()
        Application.EnableVisualStyles()
        ' The form gets a new Outlook Application object and is the main window until it closes.
        Application.Run(New HostForm(New Microsoft.Office.Interop.Outlook.Application()))
    End Sub

End Module
