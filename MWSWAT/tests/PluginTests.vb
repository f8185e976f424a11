Imports Xunit

''' <summary>
''' Each test starts from a fresh temporary project directory and a host that has just loaded the
''' plug-in, because mPublics is shared module state that the tests both set and read.
''' </summary>
Public Class PluginTests
    Implements IDisposable

    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly host As New MapHost.MapHost()

    Public Sub New()
        IO.Directory.CreateDirectory(dir)
        ' Clearing the main window makes a save do nothing until a test sets it.
        mPublics.start = Nothing
        mPublics.prjPath = dir
        ' With these two values write_cfg targets dir/demo.cfg, which CfgFile names.
        mPublics.prjName = "demo"
        host.LoadPlugins(GetType(mwSWATInterface).Assembly.Location)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
        ' Pooled SQLite connections are released first so that ref.mdb is no longer held open when
        ' the directory is deleted.
        Mono.Data.Sqlite.SqliteConnection.ClearAllPools()
        IO.Directory.Delete(dir, True)
    End Sub

    Private ReadOnly Property CfgFile As String
        Get
            Return IO.Path.Combine(dir, "demo.cfg")
        End Get
    End Property

    <Fact>
    Public Sub HostLoadsThePluginWhichAddsItsMenuAndPanelAndRemovesThemOnTerminate()
        Assert.Equal(1, host.Plugins.Count)
        Assert.True(host.MenuBar.Items.ContainsKey("MWSWAT"))
        ' The host's own three panels plus the one the plug-in adds at index 0.
        Assert.Equal(4, host.Status.Panels.Count)
        Assert.Same(mPublics.statusItem, host.Status.Panels(0))
        host.Plugins(0).Terminate()
        Assert.False(host.MenuBar.Items.ContainsKey("MWSWAT"))
        Assert.Equal(3, host.Status.Panels.Count)
    End Sub

    <Fact>
    Public Sub MenuItemOpensTheMainWindowAndOtherItemsAreLeftUnhandled()
        host.MenuBar.Items("MWSWAT").PerformClick()
        Assert.True(mPublics.start.Visible)
        Dim handled As Boolean = False
        ' Only the plug-in's own item name sets handled; other names leave it False.
        host.Plugins(0).ItemClicked("Other", handled)
        Assert.False(handled)
        host.Plugins(0).ItemClicked("MWSWAT", handled)
        Assert.True(handled)
        mPublics.start.Close()
    End Sub

    <Fact>
    Public Sub SavingTheProjectWritesTheCfgOfTheReloadAndCheckVariables()
        mPublics.cropPercent = 12.5
        mPublics.startMonth = "Jan"
        mPublics.HRUsCreated = True
        ' With start still Nothing nothing is written, as the next assertion checks.
        host.SaveProject()
        Assert.False(IO.File.Exists(CfgFile))
        mPublics.start = New swatInterface()
        host.SaveProject()
        Dim lines() As String = IO.File.ReadAllLines(CfgFile)
        ' 38 is the count of mPublics fields from datalayergrouphandle through SWATHasRun, one
        ' line each.
        Assert.Equal(38, lines.Length)
        Assert.Equal("datalayergrouphandle=0", lines(0))
        ' cropPercent and soilPercent are neighbours in declaration order, and the invariant
        ' culture writes 12.5 with a point in any locale.
        Assert.Equal({"cropPercent=12.5", "soilPercent=0"}, lines.Skip(21).Take(2))
        Assert.Contains("startMonth=Jan", lines)
        Assert.Equal({"HRUsCreated=True", "weatherSourceChosen=False", "SWATHasRun=False"}, lines.Skip(35))
        IO.File.Delete(CfgFile)
        mPublics.start.Dispose()
        ' A disposed main window also stops the save.
        host.SaveProject()
        Assert.False(IO.File.Exists(CfgFile))
        mPublics.start = New swatInterface()
        mPublics.prjName = ""
        ' An empty project name makes write_cfg return before creating any file.
        host.SaveProject()
        Assert.Empty(IO.Directory.GetFiles(dir))
    End Sub

    <Fact>
    Public Sub PluginDescribesItself()
        Dim plugin As MapWindow.Interfaces.IPlugin = host.Plugins(0)
        Dim dll As String = GetType(mwSWATInterface).Assembly.Location
        Assert.Equal("MWSWAT", plugin.Name)
        Assert.Equal("1.0.0", plugin.Version)
        Assert.Equal("MapWindow SWAT Interface Team (Dev A, Dev B, Dev C)", plugin.Author)
        Assert.Equal("MapWindow SWAT 2005 Interface", plugin.Description)
        ' BuildDate is the DLL's last write time in the default format of the current culture.
        Assert.Equal(IO.File.GetLastWriteTime(dll).ToString(), plugin.BuildDate)
    End Sub

    <Fact>
    Public Sub StringsAreTheTextsOfTheirComments()
        Assert.Equal("<Step>", strings_vb._Step)
        Assert.Equal("Cannot find layer named ""Dem""", strings_vb.nofinddemlayer)
        ' startcheck is a format string whose placeholder takes the button name.
        Assert.Equal("Click OK to continue.", String.Format(strings_vb.startcheck, "OK"))
        Assert.Equal("Creating slope grid...", strings_vb.creatingslope)
    End Sub

    <Fact>
    Public Sub LanduseChooserListsTheLandusesAndKeepsTheChosenCode()
        Dim globals As New CreateHRU.mwSWATGlobals()
        globals.refDbPath = IO.Path.Combine(dir, "ref.mdb")
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & globals.refDbPath)
            connection.Open()
            ' Two crop rows and one urban row; the list must join both tables.
            Dim command As New Mono.Data.Sqlite.SqliteCommand("CREATE TABLE crop (CPNM TEXT, CROPNAME TEXT); INSERT INTO crop VALUES ('FRST', 'Forest (mixed)'), ('AGRL', 'Agricultural');" &
                "CREATE TABLE urban (URBNAME TEXT, URBFLNM TEXT); INSERT INTO urban VALUES ('URHD', 'Residential')", connection)
            command.ExecuteNonQuery()
        End Using
        Dim chooser As New frmLUs(globals, Nothing)
        chooser.Show()
        Dim list As ListBox = CType(chooser.Controls("listBox1"), ListBox)
        Dim ok As Button = CType(chooser.Controls("OKButton"), Button)
        ' Entries read "code(name)" and are sorted by code, so AGRL comes before FRST and the
        ' urban URHD comes last.
        Assert.Equal({"AGRL(Agricultural)", "FRST(Forest (mixed))", "URHD(Residential)"}, list.Items.Cast(Of String)())
        ' OK stays disabled until a land use is selected.
        Assert.False(ok.Enabled)
        list.SelectedIndex = 1
        ' Selecting a row stores its code at once, before OK is pressed.
        Assert.Equal("FRST", mPublics.nextLanduse)
        Assert.True(ok.Enabled)
        ' button1 cancels: it clears the chosen code and hides the window.
        CType(chooser.Controls("button1"), Button).PerformClick()
        Assert.Equal("", mPublics.nextLanduse)
        Assert.False(chooser.Visible)
        ' Closing the window other than by OK, as with its title bar's X, is a cancel too.
        chooser = New frmLUs(globals, Nothing)
        chooser.Show()
        CType(chooser.Controls("listBox1"), ListBox).SelectedIndex = 1
        chooser.Close()
        Assert.Equal("", mPublics.nextLanduse)
        chooser = New frmLUs(globals, Nothing)
        chooser.Show()
        CType(chooser.Controls("listBox1"), ListBox).SelectedIndex = 0
        ' Only OK keeps the selected code after the window closes.
        CType(chooser.Controls("OKButton"), Button).PerformClick()
        Assert.Equal("AGRL", mPublics.nextLanduse)
    End Sub
End Class
