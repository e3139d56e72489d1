' Shows a save-file dialog for an attachment, starting from a suggested path, and returns the path
' the user picks, or an empty string on cancel or error. The folder of the last saved file is
' stored in the application's settings and reused as the starting folder on the next call.
Imports ElnetoShared.CYSUtil

Friend Class frmSavePath

    Const m_cdlOFNOverwritePrompt As Integer = &H2

    Private Sub frmSavePath_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call YSUtil_CenterForm(Me)

        Me.Visible = False

    End Sub

    Public Function SaveAs(ByRef savePath As String) As String

        On Error GoTo ErrorHandler

        Dim iPos As Integer
        Dim sPath As String
        Dim sFileName As String
        Dim sExtension As String
        Dim sMRUPath As String = GetSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveAsMRUPath", "")

        Call AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("SaveAs", "Entering SaveAs with: " & savePath)

        Call AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("SaveAs", "MRU path: " & sMRUPath)

        ' The stored folder replaces the suggested one only when the suggestion has a folder part.
        ' For example, "C:\Temp\a.pdf" with a stored "D:\Docs" opens in D:\Docs with the name
        ' "a.pdf".
        If sMRUPath <> "" Then
            iPos = InStrRev(savePath, "\")
            If iPos Then
                sPath = Mid(savePath, 1, iPos)
                sFileName = Microsoft.VisualBasic.Right(savePath, Len(savePath) - iPos)
                SaveFileDialog1.FileName = sFileName
                SaveFileDialog1.InitialDirectory = sMRUPath
            Else
                SaveFileDialog1.FileName = savePath
            End If
        Else
            SaveFileDialog1.FileName = savePath
        End If

        ' With no dot in the file name, DefaultExt stays as it was.
        iPos = InStrRev(savePath, ".")
        ' The dot must come after the last backslash, so a dot in a folder name is ignored. For
        ' "C:\v1.2\file", the dot is at 5 and the backslash at 8, so no extension is set.
        If iPos > InStrRev(savePath, "\") Then
            sExtension = Microsoft.VisualBasic.Right(savePath, Len(savePath) - iPos)
            Call AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("SaveAs", "File Extension: " & sExtension)
            SaveFileDialog1.DefaultExt = sExtension
        End If

        SaveFileDialog1.Title = "Attachment Save"
        SaveFileDialog1.Filter = "All Files (*.*)|*.*"
        SaveFileDialog1.AddExtension = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            SaveAs = SaveFileDialog1.FileName
        Else
            SaveAs = ""
        End If

        ' A cancelled dialog leaves the stored folder unchanged.
        sPath = SaveAs
        If sPath <> "" Then
            sMRUPath = System.IO.Path.GetDirectoryName(sPath)
            Call AttachmentSave.AttachmentSaveShared.AttachmentSaveRoutines.WriteToLog("SaveAs", "Switching mru path to: " & sMRUPath)
            SaveSetting(YSUtil_GetAppTitle, "AttachmentSave", "SaveAsMRUPath", sMRUPath)
        End If

        Me.Close()

        Exit Function

ErrorHandler:

        ' Any failure above returns an empty string, the same result as a cancel, after the
        ' message is shown.
        SaveAs = ""

        Call YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, MsgBoxStyle.OKOnly, "AttachmentSave.SaveAs")

    End Function
End Class
