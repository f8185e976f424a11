using System;
using System.Data.OleDb;
using System.IO;
using System.Windows.Forms;
using MapWinGIS;

namespace CreateHRU
{
    public partial class mwSWATDbUtils
    {
        /// <summary>
        /// Quote text for SQL: single quotes around it, and each single quote inside doubled.
        /// </summary>
        private static string quote(string text)
        {
            return "'" + text.Replace("'", "''") + "'";
        }
        /// <summary>
        /// Run a command on the project database, with values for its "?" placeholders in order.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="command">SQL command</param>
        /// <param name="values">Values for the placeholders</param>
        internal static void ExecuteWithValues(mwSWATGlobals globals, string command, params object[] values)
        {
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
            foreach (object value in values) dbCommand.Parameters.AddWithValue("?", value);
            try
            {
                dbCommand.ExecuteNonQuery();
            }
            catch (Exception dbException)
            {
                DbError(globals, command, dbException.Message, false);
            }
        }
        /// <summary>
        /// Fill the list box with the crop and urban landuses of the reference database,
        /// each as "CODE(Name)".
        /// </summary>
        /// <param name="listBox">The list box</param>
        /// <param name="globals">Globals class containing globals</param>
        public static void populateAllLanduses(ListBox listBox, mwSWATGlobals globals)
        {
            try
            {
                OpenRefDb(globals);
                addLanduses(listBox, SelectFromRefTable(globals, "crop", "CPNM, CROPNAME", "", ""));
                addLanduses(listBox, SelectFromRefTable(globals, "urban", "URBNAME, URBFLNM", "", ""));
            }
            finally
            {
                CloseRefDb(globals);
            }
        }
        private static void addLanduses(ListBox listBox, OleDbDataReader dReader)
        {
            while (dReader.Read())
            {
                listBox.Items.Add(mwSWATUtils.readFieldAsString(dReader, 0) + "(" + mwSWATUtils.readFieldAsString(dReader, 1) + ")");
            }
            dReader.Close();
        }
        /// <summary>
        /// Replace the weather station rows (TYPE 'W') of the project database's MonitoringPoint
        /// table with a row for each weather station in use. The project database must be open.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        private static void AddStationsToMonitoringPoint(mwSWATGlobals globals)
        {
            string table = "MonitoringPoint";
            ExecuteWithValues(globals, "DELETE FROM " + table + " WHERE TYPE = ?", "W");
            OleDbDataReader dReader = SelectFromTable(globals, table, "Max(OID)", "", "");
            dReader.Read();
            int oid = (int)mwSWATUtils.readFieldAsDouble(dReader, 0);
            dReader.Close();
            foreach (weatherStation station in globals.weatherStations)
            {
                oid = checked(oid + 1);
                ExecuteWithValues(globals, "INSERT INTO " + table + " (OID, ID, NAME, LAT, LONG_, ELEV, TYPE) VALUES (?, ?, ?, ?, ?, ?, ?)",
                    oid, station.id, station.name, station.lat, station.lon, station.elevation, "W");
            }
        }
        /// <summary>
        /// Write dir/WeatherStations.shp, a point for each weather station in use with fields
        /// ID, NAME and ELEVATION.
        /// </summary>
        /// <param name="dir">Directory for the shapefile</param>
        /// <param name="globals">Globals class containing globals</param>
        /// <returns>"" if successful, the error's text otherwise</returns>
        private static string writeWeatherStationsShapefile(string dir, mwSWATGlobals globals)
        {
            try
            {
                Shapefile shapefile = new Shapefile();
                shapefile.AddField("ID", typeof(int));
                shapefile.AddField("NAME", typeof(string));
                shapefile.AddField("ELEVATION", typeof(double));
                shapefile.CreateNew(Path.Combine(dir, "WeatherStations.shp"));
                try
                {
                    foreach (weatherStation station in globals.weatherStations)
                    {
                        shapefile.AddPoint(station.lon, station.lat, station.id, station.name, station.elevation);
                    }
                }
                finally
                {
                    shapefile.Close();
                }
                return "";
            }
            catch (Exception shapefileException)
            {
                return shapefileException.Message;
            }
        }
    }
}
