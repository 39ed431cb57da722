''' <summary>
''' A plugin's class, created by the editor for each match in its Plugins folder.
''' </summary>
Public Interface IPlugin
    Sub Initialize(host As IHost)
End Interface
