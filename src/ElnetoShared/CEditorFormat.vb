' Tells an item's body format, for Outlook items and for the safe items that pass BodyFormat on.
Namespace Global.ElnetoShared

    Public Class CEditorFormat

        ' "HTML", "RTF" or "TEXT" from the item's BodyFormat (late bound); plain and unspecified
        ' bodies count as TEXT.
        Public Function GetEditorFormat(ByVal item As Object) As String
            Select Case CInt(item.BodyFormat)
                Case Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatHTML
                    Return "HTML"
                Case Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatRichText
                    Return "RTF"
                Case Else
                    Return "TEXT"
            End Select
        End Function

    End Class

End Namespace
