using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.IO;

namespace CreateHRU
{
    /// <summary>
    /// The HRU data of a watershed: its subbasins and their HRUs, filled by whoever made them.
    /// </summary>
    public class HRUs
    {
        public List<subbasin> subbasins = new List<subbasin>();

        /// <summary>
        /// Read the chosen weather stations table of the weather database, give each subbasin
        /// its nearest station, and keep the stations so used in globals.
        /// </summary>
        /// <param name="globals">Globals class containing globals</param>
        public void addWeatherStations(mwSWATGlobals globals)
        {
            if (!mwSWATDbUtils.OpenWeatherDb(globals)) throw new FileNotFoundException("Weather database not found", globals.weatherDbPath);
            List<weatherStation> stations = new List<weatherStation>();
            try
            {
                OleDbDataReader dReader = mwSWATDbUtils.SelectFromWeatherTable(globals, globals.weatherStationsTableName, "ID, NAME, LAT, LONG, ELEVATION", "ID", "");
                while (dReader.Read())
                {
                    weatherStation station = new weatherStation();
                    station.id = (int)mwSWATUtils.readFieldAsDouble(dReader, 0);
                    station.name = mwSWATUtils.readFieldAsString(dReader, 1);
                    station.lat = mwSWATUtils.readFieldAsDouble(dReader, 2);
                    station.lon = mwSWATUtils.readFieldAsDouble(dReader, 3);
                    station.elevation = mwSWATUtils.readFieldAsDouble(dReader, 4);
                    stations.Add(station);
                }
                dReader.Close();
            }
            finally
            {
                mwSWATDbUtils.CloseWeatherDb(globals);
            }
            foreach (subbasin basin in subbasins)
            {
                double nearest = double.MaxValue;
                foreach (weatherStation station in stations)
                {
                    // Longitude degrees shrink with latitude, so they are scaled by its cosine.
                    double dx = (station.lon - basin.lon) * Math.Cos(basin.lat * Math.PI / 180);
                    double dy = station.lat - basin.lat;
                    double distance = dx * dx + dy * dy;
                    if (distance < nearest)
                    {
                        nearest = distance;
                        basin.station = station;
                    }
                }
            }
            globals.weatherStations = stations.FindAll(station => subbasins.Exists(basin => basin.station == station));
        }
    }

    /// <summary>
    /// A subbasin: its number, the latitude and longitude of its centre, its HRUs and its weather station.
    /// </summary>
    public class subbasin
    {
        public int number;
        public double lat;
        public double lon;
        public List<hru> hrus = new List<hru>();
        public weatherStation station;
    }

    /// <summary>
    /// An HRU: landuse code, soil, slope band and area in hectares.
    /// </summary>
    public class hru
    {
        public string landuse;
        public string soil;
        public int slope;
        public double area;
    }

    /// <summary>
    /// A weather station of the weather database.
    /// </summary>
    public class weatherStation
    {
        public int id;
        public string name;
        public double lat;
        public double lon;
        public double elevation;
    }
}
