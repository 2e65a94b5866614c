// Stand-in for the MOLTScaleBar ActiveX scale bar control (COM, not available here): the
// managed implementation of sbScaleBarClass, a Windows Forms control compiled into the
// MOLTScaleBar assembly. It works out the representative fraction (RFScale) from the map
// extent, the page extent (the map's size on screen in pixels) and the units, and draws
// a bar with alternating colours, tic labels and the scale text. Its events reach sinks
// advised through its connection point, as an ActiveX host connects them.
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Drawing;
using System.Windows.Forms;
using VBRUN;

namespace MOLTScaleBar
{
    /// <summary>A rectangle in map or page coordinates; shared by reference, so callers change it in place.</summary>
    public class sbExtentClass : sbExtent
    {
        public double MinX { get; set; }
        public double MinY { get; set; }
        public double MaxX { get; set; }
        public double MaxY { get; set; }
    }

    public partial class sbScaleBarClass : Control, IConnectionPointContainer, IConnectionPoint
    {
        System.Collections.Generic.Dictionary<int, __sbScaleBar> sinks = new System.Collections.Generic.Dictionary<int, __sbScaleBar>();
        int nextCookie;
        const double MetersPerDegree = 6378137.0 * Math.PI / 180.0;
        stdole.StdFont font = new stdole.StdFont { Name = "Arial", Size = 7m };
        stdole.StdPicture picture, mouseIcon;
        uint barColor1 = 0x000000, barColor2 = 0xFFFFFF, textColor = 0x000000;
        BorderStyleConstants borderStyle = BorderStyleConstants.vbBSNone;
        MousePointerConstants mousePointer = MousePointerConstants.vbDefault;
        string toolTipText = "";
        ToolTip toolTip;
        double lastScale;
        __sbScaleBar_ChangedEventHandler changed;
        __sbScaleBar_ClickEventHandler click;
        __sbScaleBar_DblClickEventHandler dblClick;
        __sbScaleBar_MouseDownEventHandler mouseDown;
        __sbScaleBar_MouseMoveEventHandler mouseMove;
        __sbScaleBar_MouseUpEventHandler mouseUp;

        public sbScaleBarClass()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = SystemColors.Control;
        }

        stdole.StdFont _sbScaleBar.Font { get { return font; } set { font = value; Invalidate(); } }
        public stdole.StdPicture Picture { get { return picture; } set { picture = value; Invalidate(); } }
        public sbScaleBarUnits ScaleBarUnits { get; set; } = sbScaleBarUnits.suKM;
        public sbScreenUnits ScreenUnits { get; set; } = sbScreenUnits.suCentimeters;
        public uint BarColor1 { get { return barColor1; } set { barColor1 = value; Invalidate(); } }
        public uint BarColor2 { get { return barColor2; } set { barColor2 = value; Invalidate(); } }
        public short BarWidth { get; set; } = 5;
        public sbMapUnits MapUnits { get; set; } = sbMapUnits.muDecimalDegrees;
        public sbScaleText ScaleText { get; set; } = sbScaleText.RepresentativeFraction;
        public uint TextColor { get { return textColor; } set { textColor = value; Invalidate(); } }
        uint _sbScaleBar.BackColor { get { return ToOle(BackColor); } set { BackColor = FromOle(value); } }
        public sbExtent MapExtent { get; set; } = new sbExtentClass();
        public sbExtent PageExtent { get; set; } = new sbExtentClass();
        public int hWnd { get { return Handle.ToInt32(); } }
        /// <summary>
        /// Always throws in this stub, whereas the ActiveX control's hDC returns a Windows device
        /// context handle.
        /// </summary>
        public int hDC { get { throw new NotSupportedException("The scale bar has no GDI device context here."); } }
        public short Appearance { get { return (short)sbAppearance.sbFlat; } }
        public stdole.StdPicture MouseIcon { get { return mouseIcon; } set { mouseIcon = value; } }
        public float MinTicSpace { get; set; } = 0.5f;
        public bool AdjustForLatitude { get; set; }

