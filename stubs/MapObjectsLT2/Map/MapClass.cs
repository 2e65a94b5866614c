// Stand-in for the map component's map control (the class behind AxMap): a Windows Forms control that keeps
// the layers and the extent shown, draws them with GDI+ (see MapDrawing.cs), tracks shapes with the mouse in a
// modal loop, exports, copies and prints what it draws, and raises the control's events.
using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace MapObjectsLT2
{
    public partial class MapClass : Control
    {
        private Layers layers = new LayersClass();
        private Rectangle extent;       // the extent asked for; the view shows all of it, centered, at one scale
        private Rectangle fullExtent;   // only when a caller sets FullExtent
        private Bitmap picture;         // what was drawn last
        private bool stale = true;
        private MousePointerConstants mousePointer;

        public MapClass()
        {
            ((LayersClass)layers).Map = this;
            BackColor = SystemColors.Window;
            DoubleBuffered = true;
        }

        public virtual Layers Layers
        {
            get { return layers; }
            set { layers = value; LayersClass l = value as LayersClass; if (l != null) l.Map = this; LayersChanged(); }
        }

        public virtual Layers _Layers { get { return Layers; } set { Layers = value; } }

        public virtual Rectangle Extent
        {
            get
            {
                View v = ViewFor(ClientSize);
                return NewRectangle(v.X - v.Width / 2.0 * v.Scale, v.X + v.Width / 2.0 * v.Scale,
                    v.Y + v.Height / 2.0 * v.Scale, v.Y - v.Height / 2.0 * v.Scale);
            }
            set { extent = Copy(value); Redraw(); }
        }

        public virtual Rectangle FullExtent
        {
            get
            {
                if (fullExtent != null) return Copy(fullExtent);
                Rectangle all = null;
                for (short i = 0; i < layers.Count; i++)
                {
                    object layer = layers.Item(i);
                    Rectangle r = layer is IMoMapLayer ? ((IMoMapLayer)layer).Extent : layer is IMoImageLayer ? ((IMoImageLayer)layer).Extent : null;
                    if (r == null) continue;
                    all = all == null ? Copy(r) : NewRectangle(Math.Min(all.Left, r.Left), Math.Max(all.Right, r.Right),
                        Math.Max(all.Top, r.Top), Math.Min(all.Bottom, r.Bottom));
                }
                return all;
            }
            set { fullExtent = Copy(value); }
        }

        uint _DMap.BackColor
        {
            get { return unchecked((uint)ColorTranslator.ToOle(BackColor)); }
            set { BackColor = ColorTranslator.FromOle(unchecked((int)value)); Redraw(); }
        }

        public virtual short BorderStyle { get; set; }
        public virtual bool ScrollBars { get; set; }
        public virtual int SecretIdentity { get; set; }
        public virtual CancelActionConstants CancelAction { get; set; }
        public virtual int RefreshCount { get; set; }
        public virtual AppearanceConstants Appearance { get; set; }
        public virtual double MinWidth { get; set; }
        public virtual bool FullRedrawOnPan { get; set; }

        public virtual int hWnd
        {
            get { return IsHandleCreated ? Handle.ToInt32() : 0; }
            set { }
        }

        public virtual MousePointerConstants MousePointer
        {
            get { return mousePointer; }
            set { mousePointer = value; Cursor = CursorFor(value); }
        }

        private static Cursor CursorFor(MousePointerConstants p)
        {
            Cursor[] basic = { Cursors.Default, Cursors.Arrow, Cursors.Cross, Cursors.IBeam, Cursors.Default, Cursors.SizeAll,
                Cursors.SizeNESW, Cursors.SizeNS, Cursors.SizeNWSE, Cursors.SizeWE, Cursors.UpArrow, Cursors.WaitCursor,
                Cursors.No, Cursors.AppStarting, Cursors.Help, Cursors.SizeAll };
            if (p >= 0 && (int)p < basic.Length) return basic[(int)p];
            switch (p)
            {
                case MousePointerConstants.moPan: case MousePointerConstants.moPanning: case MousePointerConstants.moHotLink: return Cursors.Hand;
                case MousePointerConstants.moLabel: return Cursors.IBeam;
                case MousePointerConstants.moIdentify: return Cursors.Help;
                // In this stub, any pointer constant not listed above gets a crosshair, whereas
                // the control shows a cursor of its own for each.
                default: return Cursors.Cross;
            }
        }

        // ---- map units and pixels ----

        private struct View { public double X, Y, Scale; public int Width, Height; }   // center; map units per pixel

        private View ViewFor(Size size)
        {
            View v = new View { Width = Math.Max(size.Width, 1), Height = Math.Max(size.Height, 1), Scale = 1 };
            Rectangle r = extent ?? FullExtent;
            if (r == null) return v;
            double w = Math.Abs(r.Right - r.Left), h = Math.Abs(r.Top - r.Bottom);
            if (w == 0 && h == 0) w = h = 1;
            v.X = (r.Left + r.Right) / 2;
            v.Y = (r.Top + r.Bottom) / 2;
            v.Scale = Math.Max(w / v.Width, h / v.Height);
            return v;
        }

        private static PointF ToScreen(View v, double x, double y)
        {
            return new PointF((float)((x - v.X) / v.Scale + v.Width / 2.0), (float)(v.Height / 2.0 - (y - v.Y) / v.Scale));
        }

        private static Point ToMap(View v, float x, float y)
        {
            return new PointClass { X = v.X + (x - v.Width / 2.0) * v.Scale, Y = v.Y - (y - v.Height / 2.0) * v.Scale };
        }

        private static Rectangle NewRectangle(double left, double right, double top, double bottom)
        {
            return new RectangleClass { Left = left, Right = right, Top = top, Bottom = bottom };
        }

        private static Rectangle Copy(Rectangle r) { return r == null ? null : NewRectangle(r.Left, r.Right, r.Top, r.Bottom); }

        public virtual Point ToMapPoint(float X, float Y) { return ToMap(ViewFor(ClientSize), X, Y); }

        public virtual double ToMapDistance(float distance) { return distance * ViewFor(ClientSize).Scale; }

        public virtual void CenterAt(double X, double Y)
        {
            Rectangle r = Extent;
            extent = NewRectangle(X - (r.Right - r.Left) / 2, X + (r.Right - r.Left) / 2, Y + (r.Top - r.Bottom) / 2, Y - (r.Top - r.Bottom) / 2);
            Redraw();
        }

        // ---- redraw ----

        internal void LayersChanged()
        {
            if (extent == null) extent = FullExtent;
            stale = true;
            Invalidate();
        }

        private void Redraw()
        {
            if (surface != null) return;   // a redraw is running; what changed shows in it
            stale = true;
            if (IsHandleCreated && Visible) { Invalidate(); Update(); }
        }

        /// <summary>
        /// Unlike Control.Refresh, which always repaints at once, this only marks the picture stale
        /// while the control has no handle or is hidden, and does nothing while a redraw is
        /// running.
        /// </summary>
        public override void Refresh() { Redraw(); }

        /// <summary>
        /// The index and rect are ignored and the whole map is redrawn, where the control redraws
        /// only the given layer.
        /// </summary>
        public virtual void RefreshLayer(short index, [Optional] object rect) { Redraw(); }

        /// <summary>
        /// The whole map is redrawn here, not only the given rectangle as in the control.
        /// </summary>
        public virtual void RefreshRect(Rectangle rect) { Redraw(); }

        private Bitmap Picture(int width, int height)
        {
            Bitmap bmp = new Bitmap(Math.Max(width, 1), Math.Max(height, 1));
            using (Graphics g = Graphics.FromImage(bmp)) Render(g, bmp.Size, true);
            return bmp;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (surface != null) return;
            if (stale || picture == null || picture.Size != ClientSize)
            {
                stale = false;
                Bitmap old = picture;
                picture = Picture(ClientSize.Width, ClientSize.Height);
                if (old != null) old.Dispose();
            }
            e.Graphics.Clear(BackColor);
            e.Graphics.DrawImage(picture, panBy.X, panBy.Y);
            if (track != null) DrawTrack(e.Graphics);
            base.OnPaint(e);
        }

        protected override void OnPaintBackground(PaintEventArgs e) { }

        protected override void OnResize(EventArgs e)
        {
            stale = true;
            Invalidate();
            base.OnResize(e);
        }

        // ---- export, copy, print ----

        private Size Scaled(double scaleFactor)
        {
            return new Size((int)Math.Round(ClientSize.Width * scaleFactor), (int)Math.Round(ClientSize.Height * scaleFactor));
        }

        // BMP to a file or the clipboard. EMF only where GDI+ records metafiles (libgdiplus doesn't); the clipboard
        // gets the picture as a bitmap then. Mono's X11 clipboard keeps no image, so on Linux xclip serves it as a
        // PNG until another program takes the clipboard.
        public virtual void ExportMap(ExportMapConstants exportType, string outputFile, double scaleFactor)
        {
            Size size = Scaled(scaleFactor);
            if (exportType == ExportMapConstants.moExportEMF)
            {
                using (Bitmap reference = new Bitmap(1, 1))
                using (Graphics rg = Graphics.FromImage(reference))
                {
                    IntPtr hdc = rg.GetHdc();
                    using (Metafile emf = new Metafile(outputFile, hdc, new RectangleF(0, 0, size.Width, size.Height), MetafileFrameUnit.Pixel, EmfType.EmfPlusDual))
                    {
                        rg.ReleaseHdc(hdc);
                        using (Graphics g = Graphics.FromImage(emf)) Render(g, size, true);
                    }
                }
                if (new FileInfo(outputFile).Length > 0) return;
                File.Delete(outputFile);
                throw new NotSupportedException("GDI+ here can't record EMF files.");
            }
            if (exportType == ExportMapConstants.moExportBMP) using (Bitmap bmp = Picture(size.Width, size.Height)) bmp.Save(outputFile, ImageFormat.Bmp);
            else if (Environment.OSVersion.Platform != PlatformID.Unix) Clipboard.SetImage(Picture(size.Width, size.Height));
            else
            {
                string png = Path.GetTempFileName();
                using (Bitmap bmp = Picture(size.Width, size.Height)) bmp.Save(png, ImageFormat.Png);
                // xclip goes on in the background serving the clipboard, with the output it was given still open: pipes, not ours.
                ProcessStartInfo xclip = new ProcessStartInfo("xclip", "-selection clipboard -t image/png -i \"" + png + "\"");
                xclip.UseShellExecute = false;
                xclip.RedirectStandardOutput = xclip.RedirectStandardError = true;
                using (Process p = Process.Start(xclip)) p.WaitForExit();
                File.Delete(png);
            }
        }

        public virtual void ExportMap2(ExportMapConstants exportType, string outputFile, double scaleFactor, [Optional] object useSourceDepth)
        {
            ExportMap(exportType, outputFile, scaleFactor);
        }

        public virtual void CopyMap(double scaleFactor) { ExportMap(ExportMapConstants.moExportClipboardBMP, "", scaleFactor); }

        public virtual void OutputMap(int hDC) { OutputMap2(hDC, 0, 0, ClientSize.Width, ClientSize.Height, null); }

        public virtual void OutputMap2(int hDC, int X, int Y, int Width, int Height, [Optional] object DrawFlags)
        {
            int flags = DrawFlags == null || DrawFlags is System.Reflection.Missing ? 0 : Convert.ToInt32(DrawFlags);
            using (Graphics g = Graphics.FromHdc(new IntPtr(hDC)))
            {
                g.TranslateTransform(X, Y);
                if ((flags & (int)MapObjectsLT2.DrawFlags.moClipToExtent) != 0) g.SetClip(new System.Drawing.Rectangle(0, 0, Width, Height));
                Render(g, new Size(Width, Height), (flags & (int)MapObjectsLT2.DrawFlags.moNoBackground) == 0);
            }
        }

        public virtual void PrintMap(string docName, string outputFile, bool landscapeOrientation)
        {
            using (PrintDocument doc = new PrintDocument())
            {
                doc.DocumentName = docName;
                doc.DefaultPageSettings.Landscape = landscapeOrientation;
                if (!string.IsNullOrEmpty(outputFile))
                {
                    doc.PrinterSettings.PrintToFile = true;
                    doc.PrinterSettings.PrintFileName = outputFile;
                }
                doc.PrintPage += (s, e) =>
                {
                    System.Drawing.Rectangle m = e.MarginBounds;
                    double k = Math.Min((double)m.Width / Math.Max(ClientSize.Width, 1), (double)m.Height / Math.Max(ClientSize.Height, 1));
                    Size size = Scaled(k);
                    e.Graphics.TranslateTransform(m.Left, m.Top);
                    e.Graphics.SetClip(new System.Drawing.Rectangle(0, 0, size.Width, size.Height));
                    Render(e.Graphics, size, true);
                };
                doc.Print();
            }
        }

        /// <summary>
        /// Shows this assembly's name in a message box instead of the control's own about dialog.
        /// </summary>
        public virtual void AboutBox() { MessageBox.Show(GetType().Assembly.GetName().ToString(), "Map control"); }

        // Hidden members of the control's interface that only name types; they give nothing.
        Layers _DMap.Wrapper5() { return null; }
        MapLayer _DMap.Wrapper6() { return null; }
        Rectangle _DMap.Wrapper7() { return null; }
        Recordset _DMap.Wrapper8() { return null; }
        Point _DMap.Wrapper9() { return null; }
        Fields _DMap.Wrapper10() { return null; }
        Field _DMap.Wrapper11() { return null; }
        Polygon _DMap.Wrapper12() { return null; }
        Line _DMap.Wrapper13() { return null; }
        Points _DMap.Wrapper14() { return null; }
        Symbol _DMap.Wrapper15() { return null; }
        ValueMapRenderer _DMap.Wrapper16() { return null; }
        Strings _DMap.Wrapper17() { return null; }
        Statistics _DMap.Wrapper18() { return null; }
        ClassBreaksRenderer _DMap.Wrapper19() { return null; }
        DotDensityRenderer _DMap.Wrapper20() { return null; }
        LabelRenderer _DMap.Wrapper21() { return null; }
        Ellipse _DMap.Wrapper24() { return null; }
        ImageLayer _DMap.Wrapper25() { return null; }
        TextSymbol _DMap.Wrapper27() { return null; }
        TableDesc _DMap.Wrapper28() { return null; }
        Parts _DMap.Wrapper31() { return null; }
        GroupRenderer _DMap.Wrapper43() { return null; }
        LabelPlacer _DMap.Wrapper45() { return null; }
    }
}
