' Stands in for Outlook's object model: how Outlook turns an item's RTF or HTML body into plain text and back.
Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>
    ''' Converts an item's body between plain text and RTF or HTML, with a small converter rather
    ''' than Outlook's own. RtfToText scans the RTF one character at a time and keeps a stack
    ''' holding each open group's skip flag. It reads only par, line, tab, uc, u and a few escaped
    ''' symbols, and drops the listed groups. HtmlToText works by a chain of regular expressions.
    ''' TextToRtf and TextToHtml first pass the text through ToCrLf, then build a minimal document.
    ''' </summary>
    Friend Module BodyText
        ' Groups that hold no body text (font table, colours, document info, pictures...).
        Private ReadOnly SkippedGroups As String() = {"fonttbl", "colortbl", "stylesheet", "info", "pict", "object",
            "header", "headerl", "headerr", "headerf", "footer", "footerl", "footerr", "footerf", "listtable",
            "listoverridetable", "rsidtbl", "generator", "filetbl", "revtbl", "themedata", "colorschememapping",
            "latentstyles", "datastore", "xmlnstbl", "fldinst"}

        Friend Function ToCrLf(ByVal text As String) As String
            Return text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbLf, vbCrLf)
        End Function

        ' The RTF's text: control words and those groups dropped, \par and \line read as line breaks.
        Friend Function RtfToText(ByVal rtf As String) As String
            Dim text As New StringBuilder
            Dim outer As New Stack(Of Boolean)
            Dim skip As Boolean = False
            Dim groupStart As Boolean = False
            Dim unicodeSkip As Integer = 1
            Dim pendingSkip As Integer = 0
            Dim i As Integer = 0
            Do While i < rtf.Length
                Dim c As Char = rtf(i)
                i += 1
                If c = "{"c Then
                    outer.Push(skip)
                    groupStart = True
                    Continue Do
                ElseIf c = "}"c Then
                    If outer.Count > 0 Then skip = outer.Pop()
                ElseIf c = "\"c AndAlso i < rtf.Length Then
                    Dim symbol As Char = rtf(i)
                    i += 1
                    If Char.IsLetter(symbol) Then
                        Dim wordStart As Integer = i - 1
                        Do While i < rtf.Length AndAlso Char.IsLetter(rtf(i))
                            i += 1
                        Loop
                        Dim word As String = rtf.Substring(wordStart, i - wordStart)
                        Dim numberStart As Integer = i
                        If i < rtf.Length AndAlso rtf(i) = "-"c Then i += 1
                        Do While i < rtf.Length AndAlso Char.IsDigit(rtf(i))
                            i += 1
                        Loop
                        Dim number As Integer = 0
                        Integer.TryParse(rtf.Substring(numberStart, i - numberStart), number)
                        If i < rtf.Length AndAlso rtf(i) = " "c Then i += 1
                        If groupStart AndAlso Array.IndexOf(SkippedGroups, word) >= 0 Then skip = True
                        If Not skip Then
                            Select Case word
                                Case "par", "line"
                                    text.Append(vbCrLf)
                                Case "tab"
                                    text.Append(vbTab)
                                Case "uc"
                                    unicodeSkip = number
                                Case "u"
                                    text.Append(ChrW(If(number < 0, number + 65536, number)))
                                    pendingSkip = unicodeSkip
                            End Select
                        End If
                    ElseIf symbol = "'"c AndAlso i + 1 < rtf.Length Then
                        Dim code As Byte = Convert.ToByte(rtf.Substring(i, 2), 16)
                        i += 2
                        AppendChar(text, Encoding.GetEncoding(1252).GetChars(New Byte() {code})(0), skip, pendingSkip)
                    ElseIf symbol = "*"c Then
                        skip = True
                    ElseIf symbol = "\"c OrElse symbol = "{"c OrElse symbol = "}"c Then
                        AppendChar(text, symbol, skip, pendingSkip)
                    ElseIf symbol = "~"c Then
                        AppendChar(text, ChrW(160), skip, pendingSkip)
                    ElseIf symbol = "_"c Then
                        AppendChar(text, "-"c, skip, pendingSkip)
                    ElseIf symbol = vbCr OrElse symbol = vbLf Then
                        If Not skip Then text.Append(vbCrLf)
                    End If
                ElseIf c <> vbCr AndAlso c <> vbLf Then
                    AppendChar(text, c, skip, pendingSkip)
                End If
                groupStart = False
            Loop
            Return text.ToString()
        End Function

        ' A character of text, unless it is skipped or stands in for the \u character before it.
        Private Sub AppendChar(ByVal text As StringBuilder, ByVal c As Char, ByVal skip As Boolean, ByRef pendingSkip As Integer)
            If pendingSkip > 0 Then
                pendingSkip -= 1
            ElseIf Not skip Then
                text.Append(c)
            End If
        End Sub

        ' An RTF document holding the text, a paragraph per line.
        Friend Function TextToRtf(ByVal text As String) As String
            Dim rtf As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Calibri;}}" & vbCrLf & "\f0\fs22 ")
            For Each c As Char In ToCrLf(text).Replace(vbCrLf, vbLf)
                If c = "\"c OrElse c = "{"c OrElse c = "}"c Then
                    rtf.Append("\"c).Append(c)
                ElseIf c = vbLf Then
                    rtf.Append("\par" & vbCrLf)
                ElseIf c = vbTab Then
                    rtf.Append("\tab ")
                ElseIf AscW(c) < 128 Then
                    rtf.Append(c)
                Else
                    Dim code As Integer = AscW(c)
                    rtf.Append("\u" & CStr(If(code > 32767, code - 65536, code)) & "?")
                End If
            Next
            rtf.Append("}")
            Return rtf.ToString()
        End Function

        ' The text of an HTML body: head, styles and scripts dropped, <br> and block ends read as line breaks.
        Friend Function HtmlToText(ByVal html As String) As String
            Dim text As String = Regex.Replace(html, "<(head|style|script)\b.*?</\1\s*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            text = Regex.Replace(text, "<!--.*?-->", "", RegexOptions.Singleline)
            text = Regex.Replace(text, "\s*[\r\n]+\s*", " ")
            text = Regex.Replace(text, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
            text = Regex.Replace(text, "</(p|div|tr|li|h[1-6])\s*>", vbCrLf, RegexOptions.IgnoreCase)
            text = Regex.Replace(text, "<[^>]*>", "")
            text = Regex.Replace(text, " *\r\n *", vbCrLf)
            Return System.Net.WebUtility.HtmlDecode(text.Trim())
        End Function

        ' An HTML document holding the text, <br> at each line break.
        Friend Function TextToHtml(ByVal text As String) As String
            Return "<html><body>" & System.Net.WebUtility.HtmlEncode(ToCrLf(text)).Replace(vbCrLf, "<br>" & vbCrLf) & "</body></html>"
        End Function
    End Module

End Namespace
