using System.Windows.Forms;

namespace CreateHRU
{
    /// <summary>
    /// Writes the HRUs to the project database.
    /// </summary>
    public class mwSWATWrite
    {
        private HRUs data;
        private mwSWATGlobals globals;

        /// <summary>
        /// Set the data to write. figOK and parent are taken and not used.
        /// </summary>
        public void Initialize(HRUs data, mwSWATGlobals globals, bool figOK, Form parent)
        {
            this.data = data;
            this.globals = globals;
        }

        /// <summary>
        /// Make table hrus in the project database, with a row for each HRU.
        /// </summary>
        public void WriteDb()
        {
            string table = "hrus";
            try
            {
                mwSWATDbUtils.OpenDb(globals);
                mwSWATDbUtils.PopulateTableNames(globals);
                mwSWATDbUtils.MakeTable(globals, table, "(OID INTEGER, SUBBASIN INTEGER, HRU INTEGER, LANDUSE TEXT, SOIL TEXT, SLOPE TEXT, AREA DOUBLE, HRU_FR DOUBLE)", "", false);
                int oid = 0;
                foreach (subbasin basin in data.subbasins)
                {
                    double basinArea = 0;
                    foreach (hru unit in basin.hrus) basinArea += unit.area;
                    // HRU is the HRU's number within its subbasin; OID counts through the watershed.
                    for (int i = 0; i < basin.hrus.Count; i++)
                    {
                        hru unit = basin.hrus[i];
                        oid = checked(oid + 1);
                        mwSWATDbUtils.ExecuteWithValues(globals, "INSERT INTO " + table + " VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                            oid, basin.number, i + 1, unit.landuse, unit.soil, globals.slopeRange(unit.slope), unit.area, unit.area / basinArea);
                    }
                }
            }
            finally
            {
                mwSWATDbUtils.CloseDb(globals);
            }
        }
    }
}
