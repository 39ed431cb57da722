' Hosts an editor for a loaded executable that plugins extend. The file's bytes live in the shared
' file field, and plugins read or replace them through IHost. At load, plugins found in the
' Plugins folder are initialized with this form as their host. Plugins register windows through
' AddMenuItem, which keeps the forms and items collections aligned by index. Save, Save As and Run
' act on filename, and the Window, Run and Save menus are enabled only once a file is loaded.
Imports System.Globalization
Imports PluginSystem
Imports System.IO
Imports System.Collections.ObjectModel

Public Class MainForm
    Implements IHost

    ''' <summary>
    ''' The path used by Save and Run. It is set when a file is opened and updated by Save As.
    ''' </summary>
    Friend filename As String
    Private plugins As New Collection(Of IPlugin)
    ''' <summary>
    ''' These stay parallel with items: entry i here belongs to menu item i there, and ShowWindow
    ''' and UncheckMenuItem rely on that.
    ''' </summary>
    Private forms As New Collection(Of Form)
    Private items As New Collection(Of ToolStripMenuItem)
    ''' <summary>
    ''' The whole executable held in memory. Plugins get this same array through IHost.file, so
    ''' their edits show up directly in what Save writes.
    ''' </summary>
    Friend file As Byte()

#Region "Form Level Functions"
    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes every window a plugin has registered, whether or not it was ever shown.
        For Each window In forms
            window.Close()
        Next
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The first command-line argument is opened just like a file chosen in the Open dialog.
        If My.Application.CommandLineArgs.Count > 0 Then
            file = My.Computer.FileSystem.ReadAllBytes(My.Application.CommandLineArgs(0))
            filename = My.Application.CommandLineArgs(0)
            WindowToolStripMenuItem.Enabled = True
            RunToolStripMenuItem.Enabled = True
            SaveToolStripMenuItem.Enabled = True
            SaveAsToolStripMenuItem.Enabled = True
        End If
        ChooseCleanfileToolStripMenuItem.Checked = Not String.IsNullOrEmpty(My.Settings.CleanFile)
        ' EXEVersion 0 checks US and 1 checks European. Any other value leaves both unchecked, and
        ' AdjustEU then treats the file as non-US.
        Select Case My.Settings.EXEVersion
            Case 0
                USToolStripMenuItem.Checked = True
            Case 1
                EuropeannocdToolStripMenuItem.Checked = True
        End Select
        ' Each plugin gets this form as its host so it can call the IHost members below.
        For Each node As PluginServices.AvailablePlugin In PluginServices.FindPlugins(My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, "Plugins"), "PluginSystem.IPlugin")
            Dim t As IPlugin = DirectCast(PluginServices.CreateInstance(node), IPlugin)
            t.Initialize(Me)
        Next
    End Sub
#End Region

#Region "Menu Buttons"
    Private Sub USToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USToolStripMenuItem.Click
        USToolStripMenuItem.Checked = True
        EuropeannocdToolStripMenuItem.Checked = False
        My.Settings.EXEVersion = 0
    End Sub

    Private Sub EuropeannocdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EuropeannocdToolStripMenuItem.Click
        EuropeannocdToolStripMenuItem.Checked = True
        USToolStripMenuItem.Checked = False
        My.Settings.EXEVersion = 1
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog With {
            .DefaultExt = "exe",
            .Filter = "EXE files|*.exe"
        }
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            file = My.Computer.FileSystem.ReadAllBytes(dlg.FileName)
            filename = dlg.FileName
            WindowToolStripMenuItem.Enabled = True
            RunToolStripMenuItem.Enabled = True
            SaveToolStripMenuItem.Enabled = True
            SaveAsToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim dlg As New SaveFileDialog With {
            .DefaultExt = "exe",
            .Filter = "EXE files|*.exe"
        }
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Computer.FileSystem.WriteAllBytes(dlg.FileName, file, False)
            filename = dlg.FileName
        End If
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Friend Sub ShowWindow(ByRef window As Form)
        window.MdiParent = Me
        window.Show()
        ' The window must already have been registered through AddMenuItem. Otherwise IndexOf
        ' returns -1 and the index lookup fails.
        items(forms.IndexOf(window)).Checked = True
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        My.Computer.FileSystem.WriteAllBytes(filename, file, False)
    End Sub

    Private Sub RunToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RunToolStripMenuItem.Click
        ' This starts the file on disk with its own folder as the working directory. In-memory
        ' edits that have not been saved are not included.
        Dim i As New ProcessStartInfo(filename)
        i.WorkingDirectory = My.Computer.FileSystem.GetParentPath(filename)
        Process.Start(i)
    End Sub

    Private Sub ChooseCleanfileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChooseCleanfileToolStripMenuItem.Click
        Dim dialog As New OpenFileDialog With {
            .DefaultExt = "exe",
            .Filter = "sonic.exe|*.exe",
            .Title = "Select your unchanged file.",
            .FileName = My.Settings.CleanFile
        }
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.CleanFile = dialog.FileName
            ' The check mark shows that a clean file path is stored, just as it does at load.
            ChooseCleanfileToolStripMenuItem.Checked = True
        End If
    End Sub
#End Region

#Region "Plugin Helper Functions"
    Friend Function AdjustEU(address As UInteger, Optional offset As Integer = &H50) As UInteger Implements IHost.AdjustEU
        ' Returns the address unchanged only when US is checked. For example, &H400000 becomes
        ' &H400050 with the default offset.
        Return CUInt(IIf(USToolStripMenuItem.Checked, address, address + offset))
    End Function

    Friend Function isByte(ByVal [in] As String) As Boolean Implements IHost.isByte
        Dim THROW_AWAY As Byte
        ' This parses with the current culture's integer rules, so only 0 to 255 passes. For
        ' example, "-1" and "256" fail.
        Return Byte.TryParse([in], THROW_AWAY)
    End Function

    Friend Function isWord(ByVal [in] As String) As Boolean Implements IHost.isWord
        Dim THROW_AWAY As Short
        ' This accepts only the signed 16-bit range, so "40000" fails even though it fits in two
        ' bytes.
        Return Short.TryParse([in], THROW_AWAY)
    End Function

    Friend Function isDWord(ByVal [in] As String) As Boolean Implements IHost.isDWord
        Dim THROW_AWAY As Integer
        Return Integer.TryParse([in], THROW_AWAY)
    End Function

    Friend Function isFloat(ByVal [in] As String) As Boolean Implements IHost.isFloat
        Dim THROW_AWAY As Single
        ' The en-us culture makes the period the decimal separator whatever the user's locale is.
        ' For example, "3.5" and "1e3" pass.
        Return Single.TryParse([in], NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint Or NumberStyles.AllowExponent Or NumberStyles.AllowThousands, CultureInfo.CreateSpecificCulture("en-us"), THROW_AWAY)
    End Function
#End Region

#Region "IHost implementations"
    Private Property IHostFile As Byte() Implements IHost.file
        Get
            Return file
        End Get
        Set(value As Byte())
            file = value
        End Set
    End Property

    Sub AddMenuItem(text As String, form As Form) Implements IHost.AddMenuItem
        Dim item As New ToolStripMenuItem(text)
        AddHandler item.Click, AddressOf WindowItem_Click
        ' Inserting at forms.Count places the plugin items first, in registration order.
        ' WindowItem_Click depends on this to map a dropdown position to a form.
        WindowToolStripMenuItem.DropDownItems.Insert(forms.Count, item)
        forms.Add(form)
        items.Add(item)
    End Sub

    Private Sub WindowItem_Click(sender As ToolStripItem, e As EventArgs)
        ' This works only because of the insertion order: the dropdown index of a plugin item
        ' equals its index in forms.
        ShowWindow(forms(WindowToolStripMenuItem.DropDownItems.IndexOf(sender)))
    End Sub

    Sub UncheckMenuItem(form As Form) Implements IHost.UncheckMenuItem
        ' Plugins call this when their window is hidden so the Window menu check matches the
        ' window's visibility.
        items(forms.IndexOf(form)).Checked = False
    End Sub

    Property CleanFile As String Implements IHost.CleanFile
        Get
            ' This reads and writes the same application setting as the Choose Clean File menu. It
            ' is saved per user, not per loaded file.
            Return My.Settings.CleanFile
        End Get
        Set(value As String)
            My.Settings.CleanFile = value
        End Set
    End Property
#End Region
End Class
