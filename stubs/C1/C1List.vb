' Stand-in for ComponentOne's C1List and C1Combo: a plain ListBox and ComboBox filled row by row with AddItem.
Namespace C1.Win.C1List

    Public Enum DataModeEnum
        AddItem
    End Enum

    Public Enum LineStyleEnum
        None
    End Enum

    Public Enum VisualStyle
        Office2007Blue
    End Enum

    ' The settings behind PreviewInfo, PrintInfo and RowDivider; kept only.
    Public Class ListPreviewInfo
        Public Property Location As Point
        Public Property Size As Size
        Public Property ZoomFactor As Double
    End Class

    Public Class ListPrintInfo
        Public Property PageSettings As Printing.PageSettings
    End Class

    Public Class ListRowDivider
        Public Property Style As LineStyleEnum
    End Class

    Public Class C1List
        Inherits ListBox
        Implements ComponentModel.ISupportInitialize

        ' Kept only: the list shows each row as one line of text, so none of these change what it shows.
        Public Property AddItemSeparator As Char
        Public Property Caption As String
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New Collections.Generic.List(Of Image)
        Public Property MatchEntryTimeout As Long
        Public ReadOnly Property PreviewInfo As New ListPreviewInfo
        Public ReadOnly Property PrintInfo As New ListPrintInfo
        Public Property PropBag As String
        Public ReadOnly Property RowDivider As New ListRowDivider
        Public Property RowSubDividerColor As Color
        Public Property ShowHeaderCheckBox As Boolean
        Public Property VisualStyle As VisualStyle

        ' Adds the row as one visible line, separators and all.
        Public Sub AddItem(ByVal item As String)
            Items.Add(item)
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        Private Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1Combo
        Inherits ComboBox
        Implements ComponentModel.ISupportInitialize

        ' Kept only, as in C1List. Setting Text to a row's text selects that row (the ComboBox does it).
        Public Property AddItemSeparator As Char
        Public Property AutoSelect As Boolean
        Public Property Caption As String
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnHeaders As Boolean
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property EditorBackColor As Color
        Public Property EditorForeColor As Color
        Public Property ExtendRightColumn As Boolean
        Public ReadOnly Property Images As New Collections.Generic.List(Of Image)
        Public Property LimitToList As Boolean
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property PropBag As String
        Public ReadOnly Property RowDivider As New ListRowDivider
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As VisualStyle

        Public Sub AddItem(ByVal item As String)
            Items.Add(item)
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        Private Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
