' A hotkey: a key with its Ctrl, Shift and Alt modifiers.
Namespace Global.HookLibrary

    Public Structure KeyStroke
        Public KeyCode As Keys
        Public Ctrl As Boolean
        Public Shift As Boolean
        Public Alt As Boolean
    End Structure

End Namespace
