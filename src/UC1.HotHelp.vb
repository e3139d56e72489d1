' Sends hover help for the control under the mouse to the host, skipping repeat lookups while the
' pointer stays on one control.
Imports ElnetoShared

Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI


#Region "Mouse move handler"

    Private Sub HandleMouseMove(ByRef theControlName As String)
        Dim sHelp As String = ""

        If Not (m_host Is Nothing) Then

            ' An empty name clears the remembered control, so entering any control afterwards
            ' sends its help again.
            If theControlName = "" Then
                m_lastHotHelp = ""
                m_host.SetHotHelp(sHelp, m_errorState)
            Else
                ' Help is looked up only when the name changes.
                If (m_lastHotHelp <> theControlName) Then
                    m_lastHotHelp = theControlName
                    sHelp = YSUtil_GetHelpForControl(m_helpTexts, theControlName)

                    m_host.SetHotHelp(sHelp, m_errorState)
                End If
            End If

        End If

    End Sub


#End Region

End Class
