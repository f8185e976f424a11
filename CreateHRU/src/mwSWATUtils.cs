using System;
using System.Data.OleDb;
using System.Globalization;

namespace CreateHRU
{
    /// <summary>
    /// General utilities
    /// </summary>
    public static class mwSWATUtils
    {
        /// <summary>
        /// Read a field as a string, "" for a null field.
        /// </summary>
        public static string readFieldAsString(OleDbDataReader reader, int index)
        {
            return reader.IsDBNull(index) ? "" : Convert.ToString(reader.GetValue(index), CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Read a field as a double, 0 for a null field.
        /// </summary>
        public static double readFieldAsDouble(OleDbDataReader reader, int index)
        {
            return reader.IsDBNull(index) ? 0 : Convert.ToDouble(reader.GetValue(index), CultureInfo.InvariantCulture);
        }
    }
}
