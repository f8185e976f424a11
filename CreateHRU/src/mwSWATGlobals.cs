using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Globalization;

namespace CreateHRU
{
    /// <summary>
    /// Globals shared by the database utilities: database paths and connections, table names
    /// and the lookups read from the databases.
    /// </summary>
    public class mwSWATGlobals
    {
        public string providerString = "Microsoft.Jet.OLEDB.4.0";
        public string dbPath;
        public string refDbPath;
        public string weatherDbPath;
        public string SSURGOPath;
        public OleDbConnection dbConnection;
        public OleDbConnection refDbConnection;
        public OleDbConnection weatherDbConnection;
        public OleDbConnection SSURGOConnection;
        public string LanduseTableName;
        public string SoilTableName;
        public string SSURGOTableName;
        /// <summary>
        /// Weather stations table chosen in the weather database.
        /// </summary>
        public string weatherStationsTableName;
        public List<string> exemptLanduses = new List<string>();
        public Dictionary<string, splits> splitLanduses = new Dictionary<string, splits>();
        public DateTime dateTime = DateTime.Now;
        public string swatVersion;
        /// <summary>
        /// Slope band limits: band i runs from slopeLimits[i] to slopeLimits[i+1].
        /// </summary>
        public List<double> slopeLimits = new List<double> { 0, 9999 };
        public List<string> tableNames = new List<string>();
        public List<string> refWgenTableNames = new List<string>();
        public List<string> weatherTableNames = new List<string>();
        /// <summary>
        /// Landuse id to SWAT code.
        /// </summary>
        public Dictionary<int, string> landuseCodes = new Dictionary<int, string>();
        /// <summary>
        /// Soil id to soil name.
        /// </summary>
        public Dictionary<int, string> soilNames = new Dictionary<int, string>();
        /// <summary>
        /// SSURGO MUID to hydrologic soil group.
        /// </summary>
        public Dictionary<int, string> SSURGOSoilGroups = new Dictionary<int, string>();
        /// <summary>
        /// Weather stations in use, set by HRUs.addWeatherStations.
        /// </summary>
        public List<weatherStation> weatherStations = new List<weatherStation>();

        /// <summary>
        /// Slope band as "low-high" text, for example "0-5".
        /// </summary>
        public string slopeRange(int band)
        {
            return slopeLimits[band].ToString(CultureInfo.InvariantCulture) + "-" + slopeLimits[band + 1].ToString(CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Keep the names of the project database's tables, from its schema table.
        /// </summary>
        public void populateTableNames(DataTable schemaTable)
        {
            tableNames = readTableNames(schemaTable);
        }

        /// <summary>
        /// True if the project database has the table, whatever the case of its name.
        /// </summary>
        public bool tableExists(string table)
        {
            return tableNames.Exists(name => string.Equals(name, table, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>
        /// Keep the names of the reference database's weather generator tables.
        /// </summary>
        public void populateRefWgenTableNames(DataTable schemaTable)
        {
            refWgenTableNames = readTableNames(schemaTable, "wgn", "wgen");
        }

        /// <summary>
        /// Keep the names of the weather database's tables.
        /// </summary>
        public void populateWeatherTableNames(DataTable schemaTable)
        {
            weatherTableNames = readTableNames(schemaTable);
        }

        /// <summary>
        /// Names of the schema table's tables, or of those whose name holds one of the parts.
        /// </summary>
        private static List<string> readTableNames(DataTable schemaTable, params string[] parts)
        {
            List<string> names = new List<string>();
            foreach (DataRow row in schemaTable.Rows)
            {
                string name = (string)row["TABLE_NAME"];
                if (parts.Length == 0 || Array.Exists(parts, part => name.ToLowerInvariant().Contains(part))) names.Add(name);
            }
            return names;
        }

        /// <summary>
        /// Read landuse ids and SWAT codes into landuseCodes.
        /// </summary>
        public void populateLanduseCodes(OleDbDataReader reader)
        {
            landuseCodes = readCodes(reader, null);
        }

        /// <summary>
        /// Read soil ids and names into soilNames.
        /// </summary>
        public void populateSoilNames(OleDbDataReader reader)
        {
            soilNames = readCodes(reader, null);
        }

        /// <summary>
        /// Read the hydrologic soil groups of the listed muids into SSURGOSoilGroups.
        /// </summary>
        public void populateSSURGOSoilGroups(OleDbDataReader reader, List<int> muids)
        {
            SSURGOSoilGroups = readCodes(reader, muids);
        }

        private static Dictionary<int, string> readCodes(OleDbDataReader reader, List<int> keys)
        {
            Dictionary<int, string> codes = new Dictionary<int, string>();
            while (reader.Read())
            {
                int key = (int)mwSWATUtils.readFieldAsDouble(reader, 0);
                if (keys == null || keys.Contains(key)) codes[key] = mwSWATUtils.readFieldAsString(reader, 1);
            }
            return codes;
        }
    }
}
