' Stands in for Outlook's object model: the folder chooser that NameSpace.PickFolder shows.
Namespace Microsoft.Office.Interop.Outlook

    ' A tree of the store's folders (tvwFolders) with OK (cmdOK) and Cancel (cmdCancel).
    Friend Class PickFolderForm
        Inherits Form

        Friend WithEvents tvwFolders As New TreeView
        Friend WithEvents cmdOK As New Button
        Friend WithEvents cmdCancel As New Button
        Private m_selected As MAPIFolder

        ''' <summary>
        ''' Builds its tree from the one folder it is given, with every level expanded, and offers
        ''' only OK and Cancel; Outlook's own Select Folder dialog lists the folders of all open
        ''' stores and also has a New button for making a folder.
        ''' </summary>
        Friend Sub New(ByVal root As MAPIFolder)
            Text = "Select Folder"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(320, 360)

            tvwFolders.Name = "tvwFolders"
            tvwFolders.HideSelection = False
            tvwFolders.SetBounds(8, 8, 304, 304)
            cmdOK.Name = "cmdOK"
            cmdOK.Text = "OK"
            cmdOK.SetBounds(156, 322, 75, 26)
            cmdCancel.Name = "cmdCancel"
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            cmdCancel.SetBounds(237, 322, 75, 26)
            Controls.AddRange(New Control() {tvwFolders, cmdOK, cmdCancel})
            AcceptButton = cmdOK
            CancelButton = cmdCancel

            Dim rootNode As TreeNode = AddFolder(tvwFolders.Nodes, root)
            tvwFolders.ExpandAll()
            tvwFolders.SelectedNode = rootNode
            For Each node As TreeNode In rootNode.Nodes
                If node.Text = "Inbox" Then
                    tvwFolders.SelectedNode = node
                End If
            Next
        End Sub

        Private Function AddFolder(ByVal nodes As TreeNodeCollection, ByVal folder As MAPIFolder) As TreeNode
            Dim node As TreeNode = nodes.Add(folder.Name)
            node.Tag = folder
            For Each child As MAPIFolder In folder.Folders
                AddFolder(node.Nodes, child)
            Next
            Return node
        End Function

        ' The folder whose node was selected when OK was clicked.
        Friend ReadOnly Property SelectedFolder() As MAPIFolder
            Get
                Return m_selected
            End Get
        End Property

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            If tvwFolders.SelectedNode IsNot Nothing Then
                m_selected = DirectCast(tvwFolders.SelectedNode.Tag, MAPIFolder)
                DialogResult = DialogResult.OK
            End If
        End Sub
    End Class

End Namespace
