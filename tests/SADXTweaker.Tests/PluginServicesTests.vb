''' <summary>
''' Checks FindPlugins and CreateInstance on the Plugins folder beside the test binaries, which must
''' hold exactly one IPlugin class, and on a random folder that does not exist.
''' </summary>
Public Class PluginServicesTests
    <Fact>
    Public Sub FindsAndCreatesTheExamplePlugin()
        Dim found = Assert.Single(PluginServices.FindPlugins(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins"), "PluginSystem.IPlugin"))
        Assert.Equal("ExamplePlugin.ExamplePlugin", found.ClassName)
        Assert.IsAssignableFrom(Of IPlugin)(PluginServices.CreateInstance(found))
    End Sub

    <Fact>
    Public Sub MissingFolderGivesNoPlugins()
        Assert.Empty(PluginServices.FindPlugins(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()), "PluginSystem.IPlugin"))
    End Sub
End Class
