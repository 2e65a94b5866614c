// Stand-in for the map component's map control, its drawing: every layer from the bottom up with its symbol or
// its renderer's symbol per feature, labels, dots and images, in plain GDI+, raising BeforeLayerDraw and
// AfterLayerDraw around each layer; DrawShape and DrawText draw on the picture being made.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Globalization;
using System.Linq;
using NetTopologySuite.Geometries;

namespace MapObjectsLT2
{
    public partial class MapClass
    {
        private Graphics surface;   // where a redraw (or DrawShape/DrawText) draws now
        private View view;          // and its map-to-pixel view

        private void Render(Graphics g, Size size, bool background)
        {
            surface = g;
            view = ViewFor(size);
            try
            {
                if (background) g.Clear(BackColor);
                for (int i = layers.Count - 1; i >= 0; i--)
                {
                    // Both layer events get 0 in place of the device-context handle that the
                    // control passes, so a handler can't draw through it here.
                    foreach (_DMapEvents s in Sinks) s.BeforeLayerDraw((short)i, 0);
                    if (i >= layers.Count) continue;
                    try { DrawLayer(layers.Item((short)i)); }
                    catch (Exception) { foreach (_DMapEvents s in Sinks) s.DrawError((short)i); }
                    foreach (_DMapEvents s in Sinks) s.AfterLayerDraw((short)i, false, 0);
                }
            }
            finally { surface = null; }
        }

        public virtual void DrawShape(object shape, Symbol Symbol) { OnSurface(() => DrawGeometry(shape, Symbol)); }

        public virtual void DrawText(string text, object shape, TextSymbol Symbol)
        {
            IMoPoint p = shape as IMoPoint;
            if (p != null) OnSurface(() => DrawLabel(text, ToScreen(view, p.X, p.Y), Symbol, Symbol.HorizontalAlignment, Symbol.VerticalAlignment, null));
        }

        // Outside a redraw, shapes go on the picture on screen until the next redraw.
        private void OnSurface(Action draw)
        {
            if (surface != null) { draw(); return; }
            if (picture == null) return;
            using (Graphics g = Graphics.FromImage(picture))
            {
                surface = g;
                view = ViewFor(picture.Size);
                try { draw(); } finally { surface = null; }
            }
            Invalidate();
        }

        private void DrawLayer(object layer)
        {
            ImageLayerClass image = layer as ImageLayerClass;
            if (image != null && image.Visible && image.Data != null) DrawImage(image);
            MapLayerClass shapes = layer as MapLayerClass;
            if (shapes != null && shapes.Visible && shapes.Data != null) DrawFeatures(shapes, shapes.Renderer);
        }

