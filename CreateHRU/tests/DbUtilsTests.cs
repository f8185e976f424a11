/*
 * Tests the mwSWATDbUtils database helpers, and the globals they fill, against small SQLite files.
 * Each test builds these files afresh in its own temporary folder. The constructor writes project,
 * reference, weather and SSURGO databases and points the globals at them. Db creates or extends a
 * file with a batch of SQL. Rows reads the project database back directly as "|"-joined rows, so
 * assertions check what was stored rather than what the helpers report. Tests that need extra rows
 * call Db on the existing project file before the helpers open it.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using CreateHRU;
using MapWinUtility;
using Mono.Data.Sqlite;
using NetTopologySuite.Geometries;
using Xunit;

public class DbUtilsTests : IDisposable
{
    /// <summary>
    /// xUnit makes a new instance for each test, so every test gets its own random folder and fresh
    /// databases.
    /// </summary>
    private readonly string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
    private readonly mwSWATGlobals g = new mwSWATGlobals();

    public DbUtilsTests()
    {
        Directory.CreateDirectory(dir);
        Logger.DisplayMessageBoxes = false;
        Logger.FileName = "";
        // The project schema comes from ProjectDb.sql beside the test assembly; later tests rely
        // on it holding LUExempt with two columns and MonitoringPoint with seven.
        g.dbPath = Db("project.mdb", File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ProjectDb.sql")));
        // userWGN and WGEN_US hold "wgn" and "wgen" once lowercased, so both count as weather
        // generator tables; crop and urban feed the landuse list.
        g.refDbPath = Db("ref.mdb", "CREATE TABLE crop (CPNM TEXT, CROPNAME TEXT); INSERT INTO crop VALUES ('FRST', 'Forest'), ('AGRL', 'Agricultural');"
            + "CREATE TABLE urban (URBNAME TEXT, URBFLNM TEXT); INSERT INTO urban VALUES ('URHD', 'Residential');"
            + "CREATE TABLE userWGN (ID INTEGER); CREATE TABLE WGEN_US (ID INTEGER)");
        // For subbasin 1 (lat 49, lon 11), North scores about 0.43 + 1 = 1.43 against South's
        // 81.4, and subbasin 2 picks South the same way. Far is nearest to neither, so it never
        // counts as in use.
        g.weatherDbPath = Db("weather.mdb", "CREATE TABLE stations (ID INTEGER, NAME TEXT, LAT DOUBLE, LONG DOUBLE, ELEVATION DOUBLE);"
            + "INSERT INTO stations VALUES (1, 'North', 50, 10, 100), (2, 'South', 40, 10, 200), (3, 'Far', 10, 80, 300)");
        // 49001 is left off the muid list later, and 49003's NULL group tests the empty-string
        // reading.
        g.SSURGOPath = Db("ssurgo.mdb", "CREATE TABLE hsg (MUID INTEGER, HYDGRP TEXT); INSERT INTO hsg VALUES (49001, 'A'), (49002, 'B'), (49003, NULL)");
        g.weatherStationsTableName = "stations";
    }

    public void Dispose()
    {
        // Pooled connections hold the files open, and the folder could not be deleted while they
        // do.
        SqliteConnection.ClearAllPools();
        Directory.Delete(dir, true);
    }

    private string Db(string name, string sql)
    {
        string file = Path.Combine(dir, name);
        using (SqliteConnection connection = new SqliteConnection("Data Source=" + file))
        {
            connection.Open();
            new SqliteCommand(sql, connection).ExecuteNonQuery();
        }
        return file;
    }

    /// <summary>
    /// Convert.ToString writes whole doubles without a fraction, so 50.0 reads back as "50" in the
    /// expected rows.
    /// </summary>
    private List<string> Rows(string sql)
    {
        List<string> rows = new List<string>();
        using (SqliteConnection connection = new SqliteConnection("Data Source=" + g.dbPath))
        {
            connection.Open();
            SqliteDataReader reader = new SqliteCommand(sql, connection).ExecuteReader();
            while (reader.Read()) rows.Add(string.Join("|", Enumerable.Range(0, reader.FieldCount).Select(i => Convert.ToString(reader.GetValue(i)))));
            reader.Close();
        }
        return rows;
    }

    [Fact]
    public void OpensAndClosesEachDatabase()
    {
        mwSWATDbUtils.OpenDb(g);
        mwSWATDbUtils.CloseDb(g);
        mwSWATDbUtils.OpenRefDb(g);
        mwSWATDbUtils.CloseRefDb(g);
        mwSWATDbUtils.OpenSSURGODb(g);
        mwSWATDbUtils.CloseSSURGODb(g);
        Assert.True(mwSWATDbUtils.OpenWeatherDb(g));
        mwSWATDbUtils.CloseWeatherDb(g);
        g.weatherDbPath = Path.Combine(dir, "none.mdb");
        // A missing weather database gives false rather than an exception.
        Assert.False(mwSWATDbUtils.OpenWeatherDb(g));
        g.dbPath = Path.Combine(dir, "none.mdb");
        // A missing project database throws, and the next assertion checks that opening it did not
        // create the file.
        Assert.ThrowsAny<Exception>(() => mwSWATDbUtils.OpenDb(g));
        Assert.False(File.Exists(g.dbPath));
    }

    [Fact]
    public void TableHelpersChangeTheRowsReadBack()
    {
        mwSWATDbUtils.OpenDb(g);
        mwSWATDbUtils.MakeTable(g, "t", "(A INTEGER, B TEXT)", "A", true);
        // A second table indexed on the same column gets its own index, as on Jet.
        mwSWATDbUtils.MakeTable(g, "u", "(A INTEGER)", "A", true);
        mwSWATDbUtils.InsertInTable(g, "t", "(1, 'x')");
        // The column list puts B before A, so the values are matched by name, not by position.
        mwSWATDbUtils.InsertFieldsInTable(g, "t", "(B, A)", "('y', 2)");
        mwSWATDbUtils.InsertInTable(g, "t", "(3, 'z')");
        // DeleteFromTable returns how many rows it removed: only the row with A = 2.
        Assert.Equal(1, mwSWATDbUtils.DeleteFromTable(g, "t", "[A] = 2"));
        var reader = mwSWATDbUtils.SelectFromTable(g, "t", "A, B", "A", "");
        var rows = new List<string>();
        while (reader.Read()) rows.Add(mwSWATUtils.readFieldAsString(reader, 0) + mwSWATUtils.readFieldAsString(reader, 1));
        reader.Close();
        Assert.Equal(new[] { "1x", "3z" }, rows);
        mwSWATDbUtils.ClearTable(g, "t");
        // The names are refreshed so that "t" is known, which makes the next MakeTable drop and
        // remake it.
        mwSWATDbUtils.PopulateTableNames(g);
        Assert.Equal(0, mwSWATDbUtils.recordCount(g, "t"));
        // With the table known, MakeTable drops it and makes it anew with the new columns.
        mwSWATDbUtils.MakeTable(g, "t", "(C TEXT)", "", false);
        mwSWATDbUtils.InsertInTable(g, "t", "('c')");
        mwSWATDbUtils.CloseDb(g);
        Assert.Equal(new[] { "c" }, Rows("SELECT * FROM t"));
        // No error log means none of the commands above failed.
        Assert.False(File.Exists(Path.Combine(dir, "dberrors.txt")));
    }

    [Fact]
    public void FailingCommandsAreLoggedBesideTheProjectDatabase()
    {
        mwSWATDbUtils.OpenDb(g);
        // Both commands fail: the first targets a table that does not exist, the second has an
        // empty condition, which leaves "WHERE " with nothing after it.
        mwSWATDbUtils.InsertInTable(g, "missing", "(1)");
        Assert.Equal(0, mwSWATDbUtils.DeleteFromTable(g, "LUExempt", ""));
        mwSWATDbUtils.CloseDb(g);
        // The log sits in the project database's folder, and its first line is the first failure.
        string[] log = File.ReadAllLines(Path.Combine(dir, "dberrors.txt"));
        Assert.StartsWith("Database command INSERT INTO missing VALUES (1) generated exception: ", log[0]);
        Assert.Contains(log, line => line.StartsWith("Database command DELETE * FROM LUExempt WHERE  generated exception"));
        Assert.False(Logger.DisplayMessageBoxes);
        // A project database named without a folder logs beside it too.
        Logger.FileName = "";
        string cwd = Environment.CurrentDirectory;
        // With the folder as current directory, the bare name resolves to the same project file.
        // The directory is restored before asserting so that a failure cannot leave it changed.
        Environment.CurrentDirectory = dir;
        g.dbPath = "project.mdb";
        mwSWATDbUtils.OpenDb(g);
        mwSWATDbUtils.InsertInTable(g, "missing", "(2)");
        mwSWATDbUtils.CloseDb(g);
        Environment.CurrentDirectory = cwd;
        Assert.Contains(File.ReadAllLines(Path.Combine(dir, "dberrors.txt")), line => line.StartsWith("Database command INSERT INTO missing VALUES (2)"));
    }

    [Fact]
    public void TablesAreFoundWithoutRegardToCaseAndCounted()
    {
        Db("project.mdb", "INSERT INTO LUExempt VALUES (1, 'URHD'), (2, 'WATR')");
        mwSWATDbUtils.GetDbTables(g);
        Assert.True(g.tableExists("luexempt"));
        Assert.False(g.tableExists("hrus"));
        Assert.True(mwSWATDbUtils.hasData(g, "LUExempt"));
        Assert.False(mwSWATDbUtils.hasData(g, "SplitHrus"));
        mwSWATDbUtils.OpenDb(g);
        // recordCount ignores the case of the name, and for a table that does not exist it gives
        // 0.
        Assert.Equal(2, mwSWATDbUtils.recordCount(g, "LUEXEMPT"));
        Assert.Equal(0, mwSWATDbUtils.recordCount(g, "hrus"));
        mwSWATDbUtils.CloseDb(g);
    }

    [Fact]
    public void WeatherTableNamesComeFromTheReferenceAndWeatherDatabases()
    {
        mwSWATDbUtils.PopulateWeatherTableNames(g);
        Assert.Equal(new[] { "userWGN", "WGEN_US" }, g.refWgenTableNames);
        Assert.Equal(new[] { "stations" }, g.weatherTableNames);
        // A weather database that cannot be found leaves the weather table list empty instead of
        // throwing.
        g.weatherDbPath = Path.Combine(dir, "none.mdb");
        g.weatherTableNames.Clear();
        mwSWATDbUtils.PopulateWeatherTableNames(g);
        Assert.Empty(g.weatherTableNames);
    }

    [Fact]
    public void LanduseSoilAndSSURGOLookupsAreRead()
    {
        Db("project.mdb", "CREATE TABLE lu (LANDUSE_ID INTEGER, SWAT_CODE TEXT); INSERT INTO lu VALUES (1, 'AGRL'), (2, 'FRST');"
            + "CREATE TABLE so (SOIL_ID INTEGER, SNAM TEXT); INSERT INTO so VALUES (7, 'Loam')");
        g.LanduseTableName = "lu";
        g.SoilTableName = "so";
        g.SSURGOTableName = "hsg";
        mwSWATDbUtils.InitLanduses(g);
        mwSWATDbUtils.InitSoils(g);
        // Only 49002 and 49003 are asked for, so 49001 is dropped.
        mwSWATDbUtils.InitSSURGOSoils(g, new List<int> { 49002, 49003 });
        Assert.Equal("FRST", g.landuseCodes[2]);
        Assert.Equal(2, g.landuseCodes.Count);
        Assert.Equal("Loam", g.soilNames[7]);
        // Only the listed muids are kept, and a null group reads as "".
        Assert.Equal(new Dictionary<int, string> { { 49002, "B" }, { 49003, "" } }, g.SSURGOSoilGroups);
    }

    [Fact]
    public void ExemptLandusesAndSplitsSurviveASaveAndReload()
    {
        // The quote in "O'NE" checks that saved text survives SQL quoting.
        g.exemptLanduses.AddRange(new[] { "URHD", "O'NE" });
        splits split = new splits();
        split.addSplit("CORN", 60);
        split.addSplit("SOYB", 40.5);
        g.splitLanduses.Add("AGRL", split);
        mwSWATDbUtils.SaveExemptSplit(g);
        // Saving twice must replace the rows, not duplicate them: the reload still yields each
        // landuse once and a single split entry.
        mwSWATDbUtils.SaveExemptSplit(g);
        g.exemptLanduses.Clear();
        g.splitLanduses.Clear();
        mwSWATDbUtils.SetReservoirsInletsExemptSplit(g);
        Assert.Equal(new[] { "URHD", "O'NE" }, g.exemptLanduses);
        Assert.Equal(new Dictionary<string, double> { { "CORN", 60 }, { "SOYB", 40.5 } }, g.splitLanduses["AGRL"].dict);
        Assert.Single(g.splitLanduses);
    }

    /// <summary>
    /// Subbasin 1's areas total 40, so its HRUs take fractions 30/40 = 0.75 and 10/40 = 0.25;
    /// subbasin 2's only HRU takes 1.
    /// </summary>
    private HRUs Watershed()
    {
        HRUs data = new HRUs();
        subbasin north = new subbasin { number = 1, lat = 49, lon = 11 };
        north.hrus.Add(new hru { landuse = "AGRL", soil = "Loam", slope = 0, area = 30 });
        north.hrus.Add(new hru { landuse = "FRST", soil = "Clay", slope = 1, area = 10 });
        subbasin south = new subbasin { number = 2, lat = 41, lon = 9 };
        south.hrus.Add(new hru { landuse = "URHD", soil = "Loam", slope = 1, area = 5 });
        data.subbasins.Add(north);
        data.subbasins.Add(south);
        return data;
    }

    [Fact]
    public void InitWeatherGivesEachSubbasinItsNearestStationAndRecordsThoseInUse()
    {
        // The old 'W' row is deleted first, leaving 4 as the largest OID, so the two stations in
        // use get OIDs 5 and 6 while the 'L' row stays.
        Db("project.mdb", "INSERT INTO MonitoringPoint VALUES (4, 1, 'outlet', 0, 0, 0, 'L'), (5, 9, 'old', 0, 0, 0, 'W')");
        HRUs data = Watershed();
        Assert.Equal("", mwSWATDbUtils.InitWeather(dir, true, data, g));
        Assert.Equal(new[] { "North", "South" }, data.subbasins.Select(basin => basin.station.name));
        Assert.Equal(new[] { "4|1|outlet|0|0|0|L", "5|1|North|50|10|100|W", "6|2|South|40|10|200|W" }, Rows("SELECT * FROM MonitoringPoint ORDER BY OID"));
        var features = NetTopologySuite.IO.Esri.Shapefile.ReadAllFeatures(Path.Combine(dir, "WeatherStations.shp"));
        // Points are stored as longitude then latitude, so South (lat 40, lon 10) lies at x 10, y
        // 40.
        Assert.Equal(new Point(10, 40), features[1].Geometry);
        Assert.Equal(new object[] { 2, "South", 200.0 }, new[] { "ID", "NAME", "ELEVATION" }.Select(name => features[1].Attributes[name]));
        Assert.Equal("", mwSWATDbUtils.InitWeather(dir, false, null, g));
        // A shapefile that cannot be written gives the error's text.
        Assert.NotEqual("", mwSWATDbUtils.InitWeather(Path.Combine(dir, "none"), true, data, g));
    }

    [Fact]
    public void WriteDbMakesARowForEachHRU()
    {
        // Three limits make two bands, shown as "0-5.5" and "5.5-9999" with invariant-culture
        // numbers.
        g.slopeLimits = new List<double> { 0, 5.5, 9999 };
        mwSWATDbUtils.WriteDb(Watershed(), g, false, null);
        // After a second write there are still only three rows, with OIDs restarting at 1.
        mwSWATDbUtils.WriteDb(Watershed(), g, false, null);
        Assert.Equal(new[] { "1|1|1|AGRL|Loam|0-5.5|30|0.75", "2|1|2|FRST|Clay|5.5-9999|10|0.25", "3|2|1|URHD|Loam|5.5-9999|5|1" },
            Rows("SELECT * FROM hrus ORDER BY OID"));
    }
}
