' The project's own resources (My.Resources): the attachmentSave image, a blank placeholder.
Namespace My.Resources

    Friend Module Resources

        Private m_resourceManager As System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As System.Resources.ResourceManager
            Get
                If m_resourceManager Is Nothing Then
                    m_resourceManager = New System.Resources.ResourceManager("AttachmentSaveProp.Resources", GetType(Resources).Assembly)
                End If
                Return m_resourceManager
            End Get
        End Property

        Friend ReadOnly Property attachmentSave() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("attachmentSave"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
