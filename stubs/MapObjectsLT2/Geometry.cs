// Stand-in for MapObjects LT 2 geometry (Point, Points, Parts, Line, Polygon, Rectangle, Ellipse):
// plain managed shapes in map units with planar measures, written from how the program and the map/data stand-ins use them.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;

namespace MapObjectsLT2
{
    public partial class PointClass
    {
        public virtual double X { get; set; }
        public virtual double Y { get; set; }
        public virtual double Z { get; internal set; }
        public virtual double Measure { get; internal set; }
        public virtual Rectangle Extent { get { return new RectangleClass { Left = X, Right = X, Top = Y, Bottom = Y }; } }
        public virtual ShapeTypeConstants ShapeType { get { return ShapeTypeConstants.moShapeTypePoint; } }
        public virtual double DistanceTo(object shape) { return Geo.Distance(this, shape); }
        public virtual Points GetCrossings(object shape) { return Geo.Crossings(this, shape); }
    }

    public partial class PointsClass
    {
        internal List<Point> List = new List<Point>();
        internal void Add(Point p) { List.Add(p); }
        public virtual Point Item(object Item) { return List[Convert.ToInt32(Item)]; }
        public virtual Point _Item(object Item) { return this.Item(Item); }
        public virtual int Count { get { return List.Count; } }
        public virtual void Reverse() { List.Reverse(); }
        public virtual void Offset(double deltaX, double deltaY) { foreach (var p in List) { p.X += deltaX; p.Y += deltaY; } }
        public virtual double DistanceTo(object shape) { return Geo.Distance(this, shape); }
        public virtual Points GetCrossings(object shape) { return Geo.Crossings(this, shape); }
    }

    public partial class PartsClass
    {
        internal List<Points> List = new List<Points>();
        internal void Add(Points p) { List.Add(p); }
        public virtual object Item(object Item) { return List[Convert.ToInt32(Item)]; }
        public virtual object _Item(object Item) { return this.Item(Item); }
        public virtual int Count { get { return List.Count; } }
        internal IEnumerable<Point> AllPoints { get { return List.SelectMany(p => ((PointsClass)p).List); } }
    }

    public partial class LineClass
    {
        public virtual Parts Parts { get; set; } = new PartsClass();
        public virtual double Length { get { return Geo.Segments(this).Sum(s => Math.Sqrt((s[2] - s[0]) * (s[2] - s[0]) + (s[3] - s[1]) * (s[3] - s[1]))); } }
        public virtual Rectangle Extent { get { return Geo.Bounds(((PartsClass)Parts).AllPoints); } }
        public virtual ShapeTypeConstants ShapeType { get { return ShapeTypeConstants.moShapeTypeLine; } }
        public virtual void Offset(double deltaX, double deltaY) { foreach (var p in ((PartsClass)Parts).List) p.Offset(deltaX, deltaY); }
        public virtual double DistanceTo(object shape) { return Geo.Distance(this, shape); }
        public virtual Points GetCrossings(object shape) { return Geo.Crossings(this, shape); }
    }

    public partial class PolygonClass
    {
        public virtual Parts Parts { get; internal set; } = new PartsClass();
        public virtual Rectangle Extent { get { return Geo.Bounds(((PartsClass)Parts).AllPoints); } }
        public virtual ShapeTypeConstants ShapeType { get { return ShapeTypeConstants.moShapeTypePolygon; } }
        public virtual bool IsPointIn(Point Point) { return Geo.Inside(this, Point.X, Point.Y); }
        public virtual void Offset(double deltaX, double deltaY) { foreach (var p in ((PartsClass)Parts).List) p.Offset(deltaX, deltaY); }
        public virtual double DistanceTo(object shape) { return Geo.Distance(this, shape); }
        public virtual Points GetCrossings(object shape) { return Geo.Crossings(this, shape); }
    }

