// Stand-in for the map component's data side: turns shapefile geometry (NetTopologySuite) into the
// component's Point/Points/Line/Polygon/Rectangle objects, and those objects back for searches.
using System;
using System.Collections.Generic;
using System.Linq;
using NetTopologySuite.Geometries;
using NetTopologySuite.Utilities;

namespace MapObjectsLT2
{
    internal static class ShapeConvert
    {
        static readonly GeometryFactory Factory = new GeometryFactory();

        public static RectangleClass ToRectangle(Envelope e)
        {
            return new RectangleClass { Left = e.MinX, Right = e.MaxX, Bottom = e.MinY, Top = e.MaxY };
        }

        /// <summary>The feature's geometry as the Shape field gives it: Point, Points, Line or Polygon.</summary>
        public static object ToShape(ShapeFeature f)
        {
            var parts = f.Parts();
            switch (f.Table.ShapeType)
            {
                case ShapeTypeConstants.moShapeTypePoint:
                    return parts.Count == 0 ? null : ToPoint(parts[0][0]);
                case ShapeTypeConstants.moShapeTypeMultipoint:
                    return ToPoints(parts.SelectMany(p => p));
                case ShapeTypeConstants.moShapeTypeLine:
                    var line = new LineClass();
                    foreach (var part in parts) ((PartsClass)line.Parts).Add(ToPoints(part));
                    return line;
                default:
                    var polygon = new PolygonClass();
                    foreach (var part in parts) ((PartsClass)polygon.Parts).Add(ToPoints(part));
                    return polygon;
            }
        }

        static PointClass ToPoint(Coordinate c)
        {
            return new PointClass { X = c.X, Y = c.Y, Z = double.IsNaN(c.Z) ? 0 : c.Z, Measure = double.IsNaN(c.M) ? 0 : c.M };
        }

        static PointsClass ToPoints(IEnumerable<Coordinate> coordinates)
        {
            var points = new PointsClass();
            foreach (var c in coordinates) points.Add(ToPoint(c));
            return points;
        }

        /// <summary>A Point, Points, Line, Polygon, Rectangle or Ellipse as geometry for a search.</summary>
        public static Geometry ToGeometry(object shape)
        {
            var point = shape as IMoPoint;
            if (point != null) return Factory.CreatePoint(new Coordinate(point.X, point.Y));
            var points = shape as IMoPoints;
            if (points != null) return Factory.CreateMultiPointFromCoords(Coordinates(points));
            var rect = shape as IMoRectangle;
            if (rect != null) return Factory.ToGeometry(new Envelope(rect.Left, rect.Right, rect.Bottom, rect.Top));
            var ellipse = shape as IMoEllipse;
            if (ellipse != null)
                return new GeometricShapeFactory(Factory) { Envelope = new Envelope(ellipse.Left, ellipse.Right, ellipse.Bottom, ellipse.Top) }.CreateEllipse();
            var line = shape as IMoLine;
            if (line != null) return Factory.CreateMultiLineString(Parts(line.Parts).Select(p => Factory.CreateLineString(p)).ToArray());
            var polygon = shape as IMoPolygon;
            if (polygon != null)
                // Rings combine even-odd, so a ring inside another makes a hole.
                return Parts(polygon.Parts).Select(p => (Geometry)Factory.CreatePolygon(p[0].Equals2D(p[p.Length - 1]) ? p : p.Concat(new[] { p[0] }).ToArray()))
                    .Aggregate((a, b) => a.SymmetricDifference(b));
            throw new ArgumentException("Not a shape: " + shape);
        }

        static IEnumerable<Coordinate[]> Parts(IMoParts parts)
        {
            for (int i = 0; i < parts.Count; i++) yield return Coordinates((IMoPoints)parts.Item(i));
        }

        static Coordinate[] Coordinates(IMoPoints points)
        {
            var list = new Coordinate[points.Count];
            for (int i = 0; i < list.Length; i++) { var p = points.Item(i); list[i] = new Coordinate(p.X, p.Y); }
            return list;
        }
    }
}
