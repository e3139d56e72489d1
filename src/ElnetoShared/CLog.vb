' The suite's log: dated lines appended to <module>.log in the user's application-data folder, under the app title.
Namespace Global.ElnetoShared

    Public Class CLog

        ' Appends "date time <TAB> function <TAB> message" to the module's log file. A flagged
        ' message is marked ERROR. Logging never stops the caller: a failure to write is ignored.
        Public Sub SaveMessage(ByVal moduleName As String, ByVal functionName As String, ByVal message As String, ByVal isError As Boolean)
            On Error Resume Next
            Dim folder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), CYSUtil.YSUtil_GetAppTitle())
            Dim line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & functionName & vbTab & If(isError, "ERROR ", "") & message & vbCrLf

            System.IO.Directory.CreateDirectory(folder)
            System.IO.File.AppendAllText(System.IO.Path.Combine(folder, moduleName & ".log"), line, System.Text.Encoding.UTF8)
        End Sub

    End Class

End Namespace
