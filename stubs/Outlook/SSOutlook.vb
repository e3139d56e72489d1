' Stands in for the SSOutlook safe items: wrappers around an Outlook item, made with CreateObject("SSOutlook.SSSafeMailItem") and the like.
Namespace SSOutlook

    ' Passes its members on to the wrapped item, set through Item.
    Public MustInherit Class SSSafeItem
        Private m_item As Object

        Public Property Item() As Object
            Get
                Return m_item
            End Get
            Set(ByVal value As Object)
                m_item = value
            End Set
        End Property

        Public Property Body() As String
            Get
                Return m_item.Body
            End Get
            Set(ByVal value As String)
                m_item.Body = value
            End Set
        End Property

        Public Property HTMLBody() As String
            Get
                Return m_item.HTMLBody
            End Get
            Set(ByVal value As String)
                m_item.HTMLBody = value
            End Set
        End Property

        Public Property RTFBody() As String
            Get
                Return m_item.RTFBody
            End Get
            Set(ByVal value As String)
                m_item.RTFBody = value
            End Set
        End Property

        Public ReadOnly Property BodyFormat() As Microsoft.Office.Interop.Outlook.OlBodyFormat
            Get
                Return m_item.BodyFormat
            End Get
        End Property

        Public ReadOnly Property Subject() As String
            Get
                Return m_item.Subject
            End Get
        End Property

        Public ReadOnly Property ReceivedDate() As Date
            Get
                Return m_item.ReceivedDate
            End Get
        End Property

        Public ReadOnly Property Attachments() As Object
            Get
                Return m_item.Attachments
            End Get
        End Property

        Public Sub Save()
            m_item.Save()
        End Sub
    End Class

    <ProgId("SSOutlook.SSSafeMailItem")>
    Public Class SSSafeMailItem
        Inherits SSSafeItem
    End Class

    <ProgId("SSOutlook.SSSafeContactItem")>
    Public Class SSSafeContactItem
        Inherits SSSafeItem
    End Class

    <ProgId("SSOutlook.SSSafeAppointmentItem")>
    Public Class SSSafeAppointmentItem
        Inherits SSSafeItem
    End Class

    <ProgId("SSOutlook.SSSafeTaskItem")>
    Public Class SSSafeTaskItem
        Inherits SSSafeItem
    End Class

End Namespace
