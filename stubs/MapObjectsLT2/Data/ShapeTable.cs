// Stand-in for the map component's data side: a shapefile (.shp/.shx/.dbf) read into memory
// through NetTopologySuite.IO.Esri.Shapefile, with the feature list the map draws from.
using System;
using System.Collections.Generic;
using System.Globalization;
using NetTopologySuite.Geometries;
using NetTopologySuite.IO.Esri;

namespace MapObjectsLT2
{
    internal sealed class ShapeField
    {
        public string Name;
        public FieldTypeConstants Type;
        public short Length, Scale;
    }

    /// <summary>One record of a shapefile: FeatureID, geometry and attribute values.</summary>
    internal sealed class ShapeFeature
    {
        public ShapeTable Table;
        public int Id;              // FeatureID, 0-based record number
        public Geometry Geometry;   // as read; points, multi line strings or multi polygons
        public object[] Values;     // in Table.Fields order; null where the record has none

        /// <summary>Attribute by field name (any case), "FeatureID" included; null when unknown.</summary>
        public object Value(string field)
        {
            if (string.Equals(field, "FeatureID", StringComparison.OrdinalIgnoreCase)) return Id;
            int i = Table.FieldIndex(field);
            return i < 0 ? null : Values[i];
        }

        public string ValueAsString(string field) { return ShapeTable.AsString(Value(field)); }

        /// <summary>Vertex lists for drawing: each point, each line path, each polygon ring (shells and holes).</summary>
        public List<Coordinate[]> Parts()
        {
            var parts = new List<Coordinate[]>();
            for (int g = 0; g < Geometry.NumGeometries; g++)
            {
                var part = Geometry.GetGeometryN(g);
                var poly = part as NetTopologySuite.Geometries.Polygon;
                if (poly == null) { parts.Add(part.Coordinates); continue; }
                parts.Add(poly.Shell.Coordinates);
                foreach (var hole in poly.Holes) parts.Add(hole.Coordinates);
            }
            return parts;
        }
    }

    internal sealed class ShapeTable
    {
        public string Path;
        public ShapeTypeConstants ShapeType;
        public Envelope Extent;
        public readonly List<ShapeField> Fields = new List<ShapeField>();
        public readonly List<ShapeFeature> Features = new List<ShapeFeature>();

        public static ShapeTable Load(string path)
        {
            var t = new ShapeTable { Path = path };
            using (var reader = Shapefile.OpenRead(path))
            {
                t.ShapeType = MapShapeType(reader.ShapeType);
                t.Extent = reader.BoundingBox;
                foreach (var f in reader.Fields)
                    t.Fields.Add(new ShapeField { Name = f.Name, Type = MapFieldType(f), Length = (short)f.Length, Scale = (short)f.NumericScale });
                bool deleted;
                while (reader.Read(out deleted))
                {
                    if (deleted) continue;
                    t.Features.Add(new ShapeFeature { Table = t, Id = t.Features.Count, Geometry = reader.Geometry, Values = reader.Fields.GetValues() });
                }
            }
            return t;
        }

        public int FieldIndex(string name)
        {
            for (int i = 0; i < Fields.Count; i++)
                if (string.Equals(Fields[i].Name, name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }

        static ShapeTypeConstants MapShapeType(ShapeType t)
        {
            switch (t)
            {
                case NetTopologySuite.IO.Esri.ShapeType.Point: case NetTopologySuite.IO.Esri.ShapeType.PointM: case NetTopologySuite.IO.Esri.ShapeType.PointZM:
                    return ShapeTypeConstants.moShapeTypePoint;
                case NetTopologySuite.IO.Esri.ShapeType.MultiPoint: case NetTopologySuite.IO.Esri.ShapeType.MultiPointM: case NetTopologySuite.IO.Esri.ShapeType.MultiPointZM:
                    return ShapeTypeConstants.moShapeTypeMultipoint;
                case NetTopologySuite.IO.Esri.ShapeType.PolyLine: case NetTopologySuite.IO.Esri.ShapeType.PolyLineM: case NetTopologySuite.IO.Esri.ShapeType.PolyLineZM:
                    return ShapeTypeConstants.moShapeTypeLine;
                default:
                    return ShapeTypeConstants.moShapeTypePolygon;
            }
        }

        static FieldTypeConstants MapFieldType(NetTopologySuite.IO.Esri.Dbf.Fields.DbfField f)
        {
            switch (f.FieldType)
            {
                case NetTopologySuite.IO.Esri.Dbf.DbfType.Numeric:
                    return f.NumericScale == 0 ? FieldTypeConstants.moLong : FieldTypeConstants.moDouble;
                case NetTopologySuite.IO.Esri.Dbf.DbfType.Float: return FieldTypeConstants.moDouble;
                case NetTopologySuite.IO.Esri.Dbf.DbfType.Date: return FieldTypeConstants.moDate;
                case NetTopologySuite.IO.Esri.Dbf.DbfType.Logical: return FieldTypeConstants.moBoolean;
                default: return FieldTypeConstants.moString;
            }
        }

        /// <summary>Text of a value as the records give it: invariant numbers, "" for none.</summary>
        public static string AsString(object v)
        {
            if (v == null) return "";
            if (v is DateTime) return ((DateTime)v).ToString("d", CultureInfo.InvariantCulture);
            return Convert.ToString(v, CultureInfo.InvariantCulture);
        }
    }
}
