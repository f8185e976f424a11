Option Strict On
Option Explicit On

Imports System


'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")>  _
Friend Class strings_vb
    
    Private Shared resourceMan As Global.System.Resources.ResourceManager
    
    Private Shared resourceCulture As Global.System.Globalization.CultureInfo
    
    Friend Sub New()
        MyBase.New()
    End Sub
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MWSWAT.strings_vb", GetType(strings_vb).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to &lt;Step&gt;.
    '''</summary>
    Friend Shared ReadOnly Property _Step() As String
        Get
            Return ResourceManager.GetString("_Step", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The delineated watershed must contain one of the modeled streams..
    '''</summary>
    Friend Shared ReadOnly Property Basin() As String
        Get
            Return ResourceManager.GetString("Basin", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to area.
    '''</summary>
    Friend Shared ReadOnly Property byarea() As String
        Get
            Return ResourceManager.GetString("byarea", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to percent.
    '''</summary>
    Friend Shared ReadOnly Property bypercent() As String
        Get
            Return ResourceManager.GetString("bypercent", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to HRUs Calculated.
    '''</summary>
    Friend Shared ReadOnly Property calchrus() As String
        Get
            Return ResourceManager.GetString("calchrus", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather option was changed to daily precipitation..
    '''</summary>
    Friend Shared ReadOnly Property changetodaily() As String
        Get
            Return ResourceManager.GetString("changetodaily", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather option was changed to subdaily precipitation..
    '''</summary>
    Friend Shared ReadOnly Property changetosub() As String
        Get
            Return ResourceManager.GetString("changetosub", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a start day..
    '''</summary>
    Friend Shared ReadOnly Property choosefinishday() As String
        Get
            Return ResourceManager.GetString("choosefinishday", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a start day..
    '''</summary>
    Friend Shared ReadOnly Property choosestartday() As String
        Get
            Return ResourceManager.GetString("choosestartday", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please choose the weather sources to be used for this project..
    '''</summary>
    Friend Shared ReadOnly Property chooseweathersources() As String
        Get
            Return ResourceManager.GetString("chooseweathersources", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select the weather stations to be used in this project..
    '''</summary>
    Friend Shared ReadOnly Property chooseweatherstations() As String
        Get
            Return ResourceManager.GetString("chooseweatherstations", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to You must select WGN data or check the WGN from the weather data option in the previous screen..
    '''</summary>
    Friend Shared ReadOnly Property choosewgn() As String
        Get
            Return ResourceManager.GetString("choosewgn", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Creating slope grid....
    '''</summary>
    Friend Shared ReadOnly Property creatingslope() As String
        Get
            Return ResourceManager.GetString("creatingslope", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Done..
    '''</summary>
    Friend Shared ReadOnly Property Done() As String
        Get
            Return ResourceManager.GetString("Done", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Elevation_.
    '''</summary>
    Friend Shared ReadOnly Property Elevation() As String
        Get
            Return ResourceManager.GetString("Elevation", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter the year the simulation should end..
    '''</summary>
    Friend Shared ReadOnly Property enterfinishyear() As String
        Get
            Return ResourceManager.GetString("enterfinishyear", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter the exponent to be used with rainfall..
    '''</summary>
    Friend Shared ReadOnly Property enterrainfallexp() As String
        Get
            Return ResourceManager.GetString("enterrainfallexp", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter the year the simulation should start..
    '''</summary>
    Friend Shared ReadOnly Property enterstartyear() As String
        Get
            Return ResourceManager.GetString("enterstartyear", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The end year must be no earlier than the start year..
    '''</summary>
    Friend Shared ReadOnly Property finishearlierstart() As String
        Get
            Return ResourceManager.GetString("finishearlierstart", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to HRUs.
    '''</summary>
    Friend Shared ReadOnly Property hrus() As String
        Get
            Return ResourceManager.GetString("hrus", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to HRUs Formed in.
    '''</summary>
    Friend Shared ReadOnly Property hrusformedin() As String
        Get
            Return ResourceManager.GetString("hrusformedin", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Landuse Length already used..
    '''</summary>
    Friend Shared ReadOnly Property landusealreadyused() As String
        Get
            Return ResourceManager.GetString("landusealreadyused", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Loading Slope Grid....
    '''</summary>
    Friend Shared ReadOnly Property loadingslope() As String
        Get
            Return ResourceManager.GetString("loadingslope", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to More than 1 HRU.
    '''</summary>
    Friend Shared ReadOnly Property multiplehrus() As String
        Get
            Return ResourceManager.GetString("multiplehrus", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to MapWinGIS Shapfile (*.shp)|*.shp||.
    '''</summary>
    Friend Shared ReadOnly Property mwfilter() As String
        Get
            Return ResourceManager.GetString("mwfilter", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The AWD option requires more than one Weather Station. Please select another weather source..
    '''</summary>
    Friend Shared ReadOnly Property noawd() As String
        Get
            Return ResourceManager.GetString("noawd", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No delineated watershed was detected..
    '''</summary>
    Friend Shared ReadOnly Property nobasinforlink() As String
        Get
            Return ResourceManager.GetString("nobasinforlink", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a file in order to continue, or press Cancel to go back to the landuse selection screen..
    '''</summary>
    Friend Shared ReadOnly Property noconvert() As String
        Get
            Return ResourceManager.GetString("noconvert", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a file in order to continue, or check cancel to use the current file..
    '''</summary>
    Friend Shared ReadOnly Property noconvert2() As String
        Get
            Return ResourceManager.GetString("noconvert2", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error creating watershed grid..
    '''</summary>
    Friend Shared ReadOnly Property nocreatewatershedgrid() As String
        Get
            Return ResourceManager.GetString("nocreatewatershedgrid", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to HRU chosen does not have a corresponding data file..
    '''</summary>
    Friend Shared ReadOnly Property nodatafile() As String
        Get
            Return ResourceManager.GetString("nodatafile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Unable to open save database file..
    '''</summary>
    Friend Shared ReadOnly Property nodb() As String
        Get
            Return ResourceManager.GetString("nodb", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot find layer named &quot;Dem&quot;.
    '''</summary>
    Friend Shared ReadOnly Property nofinddemlayer() As String
        Get
            Return ResourceManager.GetString("nofinddemlayer", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The file containing network information was not found..
    '''</summary>
    Friend Shared ReadOnly Property nofindtopology() As String
        Get
            Return ResourceManager.GetString("nofindtopology", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The folder selected could not be found..
    '''</summary>
    Friend Shared ReadOnly Property nofolder() As String
        Get
            Return ResourceManager.GetString("nofolder", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error generating slope grid..
    '''</summary>
    Friend Shared ReadOnly Property nogenerateslope() As String
        Get
            Return ResourceManager.GetString("nogenerateslope", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No landuse shape file was selected. Cannot continue..
    '''</summary>
    Friend Shared ReadOnly Property nolandusefile() As String
        Get
            Return ResourceManager.GetString("nolandusefile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error loading Landuse grid..
    '''</summary>
    Friend Shared ReadOnly Property noloadlanduse() As String
        Get
            Return ResourceManager.GetString("noloadlanduse", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error loading soil grid..
    '''</summary>
    Friend Shared ReadOnly Property noloadsoil() As String
        Get
            Return ResourceManager.GetString("noloadsoil", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Could not parse numbers in {0} grid..
    '''</summary>
    Friend Shared ReadOnly Property nonumberparse() As String
        Get
            Return ResourceManager.GetString("nonumberparse", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open Basins grid..
    '''</summary>
    Friend Shared ReadOnly Property noopenbasinsgrid() As String
        Get
            Return ResourceManager.GetString("noopenbasinsgrid", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open D8 grid..
    '''</summary>
    Friend Shared ReadOnly Property noopend8() As String
        Get
            Return ResourceManager.GetString("noopend8", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open Elevation (filled) grid..
    '''</summary>
    Friend Shared ReadOnly Property noopenfilled() As String
        Get
            Return ResourceManager.GetString("noopenfilled", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open network shapefile..
    '''</summary>
    Friend Shared ReadOnly Property noopennetworkshapefile() As String
        Get
            Return ResourceManager.GetString("noopennetworkshapefile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open watershed layer..
    '''</summary>
    Friend Shared ReadOnly Property noopenshapefile() As String
        Get
            Return ResourceManager.GetString("noopenshapefile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Cannot open slope grid..
    '''</summary>
    Friend Shared ReadOnly Property noopenslope() As String
        Get
            Return ResourceManager.GetString("noopenslope", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No outlet layer was found in project..
    '''</summary>
    Friend Shared ReadOnly Property nooutletslayer() As String
        Get
            Return ResourceManager.GetString("nooutletslayer", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Could not parse numbers with selected processing options..
    '''</summary>
    Friend Shared ReadOnly Property noparsenumproc() As String
        Get
            Return ResourceManager.GetString("noparsenumproc", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error creating daily.pet file..
    '''</summary>
    Friend Shared ReadOnly Property nopetfile() As String
        Get
            Return ResourceManager.GetString("nopetfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Selected layer does not have a Polygon Id Field..
    '''</summary>
    Friend Shared ReadOnly Property nopolygonidfield() As String
        Get
            Return ResourceManager.GetString("nopolygonidfield", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error saving project data to save database..
    '''</summary>
    Friend Shared ReadOnly Property nosave() As String
        Get
            Return ResourceManager.GetString("nosave", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error setting default values in save database..
    '''</summary>
    Friend Shared ReadOnly Property nosavedefault() As String
        Get
            Return ResourceManager.GetString("nosavedefault", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No soil shape file was selected. Cannot continue..
    '''</summary>
    Friend Shared ReadOnly Property nosoilfile() As String
        Get
            Return ResourceManager.GetString("nosoilfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No split information was found..
    '''</summary>
    Friend Shared ReadOnly Property nosplitdata() As String
        Get
            Return ResourceManager.GetString("nosplitdata", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error deleting record from save database..
    '''</summary>
    Friend Shared ReadOnly Property nosplitdelete() As String
        Get
            Return ResourceManager.GetString("nosplitdelete", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No streams layer was found in project.  The project cannot be continued..
    '''</summary>
    Friend Shared ReadOnly Property nostreamlayer() As String
        Get
            Return ResourceManager.GetString("nostreamlayer", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Filled DEM or flow direction grid could not be created for selected DEM..
    '''</summary>
    Friend Shared ReadOnly Property noswated() As String
        Get
            Return ResourceManager.GetString("noswated", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No changes were detected for Save. Click {0} to continue.
    '''</summary>
    Friend Shared ReadOnly Property nothingtosave() As String
        Get
            Return ResourceManager.GetString("nothingtosave", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Number entered is not positive..
    '''</summary>
    Friend Shared ReadOnly Property notpositive() As String
        Get
            Return ResourceManager.GetString("notpositive", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error strucuring numbers into continuous ordered values in {0} grid..
    '''</summary>
    Friend Shared ReadOnly Property noutmcont() As String
        Get
            Return ResourceManager.GetString("noutmcont", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error stripping single quotes from grid..
    '''</summary>
    Friend Shared ReadOnly Property noutmquotes() As String
        Get
            Return ResourceManager.GetString("noutmquotes", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error setting UTM Zone Number for grid..
    '''</summary>
    Friend Shared ReadOnly Property noutmzone() As String
        Get
            Return ResourceManager.GetString("noutmzone", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No Watershed layer was found in project.  The project cannot be continued..
    '''</summary>
    Friend Shared ReadOnly Property nowatershedlayer() As String
        Get
            Return ResourceManager.GetString("nowatershedlayer", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Weather Data File named &quot;{0}&quot; not found in Weather Stations project directory..
    '''</summary>
    Friend Shared ReadOnly Property noweatherdatafile() As String
        Get
            Return ResourceManager.GetString("noweatherdatafile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Weather DataFile not found in project directory: {0}, weather file: {1}.
    '''</summary>
    Friend Shared ReadOnly Property noweatherfile() As String
        Get
            Return ResourceManager.GetString("noweatherfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Weather Data table &quot;{0}&quot; not found.
    '''</summary>
    Friend Shared ReadOnly Property noweathertable() As String
        Get
            Return ResourceManager.GetString("noweathertable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to WGN Datafile not found in project directory: {0}, WGN file: {1}.
    '''</summary>
    Friend Shared ReadOnly Property nowgnfile() As String
        Get
            Return ResourceManager.GetString("nowgnfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to WGN table not found in database..
    '''</summary>
    Friend Shared ReadOnly Property nowgntable() As String
        Get
            Return ResourceManager.GetString("nowgntable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Opening Network, Elevation, and Watershed Layers....
    '''</summary>
    Friend Shared ReadOnly Property openinggrids() As String
        Get
            Return ResourceManager.GetString("openinggrids", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Outlets must be a point-shapefile..
    '''</summary>
    Friend Shared ReadOnly Property outletsmustbepoint() As String
        Get
            Return ResourceManager.GetString("outletsmustbepoint", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to % of total.
    '''</summary>
    Friend Shared ReadOnly Property percenttotal() As String
        Get
            Return ResourceManager.GetString("percenttotal", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select the streams and press OK..
    '''</summary>
    Friend Shared ReadOnly Property pleaseselectstreams() As String
        Get
            Return ResourceManager.GetString("pleaseselectstreams", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select the boundaries of the watershed and press OK..
    '''</summary>
    Friend Shared ReadOnly Property pleaseselectwatershed() As String
        Get
            Return ResourceManager.GetString("pleaseselectwatershed", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error reprojecting network, projected layer was local variable..
    '''</summary>
    Friend Shared ReadOnly Property projin() As String
        Get
            Return ResourceManager.GetString("projin", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Error reprojecting layer.
    '''</summary>
    Friend Shared ReadOnly Property projproj() As String
        Get
            Return ResourceManager.GetString("projproj", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Reading input file information....
    '''</summary>
    Friend Shared ReadOnly Property readingdb() As String
        Get
            Return ResourceManager.GetString("readingdb", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Reading slope, soils, and landuse grids....
    '''</summary>
    Friend Shared ReadOnly Property readinggrids() As String
        Get
            Return ResourceManager.GetString("readinggrids", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Reading Watershed path....
    '''</summary>
    Friend Shared ReadOnly Property readmaps() As String
        Get
            Return ResourceManager.GetString("readmaps", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Reading information from a previous run....
    '''</summary>
    Friend Shared ReadOnly Property readprevious() As String
        Get
            Return ResourceManager.GetString("readprevious", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Recreating HRUs....
    '''</summary>
    Friend Shared ReadOnly Property recreatinghrus() As String
        Get
            Return ResourceManager.GetString("recreatinghrus", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to SWAT Input Text Data Files successfully created in the folder {0}..
    '''</summary>
    Friend Shared ReadOnly Property savedto() As String
        Get
            Return ResourceManager.GetString("savedto", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Edit Input Data for HRU.
    '''</summary>
    Friend Shared ReadOnly Property saveedit() As String
        Get
            Return ResourceManager.GetString("saveedit", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Select the boundary of the area you wish to limit delineations to..
    '''</summary>
    Friend Shared ReadOnly Property selectarealimit() As String
        Get
            Return ResourceManager.GetString("selectarealimit", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a DEM.
    '''</summary>
    Friend Shared ReadOnly Property selectdem() As String
        Get
            Return ResourceManager.GetString("selectdem", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a start day.
    '''</summary>
    Friend Shared ReadOnly Property selectfinishday() As String
        Get
            Return ResourceManager.GetString("selectfinishday", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a landuse shapefile.
    '''</summary>
    Friend Shared ReadOnly Property selectlandusefile() As String
        Get
            Return ResourceManager.GetString("selectlandusefile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a LANDUSE table from the database.
    '''</summary>
    Friend Shared ReadOnly Property selectlandusetable() As String
        Get
            Return ResourceManager.GetString("selectlandusetable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter a landuse percentage..
    '''</summary>
    Friend Shared ReadOnly Property selectlandusethreshold() As String
        Get
            Return ResourceManager.GetString("selectlandusethreshold", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please enter a projection name.
    '''</summary>
    Friend Shared ReadOnly Property selectname() As String
        Get
            Return ResourceManager.GetString("selectname", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter a slope percentage..
    '''</summary>
    Friend Shared ReadOnly Property selectslopethreshold() As String
        Get
            Return ResourceManager.GetString("selectslopethreshold", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a soil shapefile.
    '''</summary>
    Friend Shared ReadOnly Property selectsoilfile() As String
        Get
            Return ResourceManager.GetString("selectsoilfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a SOIL table from the database..
    '''</summary>
    Friend Shared ReadOnly Property selectsoiltable() As String
        Get
            Return ResourceManager.GetString("selectsoiltable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Enter a soil percentage..
    '''</summary>
    Friend Shared ReadOnly Property selectsoilthreshold() As String
        Get
            Return ResourceManager.GetString("selectsoilthreshold", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select a start day..
    '''</summary>
    Friend Shared ReadOnly Property selectstartday() As String
        Get
            Return ResourceManager.GetString("selectstartday", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select the weather file name from dropdown menu or press Cancel to go back to the Weather Source screen..
    '''</summary>
    Friend Shared ReadOnly Property selectweatherfile() As String
        Get
            Return ResourceManager.GetString("selectweatherfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Select a Weather Data table.
    '''</summary>
    Friend Shared ReadOnly Property selectweathertable() As String
        Get
            Return ResourceManager.GetString("selectweathertable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Please select the WGN file name from dropdown menu or press Cancel to go back to the Weather Source screen..
    '''</summary>
    Friend Shared ReadOnly Property selectwgnfile() As String
        Get
            Return ResourceManager.GetString("selectwgnfile", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Select a WGN table.
    '''</summary>
    Friend Shared ReadOnly Property selectwgntable() As String
        Get
            Return ResourceManager.GetString("selectwgntable", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Setting up TIF-files projection....
    '''</summary>
    Friend Shared ReadOnly Property settifload() As String
        Get
            Return ResourceManager.GetString("settifload", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Setting UTM Zone Numbers....
    '''</summary>
    Friend Shared ReadOnly Property setutm() As String
        Get
            Return ResourceManager.GetString("setutm", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Single HRU.
    '''</summary>
    Friend Shared ReadOnly Property singlehru() As String
        Get
            Return ResourceManager.GetString("singlehru", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Single LSU.
    '''</summary>
    Friend Shared ReadOnly Property singlelss() As String
        Get
            Return ResourceManager.GetString("singlelss", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Click {0} to continue..
    '''</summary>
    Friend Shared ReadOnly Property startcheck() As String
        Get
            Return ResourceManager.GetString("startcheck", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Delineated streamlayer must be line-shapefile..
    '''</summary>
    Friend Shared ReadOnly Property streamsmustbeline() As String
        Get
            Return ResourceManager.GetString("streamsmustbeline", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Subbasins.
    '''</summary>
    Friend Shared ReadOnly Property subbasins() As String
        Get
            Return ResourceManager.GetString("subbasins", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The .fig file failed conversion..
    '''</summary>
    Friend Shared ReadOnly Property swatfail() As String
        Get
            Return ResourceManager.GetString("swatfail", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to SWAT input text data files written to {0}.
    '''</summary>
    Friend Shared ReadOnly Property swatinputwritten() As String
        Get
            Return ResourceManager.GetString("swatinputwritten", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The .fig file ran successfully..
    '''</summary>
    Friend Shared ReadOnly Property swatsuccess() As String
        Get
            Return ResourceManager.GetString("swatsuccess", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Performing terrain analysis....
    '''</summary>
    Friend Shared ReadOnly Property terrainanalysis() As String
        Get
            Return ResourceManager.GetString("terrainanalysis", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Threshold value too high: no watersheds will be created..
    '''</summary>
    Friend Shared ReadOnly Property thresholdtoohigh() As String
        Get
            Return ResourceManager.GetString("thresholdtoohigh", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Try rerunning AWD3.
    '''</summary>
    Friend Shared ReadOnly Property tryrerunawd3() As String
        Get
            Return ResourceManager.GetString("tryrerunawd3", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Try restarting MapWindow with this database..
    '''</summary>
    Friend Shared ReadOnly Property tryrestart() As String
        Get
            Return ResourceManager.GetString("tryrestart", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Text File (*.txt)|*.txt||.
    '''</summary>
    Friend Shared ReadOnly Property txtfilter() As String
        Get
            Return ResourceManager.GetString("txtfilter", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Making SSURGO soil data available in project...
    '''</summary>
    Friend Shared ReadOnly Property usingSSURGO() As String
        Get
            Return ResourceManager.GetString("usingSSURGO", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to No database or data files were found..
    '''</summary>
    Friend Shared ReadOnly Property warnnofiles() As String
        Get
            Return ResourceManager.GetString("warnnofiles", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Delineated watershed layer must be polygon-shapefile..
    '''</summary>
    Friend Shared ReadOnly Property watershedmustbepolygon() As String
        Get
            Return ResourceManager.GetString("watershedmustbepolygon", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to Text File (*.dat)|*.dat||.
    '''</summary>
    Friend Shared ReadOnly Property wgnfilter() As String
        Get
            Return ResourceManager.GetString("wgnfilter", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather database version appears to be from version 2000 or 2003. That data can now be imported into this version using the &quot;Import Data&quot; burron on the manual data entry form near the beginning of the process..
    '''</summary>
    Friend Shared ReadOnly Property wrongversion2() As String
        Get
            Return ResourceManager.GetString("wrongversion2", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather database version appears to be from version 2005. Use the option on the &quot;Select Working DBs&quot; button to import the weather tables into this project..
    '''</summary>
    Friend Shared ReadOnly Property wrongversion2005() As String
        Get
            Return ResourceManager.GetString("wrongversion2005", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather database version appears to be from version 2009. Use the option on the &quot;Select Working DBs&quot; button to import the weather tables into this project..
    '''</summary>
    Friend Shared ReadOnly Property wrongversion2009() As String
        Get
            Return ResourceManager.GetString("wrongversion2009", resourceCulture)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized string similar to The weather database version appears to be from version 2012. Use the option on the &quot;Select Working DBs&quot; button to import the weather tables into this project..
    '''</summary>
    Friend Shared ReadOnly Property wrongversion2012() As String
        Get
            Return ResourceManager.GetString("wrongversion2012", resourceCulture)
        End Get
    End Property
End Class
