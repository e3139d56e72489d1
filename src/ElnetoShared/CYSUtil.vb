' The suite's shared helpers: app title, language strings, message box, paths, folder dialog, theme, recycle bin, hotkeys.
Namespace Global.ElnetoShared

    Public Module CYSUtil

        ' The suite colour behind every page and dialog, as UC1's designer sets it.
        Private ReadOnly m_themeColor As Color = Color.FromArgb(234, 241, 250)

        ' The app name under which every module keeps its settings (GetSetting/SaveSetting).
        Public Function YSUtil_GetAppTitle() As String
            Return "Elneto"
        End Function

        ' The text under key, or "" when there is no dictionary or no such key. Keys come as numbers
        ' (language ids) and as strings (ids or control names).
        Public Function YSUtil_GetHelpForControl(ByVal dictionary As Dictionary(Of String, String), ByVal key As Object) As String
            Dim text As String = ""
            If dictionary Is Nothing Or key Is Nothing Then
                Return ""
            End If
            If Not dictionary.TryGetValue(CStr(key), text) Then
                Return ""
            End If
            Return text
        End Function

        ' Fills a new dictionary from <moduleName>.lng beside this assembly: one "ID=Text" line each,
        ' UTF-8. The text is kept as written, spaces included, since callers join strings around it.
        Public Sub YSUtil_LoadLanguageStrings(ByRef dictionary As Dictionary(Of String, String), ByVal moduleName As String)
            Dim fileName As String
            Dim line As String
            Dim pos As Integer

            dictionary = New Dictionary(Of String, String)
            fileName = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(CYSUtil).Assembly.Location), moduleName & ".lng")
            If Not System.IO.File.Exists(fileName) Then
                Call New CLog().SaveMessage(YSUtil_GetAppTitle(), "YSUtil_LoadLanguageStrings", "Language file not found: " & fileName, False)
                Exit Sub
            End If

            For Each line In System.IO.File.ReadAllLines(fileName, System.Text.Encoding.UTF8)
                pos = InStr(line, "=")
                If pos > 1 Then
                    dictionary(Trim(Left(line, pos - 1))) = Mid(line, pos + 1)
                End If
            Next line
        End Sub

        ' MsgBox that also writes the message to the log.
        Public Function YSUtil_MsgBox(ByVal message As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "") As MsgBoxResult
            If title = "" Then
                title = YSUtil_GetAppTitle()
            End If
            Call New CLog().SaveMessage(YSUtil_GetAppTitle(), title, message, False)
            Return MsgBox(message, style, title)
        End Function

        ' The user's Documents folder, ending in a separator; made first when asked and missing.
        Public Function YSUtil_GetUserDefaultFolder(Optional ByVal create As Boolean = True) As String
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If create Then
                System.IO.Directory.CreateDirectory(folder)
            End If
            If Right(folder, 1) <> System.IO.Path.DirectorySeparatorChar Then
                folder = folder & System.IO.Path.DirectorySeparatorChar
            End If
            Return folder
        End Function

        ' %NAME% environment variables replaced by their values.
        Public Function YSUtil_ExpandEnvironmentStrings(ByVal text As String) As String
            Return Environment.ExpandEnvironmentVariables(text)
        End Function

        ' Makes every missing folder of the path.
        Public Sub YSUtil_MakeFullPath(ByVal folderPath As String)
            System.IO.Directory.CreateDirectory(folderPath)
        End Sub

        ' The name with every character not allowed in a file name replaced.
        Public Function YSUtil_NormalizePath(ByVal name As String, ByVal replacement As String) As String
            Dim c As Char
            For Each c In "\/:*?""<>|" & New String(System.IO.Path.GetInvalidFileNameChars())
                name = Replace(name, c, replacement)
            Next c
            Return name
        End Function

        ' The folder dialog: the chosen path, or "" on Cancel. The owner handle is not needed by the
        ' managed dialog, which takes the active window as owner.
        Public Function YSUtil_ChooseFolder_Display(ByVal ownerHandle As Integer, ByVal title As String, ByVal allowNewFolder As Boolean, ByVal startFolder As String) As String
            Using dialog As New FolderBrowserDialog
                dialog.Description = title
                dialog.ShowNewFolderButton = allowNewFolder
                If startFolder <> "" Then
                    dialog.SelectedPath = startFolder
                End If
                If dialog.ShowDialog() = DialogResult.OK Then
                    Return dialog.SelectedPath
                End If
            End Using
            Return ""
        End Function

        ' Gives a form or control the suite colour.
        Public Sub YSUtil_SetTheme(ByVal formOrControl As Control)
            formOrControl.BackColor = m_themeColor
        End Sub

        ' Puts the form in the middle of the screen it is on.
        Public Sub YSUtil_CenterForm(ByVal form As Form)
            Dim area As Rectangle = Screen.FromControl(form).WorkingArea
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
        End Sub

        ' Sends the file to the recycle bin; where there is none (Mono off Windows) it goes to the
        ' desktop's trash, ~/.local/share/Trash, with the .trashinfo that lets it be restored.
        Public Sub YSUtil_DeleteToRecycleBin(ByVal fileName As String)
            Dim trash As String
            Dim name As String
            Dim target As String
            Dim n As Integer

            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                FileIO.FileSystem.DeleteFile(fileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                Exit Sub
            End If

            fileName = System.IO.Path.GetFullPath(fileName)
            trash = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Trash")
            System.IO.Directory.CreateDirectory(System.IO.Path.Combine(trash, "files"))
            System.IO.Directory.CreateDirectory(System.IO.Path.Combine(trash, "info"))

            ' A name already in the trash gets a number: "a.txt", "a.2.txt", "a.3.txt", ...
            name = System.IO.Path.GetFileName(fileName)
            n = 1
            Do While System.IO.File.Exists(System.IO.Path.Combine(trash, "info", name & ".trashinfo"))
                n = n + 1
                name = System.IO.Path.GetFileNameWithoutExtension(fileName) & "." & n & System.IO.Path.GetExtension(fileName)
            Loop
            target = System.IO.Path.Combine(trash, "files", name)

            System.IO.File.WriteAllText(System.IO.Path.Combine(trash, "info", name & ".trashinfo"),
                "[Trash Info]" & vbLf & "Path=" & Uri.EscapeUriString(fileName) & vbLf & "DeletionDate=" & Now.ToString("yyyy-MM-ddTHH:mm:ss") & vbLf)
            System.IO.File.Move(fileName, target)
        End Sub

        ' A hotkey from its text: the display form ("Ctrl+Shft+Alt+F7"), a key name ("F3") or a
        ' key code ("114", modifier bits included). The text is given back in display form, so a
        ' label holding a stored value ends up showing the hotkey ("114" becomes "F3").
        Public Function YSUtil_ConvertToHotkey(ByRef text As String) As HookLibrary.KeyStroke
            Dim keystroke As New HookLibrary.KeyStroke
            Dim part As String
            Dim code As Keys

            For Each part In Split(Trim(text), "+")
                Select Case LCase(Trim(part))
                    Case "ctrl", "control"
                        keystroke.Ctrl = True
                    Case "shft", "shift"
                        keystroke.Shift = True
                    Case "alt"
                        keystroke.Alt = True
                    Case Else
                        If IsNumeric(part) Then
                            code = CType(CInt(part), Keys)
                        ElseIf Not [Enum].TryParse(Trim(part), True, code) Then
                            code = Keys.None
                        End If
                        keystroke.KeyCode = code And Keys.KeyCode
                        keystroke.Ctrl = keystroke.Ctrl Or (code And Keys.Control) = Keys.Control
                        keystroke.Shift = keystroke.Shift Or (code And Keys.Shift) = Keys.Shift
                        keystroke.Alt = keystroke.Alt Or (code And Keys.Alt) = Keys.Alt
                End Select
            Next part

            text = YSUtil_GetHotkeyDisplayText(keystroke)
            Return keystroke
        End Function

        ' The hotkey as shown and stored: modifiers first, then the key, e.g. "Ctrl+Shft+Alt+F7".
        Public Function YSUtil_GetHotkeyDisplayText(ByVal keystroke As HookLibrary.KeyStroke) As String
            Dim text As String = ""
            If keystroke.Ctrl Then text = text & "Ctrl+"
            If keystroke.Shift Then text = text & "Shft+"
            If keystroke.Alt Then text = text & "Alt+"
            Return text & keystroke.KeyCode.ToString()
        End Function

        ' The Outlook item's type name: "MailItem", "PostItem", "ContactItem", ...
        Public Function OutlookTypeName(ByVal item As Object) As String
            Return TypeName(item)
        End Function

    End Module

End Namespace
