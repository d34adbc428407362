''' <summary>
''' The plug-in contract. A plug-in DLL beside Caditor.exe has a public type "<AssemblyName>.Clugs"
''' that implements IPlugin; Caditor sets Host, the plug-in registers itself through it, and before
''' Show Caditor hands it the text (ctxt), the file path and the RTF (rich).
''' </summary>
Namespace Clugs
    Public Interface IPlugin
        ReadOnly Property Name() As String
        Property Host() As IPluginHost
        Property ctxt() As String
        Property path() As String
        Property rich() As String
        Sub Show()
    End Interface

    Public Interface IPluginHost
        Function Register(ByVal plugin As IPlugin) As Boolean
    End Interface
End Namespace
