' The suite's Outlook folder picker: a dialog with the tree of every Outlook folder, for one folder or several.
Namespace Global.ElnetoShared

    Public Class CExtendedMAPIProperties

        ' Shows the picker titled title over every folder of every store. With multiple the folders
        ' have check boxes, otherwise one folder is selected. The folders already in the dictionary
        ' start checked (or selected). OK refills the dictionary with the chosen folders, keyed
        ' EntryId & ":" & StoreId, and returns True; Cancel returns False and leaves it unchanged.
        ' The fifth argument is "" at every caller and is not used.
        Public Function PickOutlookFolders(ByVal outlookApp As Microsoft.Office.Interop.Outlook.Application, ByVal multiple As Boolean, ByRef folders As Dictionary(Of String, CFolder), ByVal title As String, ByVal unused As String) As Boolean
            Dim tvwFolders As New TreeView
            Dim cmdOK As New Button
            Dim cmdCancel As New Button
            Dim store As Microsoft.Office.Interop.Outlook.MAPIFolder
            Dim chosen As New List(Of CFolder)
            Dim folder As CFolder

            PickOutlookFolders = False
            If folders Is Nothing Then
                folders = New Dictionary(Of String, CFolder)
            End If

            Using dialog As New Form
                dialog.Text = title
                dialog.FormBorderStyle = FormBorderStyle.FixedDialog
                dialog.StartPosition = FormStartPosition.CenterScreen
                dialog.MinimizeBox = False
                dialog.MaximizeBox = False
                dialog.ShowInTaskbar = False
                dialog.ClientSize = New Size(360, 400)
                YSUtil_SetTheme(dialog)

                tvwFolders.Name = "tvwFolders"
                tvwFolders.CheckBoxes = multiple
                tvwFolders.HideSelection = False
                tvwFolders.SetBounds(10, 10, 340, 345)
                tvwFolders.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

                cmdOK.Name = "cmdOK"
                cmdOK.Text = "OK"
                cmdOK.DialogResult = DialogResult.OK
                cmdOK.SetBounds(194, 365, 75, 25)

                cmdCancel.Name = "cmdCancel"
                cmdCancel.Text = "Cancel"
                cmdCancel.DialogResult = DialogResult.Cancel
                cmdCancel.SetBounds(275, 365, 75, 25)

                dialog.Controls.Add(tvwFolders)
                dialog.Controls.Add(cmdOK)
                dialog.Controls.Add(cmdCancel)
                dialog.AcceptButton = cmdOK
                dialog.CancelButton = cmdCancel

                For Each store In outlookApp.GetNamespace("MAPI").Folders
                    AddFolderNode(tvwFolders, tvwFolders.Nodes, store, folders)
                Next store
                tvwFolders.ExpandAll()

                ' The choice is read while the dialog closes: once it is closed, Mono's tree may
                ' report the selection it started with.
                AddHandler dialog.FormClosing, Sub()
                                                   If dialog.DialogResult <> DialogResult.OK Then
                                                   ElseIf multiple Then
                                                       AddCheckedFolders(tvwFolders.Nodes, chosen)
                                                   ElseIf tvwFolders.SelectedNode IsNot Nothing Then
                                                       chosen.Add(tvwFolders.SelectedNode.Tag)
                                                   End If
                                               End Sub

                If dialog.ShowDialog() = DialogResult.OK Then
                    folders.Clear()
                    For Each folder In chosen
                        folders(folder.EntryId & ":" & folder.StoreId) = folder
                    Next folder
                    PickOutlookFolders = True
                End If
            End Using
        End Function

        ' Adds the folder and, below it, all its subfolders; a folder already chosen starts checked
        ' (several) or selected (one).
        Private Sub AddFolderNode(ByVal tree As TreeView, ByVal nodes As TreeNodeCollection, ByVal olFolder As Microsoft.Office.Interop.Outlook.MAPIFolder, ByVal chosen As Dictionary(Of String, CFolder))
            Dim folder As New CFolder
            Dim node As TreeNode
            Dim child As Microsoft.Office.Interop.Outlook.MAPIFolder

            folder.Name = olFolder.Name
            folder.EntryId = olFolder.EntryID
            folder.StoreId = olFolder.StoreID

            node = nodes.Add(folder.Name)
            node.Tag = folder
            If chosen.ContainsKey(folder.EntryId & ":" & folder.StoreId) Then
                If tree.CheckBoxes Then
                    node.Checked = True
                ElseIf tree.SelectedNode Is Nothing Then
                    tree.SelectedNode = node
                End If
            End If

            For Each child In olFolder.Folders
                AddFolderNode(tree, node.Nodes, child, chosen)
            Next child
        End Sub

        ' The folders of the checked nodes, top to bottom.
        Private Sub AddCheckedFolders(ByVal nodes As TreeNodeCollection, ByVal chosen As List(Of CFolder))
            Dim node As TreeNode
            For Each node In nodes
                If node.Checked Then
                    chosen.Add(node.Tag)
                End If
                AddCheckedFolders(node.Nodes, chosen)
            Next node
        End Sub

    End Class

End Namespace
