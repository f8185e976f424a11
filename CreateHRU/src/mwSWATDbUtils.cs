using System;
using System.Collections.Generic;
using System.IO;
using System.Data.OleDb;
using System.Windows.Forms;
using System.Globalization;
using System.Data;
using MapWinGIS;

namespace CreateHRU
{
    /// <summary>
    /// Database specific utilities
    /// </summary>
    public partial class mwSWATDbUtils
    {
        /// <summary>
        /// Open reference database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void OpenRefDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string connectionString = "Provider=" + globals.providerString + "; Data Source=" + globals.refDbPath;
            globals.refDbConnection = new OleDbConnection(connectionString);
            globals.refDbConnection.Open();
        }
        /// <summary>
        /// Close reference database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void CloseRefDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            globals.refDbConnection.Close();
        }

		public static void OpenSSURGODb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string connectionString = "Provider=" + globals.providerString + "; Data Source=" + globals.SSURGOPath;
            globals.SSURGOConnection = new OleDbConnection(connectionString);
            globals.SSURGOConnection.Open();
        }
        public static void CloseSSURGODb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            globals.SSURGOConnection.Close();
        }

        /// <summary>
        /// Open weather database is it exists (does not for US projects).
        /// Return false if it does not exist, true if it does (and so is opened).
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static bool OpenWeatherDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            if (!File.Exists(globals.weatherDbPath)) return false;
            string connectionString = "Provider=" + globals.providerString + "; Data Source=" + globals.weatherDbPath;
            globals.weatherDbConnection = new OleDbConnection(connectionString);
            globals.weatherDbConnection.Open();
            return true;
        }
        /// <summary>
        /// Close weather database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void CloseWeatherDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            globals.weatherDbConnection.Close();
        }
        /// <summary>
        /// Open project database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void OpenDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string connectionString = "Provider=" + globals.providerString + "; Data Source=" + globals.dbPath;
            globals.dbConnection = new OleDbConnection(connectionString);
            globals.dbConnection.Open();
        }
        /// <summary>
        /// Close project database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void CloseDb(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            globals.dbConnection.Close();
        }
        /// <summary>
        /// Notify database errors.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="command">SQL command attempted</param>
        /// <param name="msg">Error messape</param>
        /// <param name="isRef">True is reference database, false it is project database</param>
        private static void DbError(mwSWATGlobals globals, string command, string msg, bool isRef)
        {
            //Set up a logger to catch database errors
            string errorLog = Path.Combine(Path.GetDirectoryName(globals.dbPath), "dberrors.txt");
            // Only the first error starts the log file, beside the project database; later errors
            // reuse whatever file the logger already writes to, even if it is elsewhere.
            if (string.IsNullOrEmpty(MapWinUtility.Logger.FileName)) MapWinUtility.Logger.StartToFile(errorLog, false, false, false);
            else errorLog = MapWinUtility.Logger.FileName;
            string dbType = isRef ? "Reference database" : "Database";
            string errorMessage = dbType + " command " + command + " generated exception: " + msg;
            // The message shows the full SQL text, which helps in reproducing the failure, and it
            // still says "Database" even when the command came from another connection.
            MapWinUtility.Logger.Message(errorMessage, "MWSWAT database error",
                MessageBoxButtons.OK, MessageBoxIcon.Error, DialogResult.OK);
            // Message boxes are turned off after the first error, so later errors go only to the
            // log and a batch of failing commands does not raise one dialog each.
            MapWinUtility.Logger.DisplayMessageBoxes = false;
        }
        /// <summary>
        /// Create a database table, using column definitions.
        /// Optionally add a unique index on a column.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="cols">Column names and types</param>
        /// <param name="index">Column to index on, or "" for no index</param>
        /// <param name="unique">True for a unique column</param>
        private static void CreateTable(mwSWATGlobals globals, string table, string cols, string index, bool unique)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string command = "CREATE TABLE " + table + " " + cols;
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
            try
            {
                dbCommand.ExecuteNonQuery();
            }
            catch (Exception dbException)
            {
                // A failed CREATE is reported but not rethrown, so the index step still runs; if
                // the table was not made, the index command fails in turn and logs a second error.
                DbError(globals, command, dbException.Message, false);
            }
            // A null or empty index skips this step, so the table is left with no index.
            if (!string.IsNullOrEmpty(index))
            {
                string uniqueStr = unique ? " UNIQUE" : "";
                // The index name is "idx" plus the column name, so two tables indexed on the same
                // column get the same index name. For example, index "SUBBASIN" on table "hrus"
                // gives "CREATE UNIQUE INDEX idxSUBBASIN ON hrus([SUBBASIN])".
                command = "CREATE" + uniqueStr + " INDEX idx" + index + " ON " + table + "([" + index + "])";
                dbCommand = new OleDbCommand(command, globals.dbConnection);
                try
                {
                    dbCommand.ExecuteNonQuery();
                }
                catch (Exception dbException)
                {
                    DbError(globals, command, dbException.Message, false);
                }
            }
        }
        /// <summary>
        /// Clear a database table.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        public static void ClearTable(mwSWATGlobals globals, string table)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // Errors go to DbError and are not thrown, so the caller cannot tell a failed clear
            // from an empty table.
            string command = "DELETE FROM " + table;
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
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
        /// Make a database table with the given name.
        /// Drop it first if it exists.
        /// Use given column names and types for columns.
        /// Optionally index the cols column, with the unique attribute specified.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="cols">Column names and types</param>
        /// <param name="index">Column to index on, or "" for no index</param>
        /// <param name="unique">True for a unique column</param>
        public static void MakeTable(mwSWATGlobals globals, string table, string cols, string index, bool unique)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            if (string.IsNullOrEmpty(table)) throw new ArgumentNullException("table");
            // The check uses the table names cached in globals, not a fresh query, so the cache
            // must be current or the DROP is skipped and CREATE fails on an existing table.
            if (globals.tableExists(table))
            {
                string command = "DROP TABLE " + table;
                OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
                try
                {
                    dbCommand.ExecuteNonQuery();
                }
                catch (Exception dbException)
                {
                    DbError(globals, command, dbException.Message, false);
                }
            }
            // The table is made even if the DROP failed; in that case CREATE reports a second
            // error and the old table is kept.
            CreateTable(globals, table, cols, index, unique);
        }
        /// <summary>
        /// Insert a new record in a table.
        /// Uses all fields in the table in the database order.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="values">Values seperated by commas</param>
        public static void InsertInTable(mwSWATGlobals globals, string table, string values)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // The values are joined into the SQL text as written, so they must already be in
            // parentheses, with strings quoted and numbers in invariant culture, and in the
            // table's column order.
            string command = "INSERT INTO " + table + " VALUES " + values;
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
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
        /// Insert a new record in a table.
        /// Uses fields named in fields in the order they appear,
        /// and inserts values.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="fields">Value seperated list of fields in table</param>
        /// <param name="values">Values seperated by commas</param>
        public static void InsertFieldsInTable(mwSWATGlobals globals, string table, string fields, string values)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // Fields must be in parentheses and in the same order as values.
            string command = "INSERT INTO " + table + " " + fields + " VALUES " + values;
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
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
        /// Select from specified table selecting selection(s) and ordering by order or no order,
        /// on all records or on the records satisfying the where clause.
        /// Use given database connection.
        /// Return the OleDbDataReader for use.
        /// The OleDbDataReader needs to be closed before the next database operation.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="selection">Selection(s) seperated by commas or * for wilcard</param>
        /// <param name="order">Ordering fields seperated bu commas or "" for not selecting ordering</param>
        /// <param name="where">Selection where clause or "" for not applying it (i.e. all records in table).</param>
        public static OleDbDataReader SelectFromTableConnection(mwSWATGlobals globals, string table, string selection, string order, string where, OleDbConnection connection)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string orderClause = string.IsNullOrEmpty(order) ? "" : " ORDER BY " + order;
            // Unlike the non-query helpers, a failing SELECT throws straight to the caller and is
            // not passed to DbError.
            string command = !string.IsNullOrEmpty(where) ? 
                "SELECT " + selection + " FROM " + table + " WHERE " + where + orderClause : 
                "SELECT " + selection + " FROM " + table + orderClause;
            OleDbCommand dbCommand = new OleDbCommand(command, connection);
            // The reader holds the connection busy until it is closed, so the caller must close it
            // before the next command or closing the connection.
            return dbCommand.ExecuteReader();
        }

        /// <summary>
        /// Select from specified table selecting selection(s) and ordering by order or no order,
        /// on all records or on the records satisfying the where clause.
        /// Uses the project database.
        /// Return the OleDbDataReader for use.
        /// The OleDbDataReader needs to be closed before the next database operation.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="selection">Selection(s) seperated by commas or * for wilcard</param>
        /// <param name="order">Ordering fields seperated bu commas or "" for not selecting ordering</param>
        /// <param name="where">Selection where clause or "" for not applying it (i.e. all records in table).</param>
        public static OleDbDataReader SelectFromTable(mwSWATGlobals globals, string table, string selection, string order, string where) 
        {
            return SelectFromTableConnection(globals, table, selection, order, where, globals.dbConnection);
        }

        /// <summary>
        /// Delete from the specified table the records criteria from where satisfy the where clause.
        /// Uses the project database.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="where">Selection where clause.</param>
        public static int DeleteFromTable(mwSWATGlobals globals, string table, string where)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // "DELETE *" is the Access/Jet form. A null or empty where gives "WHERE " with nothing
            // after it, so the command fails and 0 is returned.
            string command = "DELETE * FROM " + table + " WHERE " + where;
            OleDbCommand dbCommand = new OleDbCommand(command, globals.dbConnection);
            try
            {
                // Returns the number of rows deleted; 0 means either no row matched or the command
                // failed.
                return dbCommand.ExecuteNonQuery();
            }
            catch (Exception dbException)
            {
                DbError(globals, command, dbException.Message, false);
                return 0;
            }
        }
        /// <summary>
        /// Select from specified table selecting selection(s) and ordering by order or no order,
        /// on all records or on the records satisfying the where clause.
        /// Use the Reference database.
        /// Return the OleDbDataReader for use.
        /// The OleDbDataReader needs to be closed before the next database operation.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="selection">Selection(s) seperated by commas or * for wilcard</param>
        /// <param name="order">Ordering fields seperated bu commas or "" for not selecting ordering</param>
        /// <param name="where">Selection where clause or "" for not applying it (i.e. all records in table).</param>
        public static OleDbDataReader SelectFromRefTable(mwSWATGlobals globals, string table, string selection, string order, string where)
        {
            return SelectFromTableConnection(globals, table, selection, order, where, globals.refDbConnection);
        }
        /// <summary>
        /// Select from specified weather generator table selecting selection(s) and 
        /// ordering by order or no order,
        /// on all records or on the records satisfying the where clause.
        /// Use the Weather generator database.
        /// Return the OleDbDataReader for use.
        /// The OleDbDataReader needs to be closed before the next database operation.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        /// <param name="table">Name of table</param>
        /// <param name="selection">Selection(s) seperated by commas or * for wilcard</param>
        /// <param name="order">Ordering fields seperated bu commas or "" for not selecting ordering</param>
        /// <param name="where">Selection where clause or "" for not applying it (i.e. all records in table).</param>
        public static OleDbDataReader SelectFromWeatherTable(mwSWATGlobals globals, string table, string selection, string order, string where)
        {
            return SelectFromTableConnection(globals, table, selection, order, where, globals.weatherDbConnection);
        }
        /// <summary>
        /// Open the project database and populate the table names in the globals class.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public static void GetDbTables(mwSWATGlobals globals)
        {
            try
            {
                // If OpenDb throws, the finally still calls CloseDb, which closes whatever
                // connection globals holds at that point.
                OpenDb(globals);
                // Get names of tables existing in the database
                PopulateTableNames(globals);
            }
            finally
            {
                // Close the database
                CloseDb(globals);
            }
        }
        /// <summary>
        /// Open the database, and return true if it contains data in the named table,false otherwise.
        /// </summary>
        /// <param name="table">The database table name</param>
        /// <returns>True if the database contains data in the named table</returns>
        public static bool hasData(mwSWATGlobals globals, string table)
        {
            bool result = false;
            try
            {
                OpenDb(globals);
                // The table-exists test inside relies on the table names already loaded in
                // globals; this method does not reload them.
                result = hasDataOpen(globals, table);
            }
            finally { CloseDb(globals); }
            return result;
        }

        public static bool hasDataOpen(mwSWATGlobals globals, string table)
        {
            return recordCount(globals, table) > 0;
        }
        public static int recordCount(mwSWATGlobals globals, string table)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // A table missing from the cached names counts as 0 without a query, so it reads the
            // same as an empty table.
            if (!globals.tableExists(table)) return 0;
            OleDbDataReader dReader = SelectFromTable(globals, table, "Count(*)", "", "");
            dReader.Read();
            // GetInt32 assumes the provider returns Count(*) as a 32-bit integer; another type
            // would throw a cast error.
            int result = dReader.GetInt32(0);
            dReader.Close();
            return result;
        }
        /// <summary>
        /// Create header for files which are HRU specific.
        /// </summary>
        /// <param name="suffix">File suffix</param>
        /// <param name="hru">Watershed HRU number</param>
        /// <param name="basin">Subbasin number</param>
        /// <param name="relhru">HRU number within the subbasin</param>
        /// <param name="landuse">Landuse</param>
        /// <param name="soil">Soil</param>
        /// <param name="slope">Slope band</param>
        /// <param name="globals">Globals class containing globals</param>
        /// <returns>The header string</returns>
        private static string HruFileHeader(string suffix, int hru, int basin, int relhru, string landuse, string soil, int slope, mwSWATGlobals globals)
        {
            string result = " " + suffix + " file Watershed HRU: " + hru.ToString(CultureInfo.InvariantCulture) +
            " Subbasin: " + basin.ToString(CultureInfo.InvariantCulture) + " HRU: " + relhru.ToString(CultureInfo.InvariantCulture) +
            " Luse: " + landuse + " Soil: " + soil + " Slope: " + globals.slopeRange(slope) + " " + globals.dateTime.ToLongDateString() +
            " " + globals.dateTime.ToLongTimeString() + " MWSWAT " + globals.swatVersion;
            return result;
        }
        /// <summary>
        /// Create header for files which are basin specific.
        /// </summary>
        /// <param name="suffix">File suffix</param>
        /// <param name="basin">Subbasin number</param>
        /// <param name="globals">Globals class containing globals</param>
        /// <returns>The header string</returns>
        private static string BasinFileHeader(string suffix, int basin, mwSWATGlobals globals)
        {
            string result = " " + suffix + " file Subbasin: " + basin.ToString(CultureInfo.InvariantCulture) + " " + globals.dateTime.ToLongDateString() +
            " " + globals.dateTime.ToLongTimeString() + " MWSWAT " + globals.swatVersion;
            return result;
        }
        /// <summary>
        /// Create header for files which are watershed specific.
        /// </summary>
        /// <param name="suffix">File suffix</param>
        /// <param name="globals">Globals class containing globals</param>
        /// <returns>The header string</returns>
        private static string WatershedFileHeader(string suffix, mwSWATGlobals globals)
        {
            string result = suffix + " " + globals.dateTime.ToLongDateString() + " " + globals.dateTime.ToLongTimeString() +
            " MWSWAT " + globals.swatVersion;
            return result;
        }
        /// <summary>
        /// Initialize the landuse codes shown in the datagrid.
        /// </summary>
        /// <param name="globals">The globals containing globals</param>
        public static void InitLanduses(mwSWATGlobals globals)
        {
            try
            {
                OpenDb(globals);
                OpenRefDb(globals);
                PopulateLanduseCodes(globals);
            }
            finally
            {
                // Both connections are closed even if only one was opened; if OpenRefDb fails,
                // CloseRefDb may act on an older or null connection.
                CloseDb(globals);
                CloseRefDb(globals);
            }
        }
        /// <summary>
        /// Initialize the soil codes shown in the datagrid.
        /// </summary>
        /// <param name="globals">The globals containing globals</param>
        public static void InitSoils(mwSWATGlobals globals)
        {
            try
            {
                OpenDb(globals);
                OpenRefDb(globals);
                PopulateSoilNames(globals);
            }
            finally
            {
                CloseDb(globals);
                CloseRefDb(globals);
            }
        }
        /// <summary>
        /// Initialize the soil hydrological soil groups for SSURGO soils.
        /// </summary>
        /// <param name="globals">The globals containing globals</param>
		public static void InitSSURGOSoils(mwSWATGlobals globals, List<int>muids)
        {
            try
            {
                // The muids list is passed through unchanged, so the SSURGO read is limited only
                // by what the globals method does with it.
                OpenSSURGODb(globals);
                PopulateSSURGOSoilGroups(globals, muids);
            }
            finally
            {
                CloseSSURGODb(globals);
            }
        }
        /// <summary>
        /// Populate the exempt landuse list and the splits dictionary from the database.
        /// </summary>
        public static void SetReservoirsInletsExemptSplit(mwSWATGlobals globals)
        {
            string exemptTable = "LUExempt";
            string splitsTable = "SplitHrus";
            try
            {
                // The lists are cleared before the database is opened, so if the open or a read
                // fails, globals is left with empty lists rather than the old ones.
                globals.exemptLanduses.Clear();
                globals.splitLanduses.Clear();
                OpenDb(globals);
                // Reading in OID order gives back the exempt landuses in the order they were
                // saved.
                OleDbDataReader dReader = SelectFromTable(globals,exemptTable, "LANDUSE", "OID", "");
                while (dReader.Read())
                {
                    string luse = mwSWATUtils.readFieldAsString(dReader, 0);
                    globals.exemptLanduses.Add(luse);
                }
                dReader.Close();
                // Revert to a dictionary of (landuse, splits of subLanduses)
                dReader= SelectFromTable(globals,splitsTable, "LANDUSE, SUBLU, PERCENT", "OID", "");
                while (dReader.Read())
                {
                    string luse = mwSWATUtils.readFieldAsString(dReader, 0);
                    string sublu = mwSWATUtils.readFieldAsString(dReader, 1);
                    // Percent is stored as it was read, with no scaling or check that a landuse's
                    // splits add up to 100.
                    double percent = mwSWATUtils.readFieldAsDouble(dReader, 2);
                    // Rows for the same landuse are grouped into one splits object, so a landuse
                    // with three sub-landuse rows gives one entry with three splits.
                    if (globals.splitLanduses.ContainsKey(luse))
                    {
                        globals.splitLanduses[luse].addSplit(sublu, percent);
                    }
                    else
                    {
                        splits split = new splits();
                        split.addSplit(sublu, percent);
                        globals.splitLanduses.Add(luse, split);
                    }
                }
                dReader.Close();
            }
            finally
            {
                CloseDb(globals);
            }
        }
        /// <summary>
        /// Save the exempt landuses and splits to the database.
        /// </summary>
        /// <param name="globals">The globals containing globals</param>
        public static void SaveExemptSplit(mwSWATGlobals globals)
        {
            string exemptTable = "LUExempt";
            string splitsTable = "SplitHrus";
            try
            {
                OpenDb(globals);

                // Both tables are cleared and fully rewritten, so the database ends up holding
                // exactly what is in globals; an insert error is only logged, so the save can end
                // partly done.
                ClearTable(globals, exemptTable);
                int count = 0;
                foreach (string luse in globals.exemptLanduses)
                {
                    // The OID counter starts at 1 and runs through each table in the order of the
                    // loop, so saved rows keep that order when reloaded. The checked increment
                    // throws rather than wrapping past int.MaxValue.
                    count = checked(count+1);
                    // Landuse codes go through quote because the values are built into SQL text.
                    InsertInTable(globals, exemptTable, "(" + count.ToString(CultureInfo.InvariantCulture) + "," + quote(luse) + ")");
                }
                ClearTable(globals, splitsTable);
                // The split OIDs start again at 1, since they are in a separate table.
                count = 0;
                foreach (string luse in globals.splitLanduses.Keys)
                {
                    Dictionary<string, double> actsDict = globals.splitLanduses[luse].dict;
                    foreach (KeyValuePair<string, double> dictPair in actsDict)
                    {
                        count = checked(count+1);
                        // The percent is written in invariant culture so the decimal point is
                        // always ".", whatever the machine's locale; for example 12.5 is written
                        // as 12.5, not 12,5.
                        InsertInTable(globals, splitsTable, "(" + count.ToString(CultureInfo.InvariantCulture) + "," + quote(luse) + "," + quote(dictPair.Key) + "," + dictPair.Value.ToString(CultureInfo.InvariantCulture) + ")");
                    }
                }
            }
            finally
            {
                CloseDb(globals);
            }
        }
        /// <summary>
        /// Initialize the weather from the weather database.
        /// </summary>
        /// <param name="dir">Project TxtInOut directory to store shape file</param>
        /// <param name="data">The data grid containing the HRU information</param>
        /// <param name="globals">The globals containing globals</param>
        /// <returns>Return "" if successful, error string otherwise</returns>
		public static string InitWeather(string dir, bool shapefileRequired, HRUs data, mwSWATGlobals globals)
        {
            // With no HRU data this returns "" as if it had succeeded, and the database is never
            // opened.
            if (data == null) return "";
            // The open is outside the try, so if it fails the finally does not run and no close is
            // attempted.
            OpenDb(globals);
            try
            {
                data.addWeatherStations(globals);
				AddStationsToMonitoringPoint(globals);

                if (shapefileRequired)
                {
                    // Whatever string the shapefile writer returns is returned to the caller; ""
                    // means success.
                    return writeWeatherStationsShapefile(dir, globals);
                }
                return "";
            }
            finally
            {
                CloseDb(globals);
            }
        }
        /// <summary>
        /// Writes the project to the database.
        /// </summary>
        /// <param name="data">The data grids</param>
        /// <param name="globals">The globals</param>
        /// <param name="figOK">True if a new figure is wanted</param>
        public static void WriteDb(HRUs data, mwSWATGlobals globals, bool figOK, Form parent)
        {
            // Null inputs return without writing or reporting anything.
            if (data == null || globals == null) return;
            mwSWATWrite write = new mwSWATWrite();
            write.Initialize(data, globals, figOK, parent);
            write.WriteDb();
        }

        /// <summary>
        ///  Populate the table names in the globals of existing tables in the project database.
        /// </summary>
        /// <param name="globals">The globals</param>
        public static void PopulateTableNames(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            // The fourth restriction is the table type, so only user tables are returned; views
            // and system tables are left out.
            string[] restrictions = { null, null, null, "Table" };
            DataTable schemaTable = globals.dbConnection.GetSchema("Tables", restrictions);
            globals.populateTableNames(schemaTable);
        }
        /// <summary>
        /// Populate the Wgen and Weather tables from the reference database and the weather database
        /// </summary>
        /// <param name="globals">The globals</param>
        public static void PopulateWeatherTableNames(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string[] restrictions = { null, null, null, "Table" };
            // reference database
            OpenRefDb(globals);
            DataTable schemaTableRef = globals.refDbConnection.GetSchema("Tables", restrictions);
            globals.populateRefWgenTableNames(schemaTableRef);
            // The reference database is closed before the weather database is opened, so the two
            // are never open together here.
            CloseRefDb(globals);
            // weather database
            bool weatherExists = OpenWeatherDb(globals);
            if (weatherExists)
            {
                DataTable schemaTableWeather = globals.weatherDbConnection.GetSchema("Tables", restrictions);
                globals.populateWeatherTableNames(schemaTableWeather);
                CloseWeatherDb(globals);
            }
        }
        
        /// <summary>
        /// Populate the landuses from the landuses database table.
        /// </summary>
        /// <param name="globals">The globals</param>
        public static void PopulateLanduseCodes(mwSWATGlobals globals)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string table = globals.LanduseTableName;
            // The SELECT runs before the try, so a query failure is thrown without any reader to
            // close; after that the reader is always closed, even if populating fails.
            OleDbDataReader dReader = SelectFromTable(globals, table, "LANDUSE_ID, SWAT_CODE", "", "");
            try
            {
                globals.populateLanduseCodes(dReader);
            }
            finally
            {
                dReader.Close();
            }
        }
        /// <summary>
        /// Populate the soil names from the soils database table.
        /// </summary>
        /// <param name="globals">The globals</param>
        private static void PopulateSoilNames(mwSWATGlobals globals) 
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string table = globals.SoilTableName;
            OleDbDataReader dReader = SelectFromTable(globals, table, "SOIL_ID, SNAM", "", "");
            try
            {
                globals.populateSoilNames(dReader);
            }
            finally
            {
                dReader.Close();
            }
        }
        /// <summary>
        /// Populate the hydrological soil groups from the SSURGO database table.
        /// </summary>
        /// <param name="globals">The globals</param>
        private static void PopulateSSURGOSoilGroups(mwSWATGlobals globals, List<int>muids)
        {
            if (globals == null) throw new ArgumentNullException("globals");
            string table = globals.SSURGOTableName;
			// This uses the SSURGO connection, not the project connection, so OpenSSURGODb must
			// have been called first.
			OleDbDataReader dReader = SelectFromTableConnection(globals, table, "MUID, HYDGRP", "", "", globals.SSURGOConnection);
            try
            {
                globals.populateSSURGOSoilGroups(dReader, muids);
            }
            finally
            {
                dReader.Close();
            }
        }
    }
}