    public partial class RectangleClass
    {
        public virtual double Left { get; set; }
        public virtual double Right { get; set; }
        public virtual double Top { get; set; }
        public virtual double Bottom { get; set; }
        public virtual double Width { get { return Right - Left; } }
        public virtual double Height { get { return Top - Bottom; } }
        public virtual Point Center { get { return new PointClass { X = (Left + Right) / 2, Y = (Top + Bottom) / 2 }; } }
        public virtual void ScaleRectangle(double scaleFactor)
        {
            double cx = (Left + Right) / 2, cy = (Top + Bottom) / 2, w = Width * scaleFactor / 2, h = Height * scaleFactor / 2;
            Left = cx - w; Right = cx + w; Bottom = cy - h; Top = cy + h;
        }
        public virtual void Offset(double deltaX, double deltaY) { Left += deltaX; Right += deltaX; Top += deltaY; Bottom += deltaY; }
        public virtual void Inset(double deltaX, double deltaY) { Left += deltaX; Right -= deltaX; Top -= deltaY; Bottom += deltaY; }
        public virtual bool IsPointIn(Point Point) { return Geo.Inside(this, Point.X, Point.Y); }
        public virtual bool Intersects(Rectangle Rectangle)
        {
            return Math.Min(Left, Right) <= Math.Max(Rectangle.Left, Rectangle.Right) && Math.Min(Rectangle.Left, Rectangle.Right) <= Math.Max(Left, Right)
                && Math.Min(Top, Bottom) <= Math.Max(Rectangle.Top, Rectangle.Bottom) && Math.Min(Rectangle.Top, Rectangle.Bottom) <= Math.Max(Top, Bottom);
        }
        public virtual double DistanceTo(object shape) { return Geo.Distance(this, shape); }
        public virtual Points GetCrossings(object shape) { return Geo.Crossings(this, shape); }
    }

    public partial class EllipseClass
    {
        public virtual double Left { get; set; }
        public virtual double Right { get; set; }
        public virtual double Top { get; set; }
        public virtual double Bottom { get; set; }
        public virtual double Height { get { return Top - Bottom; } }
        public virtual Rectangle Extent { get { return new RectangleClass { Left = Left, Right = Right, Top = Top, Bottom = Bottom }; } }
        public virtual bool IsPointIn(Point Point) { return Geo.Inside(this, Point.X, Point.Y); }
        public virtual void Offset(double deltaX, double deltaY) { Left += deltaX; Right += deltaX; Top += deltaY; Bottom += deltaY; }
        public virtual void Inset(double deltaX, double deltaY) { Left += deltaX; Right -= deltaX; Top -= deltaY; Bottom += deltaY; }
    }

    /// <summary>Planar geometry shared by the shapes, the data side (SearchByDistance) and the map.</summary>
    internal static class Geo
    {
        internal static RectangleClass Bounds(IEnumerable<Point> pts)
        {
            var l = pts.ToList();
            if (l.Count == 0) return new RectangleClass();
            return new RectangleClass { Left = l.Min(p => p.X), Right = l.Max(p => p.X), Bottom = l.Min(p => p.Y), Top = l.Max(p => p.Y) };
        }

        // The outline of a shape as segments {x1, y1, x2, y2}; a point is a segment of length 0.
        internal static List<double[]> Segments(object shape)
        {
            var segs = new List<double[]>();
            Action<IList<Point>, bool> add = (pts, closed) =>
            {
                if (pts.Count == 1) segs.Add(new[] { pts[0].X, pts[0].Y, pts[0].X, pts[0].Y });
                for (int i = 0; i + 1 < pts.Count; i++) segs.Add(new[] { pts[i].X, pts[i].Y, pts[i + 1].X, pts[i + 1].Y });
                if (closed && pts.Count > 2) segs.Add(new[] { pts[pts.Count - 1].X, pts[pts.Count - 1].Y, pts[0].X, pts[0].Y });
            };
            if (shape is Point) add(new[] { (Point)shape }, false);
            else if (shape is PointsClass) add(((PointsClass)shape).List, false);
            else if (shape is LineClass) foreach (PointsClass p in ((PartsClass)((LineClass)shape).Parts).List) add(p.List, false);
            else if (shape is PolygonClass) foreach (PointsClass p in ((PartsClass)((PolygonClass)shape).Parts).List) add(p.List, true);
            else if (shape is Rectangle)
            {
                var r = (Rectangle)shape;
                add(new Point[] { new PointClass { X = r.Left, Y = r.Bottom }, new PointClass { X = r.Right, Y = r.Bottom }, new PointClass { X = r.Right, Y = r.Top }, new PointClass { X = r.Left, Y = r.Top } }, true);
            }
            else if (shape is EllipseClass)
            {
                var e = (EllipseClass)shape;
                double cx = (e.Left + e.Right) / 2, cy = (e.Top + e.Bottom) / 2, a = (e.Right - e.Left) / 2, b = (e.Top - e.Bottom) / 2;
                add(Enumerable.Range(0, 64).Select(i => (Point)new PointClass { X = cx + a * Math.Cos(i * Math.PI / 32), Y = cy + b * Math.Sin(i * Math.PI / 32) }).ToList(), true);
            }
            return segs;
        }

