// Stand-in for the map component's data side: statistics over records and the spatial
// searches (SearchByDistance, SearchShape), done with NetTopologySuite geometry.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using NetTopologySuite.Geometries;

namespace MapObjectsLT2
{
    internal sealed class FieldStatistics
    {
        public int Count;
        public double Min, Max, Mean, StdDev, Sum;

        /// <summary>Statistics of the numeric values of one field over the given records (missing values skipped).</summary>
        public FieldStatistics(IEnumerable<ShapeFeature> records, string field)
        {
            var values = new List<double>();
            foreach (var f in records)
            {
                object v = f.Value(field);
                if (v == null || v is DateTime || v is bool) continue;
                double d;
                if (!(v is string)) d = Convert.ToDouble(v, CultureInfo.InvariantCulture);
                else if (!double.TryParse((string)v, NumberStyles.Float, CultureInfo.InvariantCulture, out d)) continue;
                values.Add(d);
            }
            Count = values.Count;
            if (Count == 0) return;
            Min = values.Min(); Max = values.Max(); Sum = values.Sum(); Mean = Sum / Count;
            StdDev = Math.Sqrt(values.Sum(x => (x - Mean) * (x - Mean)) / Count);
        }
    }

    internal static class FeatureSearch
    {
        public static List<ShapeFeature> ByDistance(IEnumerable<ShapeFeature> features, Geometry shape, double distance)
        {
            return features.Where(f => !f.Geometry.IsEmpty && f.Geometry.IsWithinDistance(shape, distance)).ToList();
        }

        public static List<ShapeFeature> ByShape(IEnumerable<ShapeFeature> features, Geometry shape, SearchMethodConstants method)
        {
            return features.Where(f => !f.Geometry.IsEmpty && Matches(f.Geometry, shape, method)).ToList();
        }

        static bool Matches(Geometry g, Geometry shape, SearchMethodConstants method)
        {
            switch (method)
            {
                case SearchMethodConstants.moExtentOverlap: return g.EnvelopeInternal.Intersects(shape.EnvelopeInternal);
                case SearchMethodConstants.moContainedBy: return shape.Covers(g);
                case SearchMethodConstants.moContaining: return g.Covers(shape);
                case SearchMethodConstants.moLineCross: return Lines(g).Intersects(Lines(shape));
                case SearchMethodConstants.moPointInPolygon: return shape.Dimension == Dimension.Point ? g.Covers(shape) : shape.Covers(g);
                default: return g.Intersects(shape);
            }
        }

        static Geometry Lines(Geometry g) { return g.Dimension == Dimension.Surface ? g.Boundary : g; }
    }
}
