' Stand-in for ComponentOne's C1DockingTab and C1DockingTabPage: a plain TabControl and its TabPages.
Namespace C1.Win.C1Command

    ' The designer sets the style by number only, so one name is enough.
    Public Enum TabStyleEnum
        [Default]
    End Enum

    Public Enum VisualStyle
        Office2010Blue
    End Enum

    Public Class C1DockingTab
        Inherits TabControl
        Implements ComponentModel.ISupportInitialize

        ' Kept only; the tabs look like the TabControl's.
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Private Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

End Namespace
