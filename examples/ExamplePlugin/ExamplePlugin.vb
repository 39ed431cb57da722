''' <summary>
''' Registers one window that reads and writes a byte of the loaded file.
''' </summary>
Public Class ExamplePlugin
    Implements IPlugin

    Public Sub Initialize(host As IHost) Implements IPlugin.Initialize
        host.AddMenuItem("Byte Editor", New ByteEditorForm(host))
    End Sub
End Class
