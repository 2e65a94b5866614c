// Stand-in for the map component's map control, its input: the control's events (to the sinks advised on its
// connection point), raised from the mouse and keyboard, and the shapes the user draws with the mouse (TrackRectangle, TrackLine, TrackCircle,
// TrackPolygon, Pan) in a modal loop; FlashShape.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
using System.Windows.Forms;

namespace MapObjectsLT2
{
    public partial class MapClass : IConnectionPointContainer, IConnectionPoint
    {
        // The event sinks advised through the connection point (what the AxMap wrapper gives).
        private readonly Dictionary<int, _DMapEvents> sinks = new Dictionary<int, _DMapEvents>();
        private int lastCookie;

        private _DMapEvents[] Sinks { get { return sinks.Values.ToArray(); } }

        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(_DMapEvents).GUID) throw new COMException("No such connection point.", unchecked((int)0x80040200));
            ppCP = this;
        }

        /// <summary>
        /// No enumerator is given here: ppEnum comes back null. The COM contract for
        /// IConnectionPointContainer asks for an enumerator of the container's connection points,
        /// so a caller that walks the points instead of asking for the event interface by its ID
        /// finds none.
        /// </summary>
        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { ppEnum = null; }
        void IConnectionPoint.GetConnectionInterface(out Guid pIID) { pIID = typeof(_DMapEvents).GUID; }
        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) { ppEnum = null; }
        /// <summary>
        /// A sink that does not implement _DMapEvents makes this cast throw InvalidCastException.
        /// COM's Advise instead reports CONNECT_E_CANNOTCONNECT for such a sink. Cookies count up
        /// from 1 and are not reused after Unadvise.
        /// </summary>
        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie) { sinks.Add(pdwCookie = ++lastCookie, (_DMapEvents)pUnkSink); }
        /// <summary>
        /// An unknown or already removed cookie is silently ignored here, because Dictionary.Remove
        /// just returns false. COM's Unadvise reports CONNECT_E_NOCONNECTION in that case.
        /// </summary>
        void IConnectionPoint.Unadvise(int dwCookie) { sinks.Remove(dwCookie); }

        private static short Button(MouseButtons b)
        {
            return (short)(((b & MouseButtons.Left) != 0 ? 1 : 0) | ((b & MouseButtons.Right) != 0 ? 2 : 0) | ((b & MouseButtons.Middle) != 0 ? 4 : 0));
        }

        private static short Shift()
        {
            Keys k = ModifierKeys;
            return (short)(((k & Keys.Shift) != 0 ? 1 : 0) | ((k & Keys.Control) != 0 ? 2 : 0) | ((k & Keys.Alt) != 0 ? 4 : 0));
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (track != null)
            {
                if (e.Clicks > 1) trackDone = true;
                else { track[track.Count - 1] = e.Location; track.Add(e.Location); }
                return;
            }
            Focus();
            foreach (_DMapEvents s in Sinks) s.MouseDown(Button(e.Button), Shift(), e.X, e.Y);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (track != null)
            {
                track[track.Count - 1] = e.Location;
                if (trackKind == TrackKind.Pan) panBy = new System.Drawing.Point(e.X - track[0].X, e.Y - track[0].Y);
                Invalidate();
                return;
            }
            foreach (_DMapEvents s in Sinks) s.MouseMove(Button(e.Button), Shift(), e.X, e.Y);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (track != null)
            {
                if (trackKind == TrackKind.Line || trackKind == TrackKind.Polygon) return;
                track[track.Count - 1] = e.Location;
                trackDone = true;
                return;
            }
            foreach (_DMapEvents s in Sinks) s.MouseUp(Button(e.Button), Shift(), e.X, e.Y);
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            if (track == null) foreach (_DMapEvents s in Sinks) s.Click();
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (track != null) trackDone = true;
            else foreach (_DMapEvents s in Sinks) s.DblClick();
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            foreach (_DMapEvents s in Sinks) s.KeyDown((short)e.KeyValue, Shift());
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            foreach (_DMapEvents s in Sinks) s.KeyPress((short)e.KeyChar);
        }

        // ---- tracking ----

        private enum TrackKind { Rectangle, Line, Circle, Polygon, Pan }

        private List<System.Drawing.Point> track;   // pixels: the points so far, the last one follows the mouse
        private TrackKind trackKind;
        private bool trackDone;
        private System.Drawing.Point panBy;         // how far the picture is dragged while panning

        // Follows the mouse from where it is until the button goes up (drags) or a double-click (lines, polygons).
        private List<System.Drawing.Point> Track(TrackKind kind)
        {
            System.Drawing.Point start = PointToClient(MousePosition);
            bool drag = kind != TrackKind.Line && kind != TrackKind.Polygon;
            track = new List<System.Drawing.Point> { start, start };
            trackKind = kind;
            trackDone = false;
            Capture = true;
            try
            {
                while (!trackDone && !IsDisposed && Visible && !(drag && MouseButtons == MouseButtons.None))
                {
                    Application.DoEvents();
                    if (!trackDone) Thread.Sleep(10);
                }
                while (MouseButtons != MouseButtons.None && !IsDisposed) { Application.DoEvents(); Thread.Sleep(10); }   // the closing click is the tracker's too
                return track;
            }
            finally
            {
                track = null;
                Capture = false;
                Invalidate();
            }
        }

        private void DrawTrack(Graphics g)
        {
            using (Pen pen = new Pen(ForeColor) { DashStyle = DashStyle.Dash })
            {
                System.Drawing.Point a = track[0], b = track[track.Count - 1];
                if (trackKind == TrackKind.Rectangle)
                    g.DrawRectangle(pen, Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(a.X - b.X), Math.Abs(a.Y - b.Y));
                else if (trackKind == TrackKind.Circle)
                {
                    float r = Distance(a, b);
                    g.DrawEllipse(pen, a.X - r, a.Y - r, 2 * r, 2 * r);
                }
                else if (trackKind == TrackKind.Line) g.DrawLines(pen, track.ToArray());
                else if (trackKind == TrackKind.Polygon) g.DrawPolygon(pen, track.ToArray());
            }
        }

        private static float Distance(System.Drawing.Point a, System.Drawing.Point b)
        {
            return (float)Math.Sqrt((a.X - b.X) * (a.X - b.X) + (a.Y - b.Y) * (a.Y - b.Y));
        }

        public virtual Rectangle TrackRectangle()
        {
            List<System.Drawing.Point> t = Track(TrackKind.Rectangle);
            View v = ViewFor(ClientSize);
            Point a = ToMap(v, t[0].X, t[0].Y), b = ToMap(v, t[t.Count - 1].X, t[t.Count - 1].Y);
            return NewRectangle(Math.Min(a.X, b.X), Math.Max(a.X, b.X), Math.Max(a.Y, b.Y), Math.Min(a.Y, b.Y));
        }

        public virtual Ellipse TrackCircle()
        {
            List<System.Drawing.Point> t = Track(TrackKind.Circle);
            View v = ViewFor(ClientSize);
            Point c = ToMap(v, t[0].X, t[0].Y);
            double r = Distance(t[0], t[t.Count - 1]) * v.Scale;
            return new EllipseClass { Left = c.X - r, Right = c.X + r, Top = c.Y + r, Bottom = c.Y - r };
        }

        // The vertices clicked, without the one following the mouse and without repeats (a double-click clicks twice).
        private PointsClass Vertices(List<System.Drawing.Point> t)
        {
            View v = ViewFor(ClientSize);
            PointsClass points = new PointsClass();
            t.RemoveAt(t.Count - 1);
            foreach (System.Drawing.Point p in t.Where((p, i) => i == 0 || p != t[i - 1])) points.Add(ToMap(v, p.X, p.Y));
            return points;
        }

        public virtual Line TrackLine()
        {
            LineClass line = new LineClass();
            ((PartsClass)line.Parts).Add(Vertices(Track(TrackKind.Line)));
            return line;
        }

        public virtual Polygon TrackPolygon()
        {
            PolygonClass polygon = new PolygonClass();
            ((PartsClass)polygon.Parts).Add(Vertices(Track(TrackKind.Polygon)));
            return polygon;
        }

        // Drags the picture with the mouse; on release the extent moves with it.
        public virtual void Pan()
        {
            Track(TrackKind.Pan);
            System.Drawing.Point by = panBy;
            panBy = System.Drawing.Point.Empty;
            View v = ViewFor(ClientSize);
            Rectangle r = Extent;
            extent = NewRectangle(r.Left - by.X * v.Scale, r.Right - by.X * v.Scale, r.Top + by.Y * v.Scale, r.Bottom + by.Y * v.Scale);
            Redraw();
        }

        public virtual void FlashShape(object shape, short nTimes)
        {
            if (!IsHandleCreated) return;
            Color c = BackColor;
            uint ole = unchecked((uint)ColorTranslator.ToOle(Color.FromArgb(255 - c.R, 255 - c.G, 255 - c.B)));
            SymbolClass flash = new SymbolClass { Color = ole, OutlineColor = ole, Size = 3 };
            for (int i = 0; i < nTimes; i++)
            {
                using (Graphics g = CreateGraphics())
                {
                    surface = g;
                    view = ViewFor(ClientSize);
                    try { DrawGeometry(shape, flash); } finally { surface = null; }
                }
                Thread.Sleep(150);
                Invalidate();
                Update();
                Thread.Sleep(150);
            }
        }
    }
}
