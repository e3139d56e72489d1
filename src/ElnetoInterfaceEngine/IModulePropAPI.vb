' The contract between the suite's host and a module's property page.
Namespace Global.ElnetoInterfaceEngine

    Public Interface IModulePropAPI
        Sub SetHost(ByRef theHost As Object)
        Sub LoadValues()
        Sub Apply()
        Function SendPropMessage(ByRef theMessage As String, ByRef theData As String) As String
        ReadOnly Property Dirty() As Boolean
    End Interface

End Namespace
