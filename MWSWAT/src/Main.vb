Imports MapWindow.Interfaces
Imports MapWinUtility

Module mPublics
#Region "Public Variables"

    ' Public variables
    Public g_MW1 As MapWindow.Interfaces.IMapWin
    Public statusItem As MapWindow.Interfaces.StatusBarItem

    ' Public constants
    Public Const ssurgoMin As Integer = 49000
    Public Const ssurgoMax As Integer = 2700000

    ''' <summary>
    ''' ProjectSaving reads this field, so it must hold the form whose state should be saved with
    ''' the project.
    ''' </summary>
    Public start As swatInterface
    ' the forms are needed in mPublics so they can be disposed when
    ' previous watersheds are deleted
    Public projectfrm As Form
    Public demfrm As Form
    Public predefinedForm As frmPredefined
    Public hrufrm As frmHRU
    Public setupfrm As Form
    Public weatherfrm As Form
    Public savefrm As Form
    Public lusfrm As Form
    Public splitfrm As Form
    Public exemptfrm As Form

    Public prjPath As String
    Public prjName As String
    Public basedem As String 'name of the DEM with no suffix
    Public predefinedWatershed As Boolean 'is the watershed a predefined one

#Region "Used for reload"
    Public datalayergrouphandle As Integer 'handle for last created data layer group
    Public cropFilename As String
    Public soilFilename As String
    Public landuseTableName As String
    Public soilTableName As String
    Public usersoilTableName As String
    Public useSSURGO As Boolean

    Public weatherSource As String
    Public weatherStationsTablename As String
    Public weatherStationsFilename As String
    Public weatherShapeFile As String '(weather stations shapefile)
    Public reservoirsShapeFile As String
    Public resChanged As Boolean
    Public wgenSource As String
    Public wgenFilename As String
    Public weatherGeneratorTablename As String

    ''' <summary>
    ''' Slope band limits are kept as a single comma-delimited string.
    ''' </summary>
    Public slopeLimits As String 'comma delimited string

    ''' <summary>
    ''' With full HRUs nothing is merged, so the three percentage thresholds below are set to zero.
    ''' </summary>
    Public makeFullHRUs As Boolean 'If True, then multiple HRUs will not
    'be combined.  This means percentages are set to zero
    Public isSingle As Boolean
    Public isDominantHRU As Boolean
    Public byArea As Boolean
    Public cropPercent As Double
    Public soilPercent As Double
    Public slopePercent As Double
    Public minArea As Double
    Public cellArea As Double

    '.  Everything uses startYear as the year the weather file begins.
    '   That's how SWAT apparently handles things.
    Public startYear As Integer
    Public startMonth As String
    Public startDay As Integer
    '.  Everything uses finishYear as the last year of the weather file.
    '   This is true except for graphs where the last year of the graph is usually finishYear - 1.
    Public finishYear As Integer
    Public finishMonth As String
    Public finishDay As Integer
    Public NYSKIP As Integer
#End Region

#Region "Check flags"
    Public projectionString As String
    Public DEMProcessed As Boolean
    Public HRUsCreated As Boolean
    Public weatherSourceChosen As Boolean
    Public SWATHasRun As Boolean
#End Region

    Public saveDir As String
    Public nextLanduse As String

    Public dailyPrecipitation As Boolean
    Public precipitationTimeStep As Integer
#End Region


End Module

