// Stand-in for the map library's shapefile classes: point shapefiles with attribute fields, and no
// more. NetTopologySuite.IO.Esri.Shapefile writes the .shp, .shx and .dbf files.
using System;
using NetTopologySuite.Geometries;
using NetTopologySuite.IO.Esri;
using NetTopologySuite.IO.Esri.Shapefiles.Writers;

namespace MapWinGIS
{
    public class Shapefile
    {
        private readonly ShapefileWriterOptions options = new ShapefileWriterOptions(ShapeType.Point);
        private ShapefileWriter writer;

        /// <summary>Adds an attribute field; fields are added before CreateNew.</summary>
        public void AddField(string name, Type type)
        {
            options.AddField(name, type);
        }

        /// <summary>Starts the point shapefile file, with its .shx and .dbf beside it.</summary>
        public void CreateNew(string file)
        {
            writer = NetTopologySuite.IO.Esri.Shapefile.OpenWrite(file, options);
        }

        /// <summary>Writes a point with its field values, in the order the fields were added.</summary>
        public void AddPoint(double x, double y, params object[] values)
        {
            writer.Geometry = new Point(x, y);
            for (int i = 0; i < values.Length; i++) writer.Fields[i].Value = values[i];
            writer.Write();
        }

        public void Close()
        {
            writer.Dispose();
        }
    }
}