        public BorderStyleConstants BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; Invalidate(); }
        }

        public MousePointerConstants MousePointer
        {
            get { return mousePointer; }
            set
            {
                mousePointer = value;
                switch (value)
                {
                    case MousePointerConstants.vbArrow: Cursor = Cursors.Arrow; break;
                    case MousePointerConstants.vbCrosshair: Cursor = Cursors.Cross; break;
                    case MousePointerConstants.vbIbeam: Cursor = Cursors.IBeam; break;
                    case MousePointerConstants.vbSizePointer: case MousePointerConstants.vbSizeAll: Cursor = Cursors.SizeAll; break;
                    case MousePointerConstants.vbSizeNESW: Cursor = Cursors.SizeNESW; break;
                    case MousePointerConstants.vbSizeNS: Cursor = Cursors.SizeNS; break;
                    case MousePointerConstants.vbSizeNWSE: Cursor = Cursors.SizeNWSE; break;
                    case MousePointerConstants.vbSizeWE: Cursor = Cursors.SizeWE; break;
                    case MousePointerConstants.vbUpArrow: Cursor = Cursors.UpArrow; break;
                    case MousePointerConstants.vbHourglass: Cursor = Cursors.WaitCursor; break;
                    case MousePointerConstants.vbNoDrop: Cursor = Cursors.No; break;
                    case MousePointerConstants.vbArrowHourglass: Cursor = Cursors.AppStarting; break;
                    case MousePointerConstants.vbArrowQuestion: Cursor = Cursors.Help; break;
                    default: Cursor = Cursors.Default; break;
                }
            }
        }

        public string ToolTipText
        {
            get { return toolTipText; }
            set
            {
                toolTipText = value ?? "";
                if (toolTip == null) toolTip = new ToolTip();
                toolTip.SetToolTip(this, toolTipText);
            }
        }

        /// <summary>Ground distance per distance on screen: map extent width over page extent width.</summary>
        public double RFScale
        {
            get
            {
                double mapWidth = (MapExtent.MaxX - MapExtent.MinX) * MetersPerMapUnit();
                double pixels = PageExtent.MaxX - PageExtent.MinX;
                if (pixels <= 0) pixels = ClientSize.Width;
                if (pixels <= 0 || mapWidth <= 0) return 0;
                return mapWidth / (pixels / ScreenDpi() * 0.0254);
            }
        }

        /// <summary>Recomputes the scale, redraws, and raises Changed when the scale moved.</summary>
        public override void Refresh()
        {
            double scale = RFScale;
            base.Refresh();
            if (scale != lastScale)
            {
                lastScale = scale;
                if (changed != null) changed();
            }
        }

        /// <summary>Draws a picture on the control at (X1, Y1) in pixels, optionally sized and cut from a source rectangle.</summary>
        public void PaintPicture(ref stdole.StdPicture Picture, ref float X1, ref float Y1, ref object Width1, ref object Height1, ref object X2, ref object Y2, ref object Width2, ref object Height2, ref object Opcode)
        {
            Image image = Picture.Image;
            RectangleF dest = new RectangleF(X1, Y1, Num(Width1, image.Width), Num(Height1, image.Height));
            RectangleF src = new RectangleF(Num(X2, 0), Num(Y2, 0), Num(Width2, image.Width), Num(Height2, image.Height));
            using (Graphics g = CreateGraphics())
                g.DrawImage(image, dest, src, GraphicsUnit.Pixel);
        }

        event __sbScaleBar_ChangedEventHandler __sbScaleBar_Event.Changed { add { changed += value; } remove { changed -= value; } }
        event __sbScaleBar_ClickEventHandler __sbScaleBar_Event.Click { add { click += value; } remove { click -= value; } }
        event __sbScaleBar_DblClickEventHandler __sbScaleBar_Event.DblClick { add { dblClick += value; } remove { dblClick -= value; } }
        event __sbScaleBar_MouseDownEventHandler __sbScaleBar_Event.MouseDown { add { mouseDown += value; } remove { mouseDown -= value; } }
        event __sbScaleBar_MouseMoveEventHandler __sbScaleBar_Event.MouseMove { add { mouseMove += value; } remove { mouseMove -= value; } }
        event __sbScaleBar_MouseUpEventHandler __sbScaleBar_Event.MouseUp { add { mouseUp += value; } remove { mouseUp -= value; } }

        // The control is its own (single) connection point, for the __sbScaleBar events.
        void IConnectionPointContainer.FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(__sbScaleBar).GUID) throw new COMException("No such connection point.", unchecked((int)0x80040200));
            ppCP = this;
        }

        /// <summary>
        /// Throws NotSupportedException, whereas a COM connection point container is expected to
        /// return an enumerator of its points. Callers here must go through FindConnectionPoint
        /// instead.
        /// </summary>
        void IConnectionPointContainer.EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }

        void IConnectionPoint.GetConnectionInterface(out Guid pIID) { pIID = typeof(__sbScaleBar).GUID; }

        void IConnectionPoint.GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }

        /// <summary>
        /// Also throws, where a COM connection point is expected to enumerate its advised sinks.
        /// </summary>
        void IConnectionPoint.EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }

        void IConnectionPoint.Advise(object pUnkSink, out int pdwCookie)
        {
            __sbScaleBar sink = (__sbScaleBar)pUnkSink;
            pdwCookie = ++nextCookie;
            sinks[pdwCookie] = sink;
            changed += sink.Changed; click += sink.Click; dblClick += sink.DblClick;
            mouseDown += sink.MouseDown; mouseMove += sink.MouseMove; mouseUp += sink.MouseUp;
        }

        void IConnectionPoint.Unadvise(int dwCookie)
        {
            // An unknown or already removed cookie throws KeyNotFoundException from the dictionary
            // here. The COM Unadvise contract is to return CONNECT_E_NOCONNECTION instead.
            __sbScaleBar sink = sinks[dwCookie];
            sinks.Remove(dwCookie);
            changed -= sink.Changed; click -= sink.Click; dblClick -= sink.DblClick;
            mouseDown -= sink.MouseDown; mouseMove -= sink.MouseMove; mouseUp -= sink.MouseUp;
        }

        protected override void OnClick(EventArgs e) { base.OnClick(e); if (click != null) click(); }
        protected override void OnDoubleClick(EventArgs e) { base.OnDoubleClick(e); if (dblClick != null) dblClick(); }
        protected override void OnMouseDown(MouseEventArgs e) { base.OnMouseDown(e); Raise(mouseDown, e); }
        protected override void OnMouseMove(MouseEventArgs e) { base.OnMouseMove(e); Raise(mouseMove, e); }
        protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp(e); Raise(mouseUp, e); }

        void Raise(Delegate handler, MouseEventArgs e)
        {
            if (handler == null) return;
            short button = (short)(((e.Button & MouseButtons.Left) != 0 ? 1 : 0) | ((e.Button & MouseButtons.Right) != 0 ? 2 : 0) | ((e.Button & MouseButtons.Middle) != 0 ? 4 : 0));
            short shift = (short)(((ModifierKeys & Keys.Shift) != 0 ? 1 : 0) | ((ModifierKeys & Keys.Control) != 0 ? 2 : 0) | ((ModifierKeys & Keys.Alt) != 0 ? 4 : 0));
            float x = e.X, y = e.Y;
            object[] args = { button, shift, x, y };
            handler.DynamicInvoke(args);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            if (picture != null) g.DrawImage(picture.Image, 0, 0, picture.Image.Width, picture.Image.Height);
            if (borderStyle == BorderStyleConstants.vbFixedSingle)
                ControlPaint.DrawBorder(g, ClientRectangle, Color.Black, ButtonBorderStyle.Solid);
            double scale = RFScale;
            if (scale <= 0) return;
            using (Font f = ToFont(font))
            using (Brush text = new SolidBrush(FromOle(textColor)))
            {
                string caption = Caption(scale);
                float captionWidth = caption.Length > 0 ? g.MeasureString(caption, f).Width + 4 : 0;
                float margin = g.MeasureString("0", f).Width + 2;
                // Ground units shown per pixel, and the longest "round" bar length (1, 2 or 5 x 10^n) that fits.
                double unitsPerPixel = scale * 0.0254 / g.DpiX / MetersPerBarUnit();
                double room = (ClientSize.Width - 2 * margin - captionWidth) * unitsPerPixel;
                if (room <= 0) return;
                double length = Math.Pow(10, Math.Floor(Math.Log10(room)));
                if (length * 5 <= room) length *= 5; else if (length * 2 <= room) length *= 2;
                float barPixels = (float)(length / unitsPerPixel);
                float minTic = MinTicSpace * g.DpiX / (ScreenUnits == sbScreenUnits.suCentimeters ? 2.54f : 1f);
                int parts = 4;
                while (parts > 1 && barPixels / parts < minTic) parts /= 2;
                float top = 2, left = margin;
                for (int i = 0; i < parts; i++)
                    using (Brush b = new SolidBrush(FromOle(i % 2 == 0 ? barColor1 : barColor2)))
                        g.FillRectangle(b, left + barPixels * i / parts, top, barPixels / parts, BarWidth);
                using (Pen p = new Pen(FromOle(barColor1)))
                    g.DrawRectangle(p, left, top, barPixels, BarWidth);
                StringFormat center = new StringFormat { Alignment = StringAlignment.Center };
                for (int i = 0; i <= parts; i++)
                    g.DrawString((length * i / parts).ToString("0.###"), f, text, left + barPixels * i / parts, top + BarWidth + 1, center);
                if (caption.Length > 0)
                    g.DrawString(caption, f, text, left + barPixels + margin, top);
            }
        }

        string Caption(double scale)
        {
            switch (ScaleText)
            {
                case sbScaleText.UnitsOnly: return UnitName();
                case sbScaleText.Verbal:
                    double perScreenUnit = scale * (ScreenUnits == sbScreenUnits.suCentimeters ? 0.01 : 0.0254) / MetersPerBarUnit();
                    return "1 " + (ScreenUnits == sbScreenUnits.suCentimeters ? "centimeter" : "inch") + " = " + perScreenUnit.ToString("#,##0.##") + " " + UnitName();
                case sbScaleText.RepresentativeFraction: return "1:" + scale.ToString("#,##0");
                default: return "";
            }
        }

        string UnitName()
        {
            switch (ScaleBarUnits)
            {
                case sbScaleBarUnits.suMiles: return "Miles";
                case sbScaleBarUnits.suFeet: return "Feet";
                case sbScaleBarUnits.suMeters: return "Meters";
                default: return "Kilometers";
            }
        }

        double MetersPerBarUnit()
        {
            switch (ScaleBarUnits)
            {
                case sbScaleBarUnits.suMiles: return 1609.344;
                case sbScaleBarUnits.suFeet: return 0.3048;
                case sbScaleBarUnits.suMeters: return 1;
                default: return 1000;
            }
        }

        double MetersPerMapUnit()
        {
            switch (MapUnits)
            {
                case sbMapUnits.muFeet: return 0.3048;
                case sbMapUnits.muMeters: return 1;
                default:
                    double latitude = (MapExtent.MinY + MapExtent.MaxY) / 2 * Math.PI / 180;
                    return AdjustForLatitude ? MetersPerDegree * Math.Cos(latitude) : MetersPerDegree;
            }
        }

        float ScreenDpi()
        {
            using (Graphics g = CreateGraphics())
                return g.DpiX;
        }

        static float Num(object value, float missing)
        {
            return value == null || value is System.Reflection.Missing ? missing : Convert.ToSingle(value);
        }

        static Font ToFont(stdole.StdFont f)
        {
            FontStyle style = (f.Bold ? FontStyle.Bold : 0) | (f.Italic ? FontStyle.Italic : 0) | (f.Underline ? FontStyle.Underline : 0) | (f.Strikethrough ? FontStyle.Strikeout : 0);
            return new Font(f.Name, (float)f.Size, style);
        }

        static uint ToOle(Color c) { return (uint)(c.R | c.G << 8 | c.B << 16); }

        static Color FromOle(uint ole) { return ColorTranslator.FromOle((int)ole); }
    }

    internal sealed partial class __sbScaleBar_EventProvider
    {
        event __sbScaleBar_ChangedEventHandler __sbScaleBar_Event.Changed { add { add_Changed(value); } remove { remove_Changed(value); } }
        event __sbScaleBar_ClickEventHandler __sbScaleBar_Event.Click { add { add_Click(value); } remove { remove_Click(value); } }
        event __sbScaleBar_DblClickEventHandler __sbScaleBar_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event __sbScaleBar_MouseDownEventHandler __sbScaleBar_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event __sbScaleBar_MouseMoveEventHandler __sbScaleBar_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event __sbScaleBar_MouseUpEventHandler __sbScaleBar_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }

        /// <summary>Unadvises every sink still connected and lets go of the connection point.</summary>
        private void Release()
        {
            if (m_ConnectionPoint == null) return;
            foreach (__sbScaleBar_SinkHelper sink in m_aEventSinkHelpers)
                m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            m_ConnectionPoint = null;
            m_aEventSinkHelpers = null;
        }
    }
}