        private void DrawImage(ImageLayerClass layer)
        {
            Envelope e = layer.Data.Extent;
            PointF a = ToScreen(view, e.MinX, e.MaxY), b = ToScreen(view, e.MaxX, e.MinY);
            Bitmap bmp = layer.Data.Image;
            using (ImageAttributes attributes = new ImageAttributes())
            {
                if (layer.Transparent) attributes.SetColorKey(Ole(layer.TransparentColor), Ole(layer.TransparentColor));
                surface.DrawImage(bmp, new[] { a, new PointF(b.X, a.Y), new PointF(a.X, b.Y) },
                    new RectangleF(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel, attributes);
            }
        }

        private void DrawFeatures(MapLayerClass layer, object renderer)
        {
            IMoGroupRenderer group = renderer as IMoGroupRenderer;
            IMoLabelRenderer labels = renderer as IMoLabelRenderer;
            IMoLabelPlacer placer = renderer as IMoLabelPlacer;
            IMoDotDensityRenderer dots = renderer as IMoDotDensityRenderer;
            if (group != null)
                for (short i = 0; i < group.Count; i++) DrawFeatures(layer, group.Renderer[i]);
            else if (labels != null || placer != null)
            {
                if (labels != null ? labels.DrawBackground : placer.DrawBackground) DrawFeatures(layer, null);
                DrawLabels(layer, labels, placer);
            }
            else if (dots != null)
            {
                if (dots.DrawBackground) DrawFeatures(layer, null);
                DrawDots(layer, dots);
            }
            else
                foreach (ShapeFeature f in layer.Data.Features)
                {
                    Symbol s = SymbolFor(layer, renderer, f);
                    if (s != null) DrawParts(f.Parts(), layer.Data.ShapeType, s);
                }
        }

        private static Symbol SymbolFor(MapLayerClass layer, object renderer, ShapeFeature f)
        {
            IMoValueMapRenderer values = renderer as IMoValueMapRenderer;
            IMoClassBreaksRenderer breaks = renderer as IMoClassBreaksRenderer;
            if (values != null)
            {
                string key = f.ValueAsString(values.Field);
                for (short i = 0; i < values.ValueCount; i++) if (values.Value[i] == key) return values.Symbol[i];
                return values.UseDefault ? values.DefaultSymbol : null;
            }
            if (breaks != null)
            {
                object v = f.Value(breaks.Field);
                if (v == null || v is DBNull) return null;
                short i = 0;
                while (i < breaks.BreakCount && (SearchQuery.Compare(v, breaks.Break[i]) ?? 0) > 0) i++;
                return breaks.Symbol[i];
            }
            return layer.Symbol;
        }

        private void DrawLabels(MapLayerClass layer, IMoLabelRenderer labels, IMoLabelPlacer placer)
        {
            HashSet<string> drawn = new HashSet<string>();
            bool points = layer.Data.ShapeType == ShapeTypeConstants.moShapeTypePoint || layer.Data.ShapeType == ShapeTypeConstants.moShapeTypeMultipoint;
            foreach (ShapeFeature f in layer.Data.Features)
            {
                if (f.Geometry == null || f.Geometry.IsEmpty) continue;
                string text = f.ValueAsString(labels != null ? labels.Field : placer.Field);
                // A label renderer always labels with its first text symbol here, while the
                // control's renderer can choose among several symbols.
                TextSymbol symbol = labels != null ? labels.Symbol[0] : PlacerSymbol(placer, f);
                if (symbol == null || string.IsNullOrEmpty(text)) continue;
                if (!(labels != null ? labels.AllowDuplicates : placer.AllowDuplicates) && !drawn.Add(text)) continue;
                // Each label goes at its feature's interior point with no test against labels
                // already drawn, so a label placer's labels can overlap here, unlike the control's
                // placer, which avoids such conflicts.
                Coordinate c = f.Geometry.InteriorPoint.Coordinate;
                if (labels != null)
                    DrawLabel(text, ToScreen(view, c.X, c.Y), symbol, symbol.HorizontalAlignment, symbol.VerticalAlignment, null);
                else
                    DrawLabel(text, ToScreen(view, c.X, c.Y), symbol, AlignmentConstants.moAlignCenter,
                        !points || placer.PlaceOn ? AlignmentConstants.moAlignCenter : placer.PlaceAbove ? AlignmentConstants.moAlignBottom : AlignmentConstants.moAlignTop,
                        placer.MaskLabels ? (Color?)Ole(placer.MaskColor) : null);
            }
        }

        private static TextSymbol PlacerSymbol(IMoLabelPlacer placer, ShapeFeature f)
        {
            if (string.IsNullOrEmpty(placer.ValueField)) return placer.DefaultSymbol;
            string key = f.ValueAsString(placer.ValueField);
            for (short i = 0; i < placer.ValueCount; i++) if (placer.Value[i] == key) return placer.Symbol[i];
            return placer.UseDefault ? placer.DefaultSymbol : null;
        }

        private void DrawDots(MapLayerClass layer, IMoDotDensityRenderer dots)
        {
            Random random = new Random(0);
            int size = Math.Max(1, (int)dots.DotSize);
            using (SolidBrush brush = new SolidBrush(Ole(dots.DotColor)))
                foreach (ShapeFeature f in layer.Data.Features)
                {
                    double value;
                    if (dots.DotValue <= 0 || !double.TryParse(f.ValueAsString(dots.Field), NumberStyles.Float, CultureInfo.InvariantCulture, out value)) continue;
                    using (GraphicsPath path = PathOf(f.Parts()))
                    {
                        RectangleF b = path.GetBounds();
                        int n = (int)(value / dots.DotValue);
                        for (int k = 0, tries = 0; k < n && tries < n * 20; tries++)
                        {
                            float x = b.X + (float)random.NextDouble() * b.Width, y = b.Y + (float)random.NextDouble() * b.Height;
                            if (!path.IsVisible(x, y)) continue;
                            surface.FillRectangle(brush, x - size / 2f, y - size / 2f, size, size);
                            k++;
                        }
                    }
                }
        }

        // ---- shapes ----

        private void DrawGeometry(object shape, Symbol s)
        {
            RecordsetClass records = shape as RecordsetClass;
            IMoPoint point = shape as IMoPoint;
            IMoRectangle rect = shape as IMoRectangle;
            IMoEllipse ellipse = shape as IMoEllipse;
            if (records != null)
                foreach (ShapeFeature f in records.Rows) DrawParts(f.Parts(), f.Table.ShapeType, s);
            else if (point != null) DrawMarker(ToScreen(view, point.X, point.Y), s);
            else if (shape is PointsClass) foreach (Point p in ((PointsClass)shape).List) DrawMarker(ToScreen(view, p.X, p.Y), s);
            else if (shape is LineClass) DrawParts(PartsOf(((LineClass)shape).Parts), ShapeTypeConstants.moShapeTypeLine, s);
            else if (shape is PolygonClass) DrawParts(PartsOf(((PolygonClass)shape).Parts), ShapeTypeConstants.moShapeTypePolygon, s);
            else if (rect != null || ellipse != null)
            {
                PointF a = rect != null ? ToScreen(view, rect.Left, rect.Top) : ToScreen(view, ellipse.Left, ellipse.Top);
                PointF b = rect != null ? ToScreen(view, rect.Right, rect.Bottom) : ToScreen(view, ellipse.Right, ellipse.Bottom);
                RectangleF r = RectangleF.FromLTRB(Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y));
                using (GraphicsPath path = new GraphicsPath())
                {
                    if (rect != null) path.AddRectangle(r); else path.AddEllipse(r);
                    Fill(path, s);
                }
            }
        }

