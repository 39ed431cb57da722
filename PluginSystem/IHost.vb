''' <summary>
''' What the editor offers its plugins.
''' </summary>
Public Interface IHost
    ''' <summary>
    ''' Adds offset to address only when the European/no-cd version is chosen, so &amp;H400000
    ''' becomes &amp;H400050; for US it stays &amp;H400000.
    ''' </summary>
    Function AdjustEU(address As UInteger, Optional offset As Integer = &H50) As UInteger
    Function isByte(ByVal [in] As String) As Boolean
    Function isWord(ByVal [in] As String) As Boolean
    Function isDWord(ByVal [in] As String) As Boolean
    Function isFloat(ByVal [in] As String) As Boolean
    Property file As Byte()
    Sub AddMenuItem(text As String, form As Form)
    Sub UncheckMenuItem(form As Form)
    Property CleanFile As String
End Interface