Public Class mwSWATInterface
    Implements MapWindow.Interfaces.IPlugin

    ' Constants
    Private Const MWSWATTitle As String = "MWSWAT"

    Private m_Map As IMapWin

    Public ReadOnly Property Author() As String Implements MapWindow.Interfaces.IPlugin.Author
        Get
            Return "MapWindow SWAT Interface Team (Dev A, Dev B, Dev C)"
        End Get
    End Property

    Public ReadOnly Property BuildDate() As String Implements MapWindow.Interfaces.IPlugin.BuildDate
        Get
            ' The build date is the DLL's last-write time, so copying or touching the file changes
            ' it.
            Return IO.File.GetLastWriteTime(Me.GetType().Assembly.Location).ToString()
        End Get
    End Property

    Public ReadOnly Property Description() As String Implements MapWindow.Interfaces.IPlugin.Description
        Get
            Return "MapWindow SWAT 2005 Interface"
        End Get
    End Property

    Public Sub Initialize(ByVal MapWin As MapWindow.Interfaces.IMapWin, ByVal ParentHandle As Integer) Implements MapWindow.Interfaces.IPlugin.Initialize
        'This is called when the plugin is loaded.
        'Sets the Map object and adds a menu item
        'and statusitem
        g_MW1 = MapWin
        g_MW1.Menus.AddMenu(MWSWATTitle)

        'Set up the Status Bar for the plug-in.
        statusItem = g_MW1.StatusBar.AddPanel(g_MW1.StatusBar.NumPanels - 3)
        statusItem.MinWidth = 10
        statusItem.AutoSize = True

    End Sub

    Public Sub ItemClicked(ByVal ItemName As String, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.ItemClicked

        ' Each click builds a new interface form and replaces start, so ProjectSaving only ever
        ' writes through the most recent one. Other menu items are left unhandled for other
        ' plug-ins.
        If ItemName = MWSWATTitle Then
            start = New swatInterface
            start.Show()
            Handled = True
        End If

    End Sub

    Public Sub LayerRemoved(ByVal Handle As Integer) Implements MapWindow.Interfaces.IPlugin.LayerRemoved

    End Sub

    Public Sub LayersAdded(ByVal Layers() As MapWindow.Interfaces.Layer) Implements MapWindow.Interfaces.IPlugin.LayersAdded

    End Sub

    Public Sub LayersCleared() Implements MapWindow.Interfaces.IPlugin.LayersCleared

    End Sub

    Public Sub LayerSelected(ByVal Handle As Integer) Implements MapWindow.Interfaces.IPlugin.LayerSelected

    End Sub

    Public Sub LegendDoubleClick(ByVal Handle As Integer, ByVal Location As MapWindow.Interfaces.ClickLocation, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.LegendDoubleClick

    End Sub

    Public Sub LegendMouseDown(ByVal Handle As Integer, ByVal Button As Integer, ByVal Location As MapWindow.Interfaces.ClickLocation, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.LegendMouseDown

    End Sub

    Public Sub LegendMouseUp(ByVal Handle As Integer, ByVal Button As Integer, ByVal Location As MapWindow.Interfaces.ClickLocation, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.LegendMouseUp

    End Sub

    Public Sub MapDragFinished(ByVal Bounds As System.Drawing.Rectangle, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.MapDragFinished

    End Sub

    Public Sub MapExtentsChanged() Implements MapWindow.Interfaces.IPlugin.MapExtentsChanged

    End Sub

    Public Sub MapMouseDown(ByVal Button As Integer, ByVal Shift As Integer, ByVal x As Integer, ByVal y As Integer, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.MapMouseDown

    End Sub

    Public Sub MapMouseMove(ByVal ScreenX As Integer, ByVal ScreenY As Integer, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.MapMouseMove

    End Sub

    Public Sub MapMouseUp(ByVal Button As Integer, ByVal Shift As Integer, ByVal x As Integer, ByVal y As Integer, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.MapMouseUp

    End Sub

    Public Sub Message(ByVal msg As String, ByRef Handled As Boolean) Implements MapWindow.Interfaces.IPlugin.Message

    End Sub

    Public ReadOnly Property Name() As String Implements MapWindow.Interfaces.IPlugin.Name
        Get
            Return MWSWATTitle
        End Get
    End Property

    Public Sub ProjectLoading(ByVal ProjectFile As String, ByVal SettingsString As String) Implements MapWindow.Interfaces.IPlugin.ProjectLoading

    End Sub

    Public Sub ProjectSaving(ByVal ProjectFile As String, ByRef SettingsString As String) Implements MapWindow.Interfaces.IPlugin.ProjectSaving
        ' The configuration is written only while an interface form exists and has not been
        ' disposed; otherwise saving the project writes nothing here and SettingsString is left as
        ' passed in.
        If Not start Is Nothing AndAlso Not start.IsDisposed Then
            start.write_cfg()
        End If

    End Sub

    Public ReadOnly Property SerialNumber() As String Implements MapWindow.Interfaces.IPlugin.SerialNumber
        Get
            'this is not used anymore but interface must be provided
            Return ""
        End Get
    End Property

    Public Sub ShapesSelected(ByVal Handle As Integer, ByVal SelectInfo As MapWindow.Interfaces.SelectInfo) Implements MapWindow.Interfaces.IPlugin.ShapesSelected

    End Sub

    Public Sub Terminate() Implements MapWindow.Interfaces.IPlugin.Terminate
        'This is called when the plugin is unloaded.
        'Removes the plugin from menu and status bar
        Try
            ' A failure to remove the panel is swallowed so that the menu removal below still
            ' runs.
            g_MW1.StatusBar.RemovePanel(statusItem)
        Catch
        End Try
        g_MW1.Menus.Remove(MWSWATTitle)
    End Sub

    Public ReadOnly Property Version() As String Implements MapWindow.Interfaces.IPlugin.Version
        ' get the major, minor, and build numbers
        Get
            Dim major_number As String
            major_number = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMajorPart.ToString()
            Dim minor_number As String
            minor_number = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileMinorPart.ToString()
            Dim build_number As String
            build_number = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location).FileBuildPart.ToString()

            Return major_number + "." + minor_number + "." + build_number
        End Get
    End Property

End Class
