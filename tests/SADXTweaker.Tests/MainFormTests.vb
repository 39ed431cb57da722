Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share My.Settings and the application's command line, both static, which is why the
''' assembly turns off test parallelization.
''' </summary>
Public Class MainFormTests
    ''' <summary>
    ''' Starts MainForm as the program does, with the given command line.
    ''' </summary>
    Private Shared Function Start(ParamArray args As String()) As MainForm
        ' Reflection sets the non-public InternalCommandLine of ConsoleApplicationBase on
        ' My.Application, so the form sees args as its command-line arguments; this has to run
        ' before the form is created.
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Global.SADXTweaker.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        Dim form As New MainForm
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' A copy of the stand-in game in a folder of its own.
    ''' </summary>
    Private Shared Function GameCopy() As String
        ' A random folder name gives each test its own game copy, so Save and Run never touch the
        ' output directory's file or another test's copy.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim game = Path.Combine(folder, "game.exe")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "game.exe"), game)
        Return game
    End Function

    <Fact>
    Public Sub StartWithoutFileDisablesFileMenusChecksSavedSettingsAndInitializesPlugins()
        ' EXEVersion 1 is the European/no-cd version, as the checked items below and the setting
        ' check in the version test show.
        Global.SADXTweaker.My.Settings.EXEVersion = 1
        Global.SADXTweaker.My.Settings.CleanFile = "clean.exe"
        Using form = Start()
            Assert.False(form.WindowToolStripMenuItem.Enabled Or form.RunToolStripMenuItem.Enabled Or form.SaveToolStripMenuItem.Enabled Or form.SaveAsToolStripMenuItem.Enabled)
            Assert.True(form.EuropeannocdToolStripMenuItem.Checked)
            Assert.False(form.USToolStripMenuItem.Checked)
            Assert.True(form.ChooseCleanfileToolStripMenuItem.Checked)
            ' The example plugin from the Plugins folder registers itself as the first Window item
            ' during start-up.
            Assert.Equal("Byte Editor", form.WindowToolStripMenuItem.DropDownItems(0).Text)
        End Using
        ' Settings keep their changes between starts, so the second start sees no clean file and
        ' leaves the item unchecked.
        Global.SADXTweaker.My.Settings.CleanFile = ""
        Using form = Start()
            Assert.False(form.ChooseCleanfileToolStripMenuItem.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithFileLoadsItAndEnablesFileMenus()
        Dim game = GameCopy()
        Using form = Start(game)
            Assert.Equal(File.ReadAllBytes(game), form.file)
            Assert.True(form.WindowToolStripMenuItem.Enabled And form.RunToolStripMenuItem.Enabled And form.SaveToolStripMenuItem.Enabled And form.SaveAsToolStripMenuItem.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheBufferAPluginReplaced()
        Dim game = GameCopy()
        Using form = Start(game)
            Dim host As IHost = form
            ' A three-byte array replaces the whole buffer, so Save must write whatever file holds
            ' now; the copy on disk shrinks to those three bytes.
            host.file = New Byte() {1, 2, 3}
            form.SaveToolStripMenuItem.PerformClick()
            Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(game))
        End Using
    End Sub

    <Fact>
    Public Sub RunStartsTheFileInItsOwnFolder()
        Dim game = GameCopy()
        Dim folder = Path.GetDirectoryName(game)
        Dim log = Path.Combine(folder, "game.log")
        Using form = Start(game)
            form.RunToolStripMenuItem.PerformClick()
            Dim waited = Stopwatch.StartNew()
            ' Run does not wait for the process, so the test polls every 100 ms for up to 10 s; a
            ' log that never appears makes ReadAllText throw.
            Do Until File.Exists(log) OrElse waited.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(100)
            Loop
            ' The log must name the game's own folder, showing the process got it as working
            ' directory; Trim drops a trailing line break.
            Assert.Equal("ran in " & folder, File.ReadAllText(log).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub EXEVersionIsCheckedAloneAndMovesAdjustEU()
        Using form = Start()
            Dim host As IHost = form
            form.USToolStripMenuItem.PerformClick()
            Assert.False(form.EuropeannocdToolStripMenuItem.Checked)
            Assert.Equal(&H400000UI, host.AdjustEU(&H400000UI))
            form.EuropeannocdToolStripMenuItem.PerformClick()
            Assert.False(form.USToolStripMenuItem.Checked)
            Assert.Equal(1, Global.SADXTweaker.My.Settings.EXEVersion)
            Assert.Equal(&H400050UI, host.AdjustEU(&H400000UI))
            Assert.Equal(&H400010UI, host.AdjustEU(&H400000UI, &H10))
        End Using
    End Sub

    <Fact>
    Public Sub InputChecksFollowTheirRanges()
        Using form = Start()
            Dim host As IHost = form
            Assert.True(host.isByte("255"))
            Assert.False(host.isByte("256") Or host.isByte("-1") Or host.isByte("FF") Or host.isByte(""))
            ' Word and DWord follow the signed 16- and 32-bit ranges, so each bound passes and one
            ' past it fails.
            Assert.True(host.isWord("-32768"))
            Assert.False(host.isWord("32768"))
            Assert.True(host.isDWord("2147483647"))
            Assert.False(host.isDWord("2147483648"))
            ' Surrounding spaces, a group separator and an exponent are accepted, while a type
            ' suffix such as f is not.
            Assert.True(host.isFloat(" -1,000.5e2 "))
            Assert.False(host.isFloat("1.5f") Or host.isFloat(""))
        End Using
    End Sub

    <Fact>
    Public Sub PluginWindowItemShowsItsFormInsideAndUncheckMenuItemUnchecksIt()
        Using form = Start()
            Dim item = CType(form.WindowToolStripMenuItem.DropDownItems(0), ToolStripMenuItem)
            ' Plugin items sit above a separator, and later AddMenuItem calls insert before it,
            ' which is why the tests below click indices 1 and 2.
            Assert.IsType(Of ToolStripSeparator)(form.WindowToolStripMenuItem.DropDownItems(1))
            item.PerformClick()
            ' Clicking the item shows its form as the single MDI child of the main form and checks
            ' the item.
            Dim window = Assert.Single(form.MdiChildren)
            Assert.True(window.Visible And item.Checked)
            ' UncheckMenuItem finds the item by its form; ByteEditorForm makes this call when the
            ' user closes it.
            CType(form, IHost).UncheckMenuItem(window)
            Assert.False(item.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub WindowMenuArrangesThePluginWindows()
        Using form = Start()
            Dim host As IHost = form
            Dim first As New Form, second As New Form
            host.AddMenuItem("First", first)
            host.AddMenuItem("Second", second)
            form.WindowToolStripMenuItem.DropDownItems(1).PerformClick()
            form.WindowToolStripMenuItem.DropDownItems(2).PerformClick()
            form.TileVerticalToolStripMenuItem.PerformClick()
            ' Tile vertical puts the windows side by side, tile horizontal stacks them, and
            ' cascade offsets both coordinates.
            Assert.True(first.Top = second.Top And first.Left <> second.Left)
            form.TileHorizontalToolStripMenuItem.PerformClick()
            Assert.True(first.Top <> second.Top And first.Left = second.Left)
            form.CascadeToolStripMenuItem.PerformClick()
            Assert.True(first.Top <> second.Top And first.Left <> second.Left)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingClosesEveryRegisteredFormAlsoOneNeverShown()
        Dim form = Start()
        Dim host As IHost = form
        Dim shown As New Form, hidden As New Form
        host.AddMenuItem("Shown", shown)
        host.AddMenuItem("Hidden", hidden)
        form.WindowToolStripMenuItem.DropDownItems(1).PerformClick()
        form.Close()
        ' The form that was registered but never shown must also be disposed, so closing cannot
        ' rely on the MDI children alone.
        Assert.True(shown.IsDisposed And hidden.IsDisposed)
    End Sub
End Class
