' Stand-in for ComponentOne's C1Button and C1TextBox: a plain Button and TextBox with the extra properties the designers set.
Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    Public Class C1Button
        Inherits Button
        Implements ComponentModel.ISupportInitialize

        ' Kept only; the button draws as a plain Button.
        Public Property VisualStyleBaseStyle As VisualStyle

        Private Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ComponentModel.ISupportInitialize

        ' Kept only; the border is the TextBox's own.
        Public Property BorderColor As Color

        ' Kept only; Text is always the box's own text.
        Public Property TextDetached As Boolean

        Private Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