        private static List<Coordinate[]> PartsOf(Parts parts)
        {
            return ((PartsClass)parts).List.Select(p => ((PointsClass)p).List.Select(q => new Coordinate(q.X, q.Y)).ToArray()).ToList();
        }

        private PointF[] Screen(Coordinate[] part) { return part.Select(c => ToScreen(view, c.X, c.Y)).ToArray(); }

        private GraphicsPath PathOf(List<Coordinate[]> parts)
        {
            GraphicsPath path = new GraphicsPath(FillMode.Alternate);
            foreach (Coordinate[] part in parts) if (part.Length > 2) path.AddPolygon(Screen(part));
            return path;
        }

        private void DrawParts(List<Coordinate[]> parts, ShapeTypeConstants type, Symbol s)
        {
            if (type == ShapeTypeConstants.moShapeTypePolygon)
                using (GraphicsPath path = PathOf(parts)) Fill(path, s);
            else if (type == ShapeTypeConstants.moShapeTypeLine)
                using (Pen pen = new Pen(Ole(s.Color), Math.Max(1, (int)s.Size)) { DashStyle = (DashStyle)Math.Min(Math.Max((int)s.Style, 0), 4) })
                    foreach (Coordinate[] part in parts) { if (part.Length > 1) surface.DrawLines(pen, Screen(part)); }
            else
                foreach (Coordinate[] part in parts) foreach (Coordinate c in part) DrawMarker(ToScreen(view, c.X, c.Y), s);
        }

        private static readonly HatchStyle[] hatches = { HatchStyle.Horizontal, HatchStyle.Vertical, HatchStyle.BackwardDiagonal,
            HatchStyle.ForwardDiagonal, HatchStyle.Cross, HatchStyle.DiagonalCross, HatchStyle.Percent25, HatchStyle.Percent50, HatchStyle.Percent75 };

        private void Fill(GraphicsPath path, Symbol s)
        {
            int style = s.Style;
            if (style == (int)FillStyleConstants.moSolidFill)
                using (Brush brush = new SolidBrush(Ole(s.Color))) surface.FillPath(brush, path);
            else if (style >= 2 && style - 2 < hatches.Length)
                using (Brush brush = new HatchBrush(hatches[style - 2], Ole(s.Color), Color.Transparent)) surface.FillPath(brush, path);
            if (s.Outline)
                using (Pen pen = new Pen(Ole(s.OutlineColor))) surface.DrawPath(pen, path);
        }