        internal static bool Inside(object area, double x, double y)
        {
            if (area is Rectangle)
            {
                var r = (Rectangle)area;
                return x >= Math.Min(r.Left, r.Right) && x <= Math.Max(r.Left, r.Right) && y >= Math.Min(r.Top, r.Bottom) && y <= Math.Max(r.Top, r.Bottom);
            }
            if (area is EllipseClass)
            {
                var e = (EllipseClass)area;
                double a = (e.Right - e.Left) / 2, b = (e.Top - e.Bottom) / 2;
                if (a == 0 || b == 0) return false;
                double dx = (x - (e.Left + e.Right) / 2) / a, dy = (y - (e.Top + e.Bottom) / 2) / b;
                return dx * dx + dy * dy <= 1;
            }
            if (!(area is PolygonClass)) return false;
            bool inside = false;   // even-odd rule over all rings, so holes are outside
            foreach (var s in Segments(area))
                if ((s[1] > y) != (s[3] > y) && x < s[0] + (y - s[1]) * (s[2] - s[0]) / (s[3] - s[1])) inside = !inside;
            return inside;
        }

        internal static double Distance(object a, object b)
        {
            var sa = Segments(a); var sb = Segments(b);
            if (sa.Count == 0 || sb.Count == 0) return double.MaxValue;
            if (Inside(a, sb[0][0], sb[0][1]) || Inside(b, sa[0][0], sa[0][1])) return 0;
            double best = double.MaxValue;
            foreach (var p in sa)
                foreach (var q in sb)
                {
                    if (Cross(p, q) != null) return 0;
                    best = Math.Min(best, Math.Min(Math.Min(PointSeg(p[0], p[1], q), PointSeg(p[2], p[3], q)), Math.Min(PointSeg(q[0], q[1], p), PointSeg(q[2], q[3], p))));
                }
            return best;
        }

        internal static Points Crossings(object a, object b)
        {
            var result = new PointsClass();
            foreach (var p in Segments(a))
                foreach (var q in Segments(b))
                {
                    var c = Cross(p, q);
                    if (c != null && !result.List.Any(r => r.X == c.X && r.Y == c.Y)) result.Add(c);
                }
            return result;
        }

        static double PointSeg(double x, double y, double[] s)
        {
            double dx = s[2] - s[0], dy = s[3] - s[1], len = dx * dx + dy * dy;
            double t = len == 0 ? 0 : Math.Max(0, Math.Min(1, ((x - s[0]) * dx + (y - s[1]) * dy) / len));
            double px = s[0] + t * dx - x, py = s[1] + t * dy - y;
            return Math.Sqrt(px * px + py * py);
        }

        // Where two segments meet (proper or touching, non-parallel), else null.
        static Point Cross(double[] p, double[] q)
        {
            double rx = p[2] - p[0], ry = p[3] - p[1], sx = q[2] - q[0], sy = q[3] - q[1];
            double d = rx * sy - ry * sx;
            if (d == 0) return null;
            double t = ((q[0] - p[0]) * sy - (q[1] - p[1]) * sx) / d, u = ((q[0] - p[0]) * ry - (q[1] - p[1]) * rx) / d;
            if (t < 0 || t > 1 || u < 0 || u > 1) return null;
            return new PointClass { X = p[0] + t * rx, Y = p[1] + t * ry };
        }
    }
}
