Public Class PluginServices
    ''' <summary>
    ''' A class that FindPlugins found, and the DLL that holds it.
    ''' </summary>
    Public Structure AvailablePlugin
        Public AssemblyPath As String
        Public ClassName As String
    End Structure

    ''' <summary>
    ''' Each public, non-abstract class in the folder's DLLs that implements the interface of the
    ''' given full name. A missing folder gives none.
    ''' </summary>
    Public Shared Function FindPlugins(ByVal path As String, ByVal [interface] As String) As AvailablePlugin()
        Dim found As New List(Of AvailablePlugin)
        If Not Directory.Exists(path) Then Return found.ToArray()
        For Each dll In Directory.GetFiles(path, "*.dll")
            For Each type In Assembly.LoadFrom(dll).GetExportedTypes()
                If type.IsClass AndAlso Not type.IsAbstract AndAlso type.GetInterface([interface]) IsNot Nothing Then
                    found.Add(New AvailablePlugin With {.AssemblyPath = dll, .ClassName = type.FullName})
                End If
            Next
        Next
        Return found.ToArray()
    End Function

    Public Shared Function CreateInstance(ByVal plugin As AvailablePlugin) As Object
        Return Assembly.LoadFrom(plugin.AssemblyPath).CreateInstance(plugin.ClassName)
    End Function
End Class