        private void DrawMarker(PointF p, Symbol s)
        {
            float size = Math.Max(1, (int)s.Size), h = size / 2;
            using (Brush brush = new SolidBrush(Ole(s.Color)))
            using (Pen outline = new Pen(Ole(s.OutlineColor)))
            using (Pen pen = new Pen(Ole(s.Color)))
                switch ((MarkerStyleConstants)s.Style)
                {
                    case MarkerStyleConstants.moSquareMarker:
                        surface.FillRectangle(brush, p.X - h, p.Y - h, size, size);
                        if (s.Outline) surface.DrawRectangle(outline, p.X - h, p.Y - h, size, size);
                        break;
                    case MarkerStyleConstants.moTriangleMarker:
                        PointF[] t = { new PointF(p.X, p.Y - h), new PointF(p.X + h, p.Y + h), new PointF(p.X - h, p.Y + h) };
                        surface.FillPolygon(brush, t);
                        if (s.Outline) surface.DrawPolygon(outline, t);
                        break;
                    case MarkerStyleConstants.moCrossMarker:
                        surface.DrawLine(pen, p.X - h, p.Y, p.X + h, p.Y);
                        surface.DrawLine(pen, p.X, p.Y - h, p.X, p.Y + h);
                        break;
                    case MarkerStyleConstants.moTrueTypeMarker:
                        using (Font font = new Font(s.Font.Name, size, Style(s.Font), GraphicsUnit.Pixel))
                        using (StringFormat format = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                        {
                            GraphicsState state = surface.Save();
                            surface.TranslateTransform(p.X, p.Y);
                            surface.RotateTransform(-(float)s.Rotation);
                            surface.DrawString(((char)s.CharacterIndex).ToString(), font, brush, 0, 0, format);
                            surface.Restore(state);
                        }
                        break;
                    default:
                        surface.FillEllipse(brush, p.X - h, p.Y - h, size, size);
                        if (s.Outline) surface.DrawEllipse(outline, p.X - h, p.Y - h, size, size);
                        break;
                }
        }

        // ---- text ----

        private void DrawLabel(string text, PointF p, TextSymbol s, AlignmentConstants horizontal, AlignmentConstants vertical, Color? mask)
        {
            stdole.StdFont f = s.Font;
            using (Font font = s.Height > 0 ? new Font(f.Name, (float)Math.Max(1, s.Height / view.Scale), Style(f), GraphicsUnit.Pixel) : new Font(f.Name, (float)f.Size, Style(f)))
            using (Brush brush = new SolidBrush(Ole(s.Color)))
            using (StringFormat format = new StringFormat())
            {
                format.Alignment = horizontal == AlignmentConstants.moAlignLeft ? StringAlignment.Near : horizontal == AlignmentConstants.moAlignRight ? StringAlignment.Far : StringAlignment.Center;
                format.LineAlignment = vertical == AlignmentConstants.moAlignTop ? StringAlignment.Near : vertical == AlignmentConstants.moAlignCenter ? StringAlignment.Center : StringAlignment.Far;
                GraphicsState state = surface.Save();
                surface.TranslateTransform(p.X, p.Y);
                surface.RotateTransform(-(float)s.Rotation);
                if (mask.HasValue)
                    using (Brush halo = new SolidBrush(mask.Value))
                        foreach (PointF d in new[] { new PointF(-1, 0), new PointF(1, 0), new PointF(0, -1), new PointF(0, 1) })
                            surface.DrawString(text, font, halo, d.X, d.Y, format);
                surface.DrawString(text, font, brush, 0, 0, format);
                surface.Restore(state);
            }
        }

        private static FontStyle Style(stdole.StdFont f)
        {
            return (f.Bold ? FontStyle.Bold : 0) | (f.Italic ? FontStyle.Italic : 0) | (f.Underline ? FontStyle.Underline : 0) | (f.Strikethrough ? FontStyle.Strikeout : 0);
        }

        private static Color Ole(uint color) { return ColorTranslator.FromOle(unchecked((int)color)); }
    }
}
