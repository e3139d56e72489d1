' The suite engine's side: pages and tools pass messages to the modules through it.
Namespace Global.ElnetoInterfaceEngine

    Public Interface IEngineAPI
        Function YSSendMessageToModule(ByVal moduleName As String, ByVal message As String) As String
    End Interface

End Namespace
