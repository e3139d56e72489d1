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

        ' The Click handlers run before the form takes the button's DialogResult, as on Windows;
        ' Mono's Button would close the form first.
        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Dim result As DialogResult = DialogResult
            Dim form As Form = FindForm()
            DialogResult = DialogResult.None
            MyBase.OnClick(e)
            DialogResult = result
            If result <> DialogResult.None AndAlso form IsNot Nothing AndAlso form.Visible Then form.DialogResult = result
        End Sub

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
