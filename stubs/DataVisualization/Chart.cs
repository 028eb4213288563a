// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: the Chart control (data model, painting, mouse zoom/cursor/annotation
// handling, hit testing, image export and printing).
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class Chart : Control, ISupportInitialize
    {
        internal static readonly Font DefaultChartFont = new Font("Microsoft Sans Serif", 8f);

        private int _initDepth;
        private bool _layoutDone;
        private ChartColorPalette _palette = ChartColorPalette.BrightPastel;
        private Color _borderlineColor = Color.Black;
        private int _borderlineWidth = 1;
        private ChartDashStyle _borderlineDashStyle = ChartDashStyle.NotSet;
        private ToolTip _toolTip;
        private string _toolTipText = "";

        // Mouse interaction state.
        private Annotation _dragAnnotation;
        private PointF _dragOffset;
        private ChartArea _selArea;
        private Axis _thumbAxis;
        private float _thumbGrab;

        public Chart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            base.BackColor = Color.White;
            Series = new SeriesCollection(this);
            ChartAreas = new ChartAreaCollection(this);
            Legends = new LegendCollection(this);
            Titles = new TitleCollection(this);
            Annotations = new AnnotationCollection(this);
            Printing = new PrintingManager(this);
            BorderSkin = new BorderSkin();
        }

        protected override Size DefaultSize => new Size(300, 300);

        public SeriesCollection Series { get; }
        public ChartAreaCollection ChartAreas { get; }
        public LegendCollection Legends { get; }
        public TitleCollection Titles { get; }
        public AnnotationCollection Annotations { get; }
        public PrintingManager Printing { get; }
        public BorderSkin BorderSkin { get; set; }

        [DefaultValue(typeof(Color), "White")]
        public override Color BackColor { get { return base.BackColor; } set { base.BackColor = value; } }
        public Color BackSecondaryColor { get; set; } = Color.Empty;
        public GradientStyle BackGradientStyle { get; set; }
        public ChartHatchStyle BackHatchStyle { get; set; }
        public ChartColorPalette Palette { get { return _palette; } set { _palette = value; InvalidateChart(); } }
        public Color[] PaletteCustomColors { get; set; } = new Color[0];
        public Color BorderlineColor { get { return _borderlineColor; } set { _borderlineColor = value; InvalidateChart(); } }
        public int BorderlineWidth { get { return _borderlineWidth; } set { _borderlineWidth = value; InvalidateChart(); } }
        public ChartDashStyle BorderlineDashStyle { get { return _borderlineDashStyle; } set { _borderlineDashStyle = value; InvalidateChart(); } }
        public AntiAliasingStyles AntiAliasing { get; set; } = AntiAliasingStyles.All;
        public TextAntiAliasingQuality TextAntiAliasingQuality { get; set; } = TextAntiAliasingQuality.High;
        public bool SuppressExceptions { get; set; }
        public bool IsSoftShadows { get; set; } = true;

        public event EventHandler<ChartPaintEventArgs> PrePaint;
        public event EventHandler<ChartPaintEventArgs> PostPaint;
        public event EventHandler Customize;
        public event EventHandler<ViewEventArgs> AxisViewChanging;
        public event EventHandler<ViewEventArgs> AxisViewChanged;
        public event EventHandler<CursorEventArgs> SelectionRangeChanging;
        public event EventHandler<CursorEventArgs> SelectionRangeChanged;
        public event EventHandler<CursorEventArgs> CursorPositionChanging;
        public event EventHandler<CursorEventArgs> CursorPositionChanged;
        public event EventHandler<ScrollBarEventArgs> AxisScrollBarClicked;
        public event EventHandler AnnotationSelectionChanged;
        public event EventHandler AnnotationPositionChanged;

        public void BeginInit() { _initDepth++; }

        public void EndInit()
        {
            if (_initDepth > 0) _initDepth--;
            InvalidateChart();
        }

        internal void InvalidateChart()
        {
            if (_initDepth > 0 || IsDisposed || !IsHandleCreated) return;
            Invalidate();
        }

        /// <summary>Gives every series without its own colour one from the palette.</summary>
        public void ApplyPaletteColors()
        {
            var colors = ChartRenderer.PaletteColors(this);
            int i = 0;
            foreach (var s in Series)
            {
                if (s.Color.IsEmpty) s.Color = colors[i % colors.Length];
                i++;
            }
        }

        /// <summary>Sets the axes back to automatic ranges and views.</summary>
        public void ResetAutoValues()
        {
            foreach (var a in ChartAreas)
                foreach (var ax in a.Axes)
                {
                    ax.Minimum = double.NaN;
                    ax.Maximum = double.NaN;
                    ax.ScaleView.ZoomReset(0);
                }
        }

        // ---------------------------------------------------------------- painting

        internal void EnsureLayout()
        {
            if (!_layoutDone) LayoutNow();
        }

        /// <summary>Works out scales and positions for the current size without drawing.</summary>
        internal void LayoutNow()
        {
            using (var bmp = new Bitmap(1, 1))
            using (var g = Graphics.FromImage(bmp))
                new ChartRenderer(this).Render(g, new Rectangle(0, 0, Math.Max(1, Width), Math.Max(1, Height)), false);
            _layoutDone = true;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            try
            {
                Customize?.Invoke(this, EventArgs.Empty);
                Draw(e.Graphics, ClientRectangle, true);
            }
            catch (Exception ex)
            {
                if (!SuppressExceptions) throw;
                Diagnostics.Trace.WriteLine("Chart: " + ex.Message);
            }
            base.OnPaint(e);
        }

        internal void Draw(Graphics g, Rectangle bounds, bool raiseEvents)
        {
            var r = new ChartRenderer(this);
            if (raiseEvents) PrePaint?.Invoke(this, new ChartPaintEventArgs(this, this, g, bounds));
            r.Render(g, bounds, true);
            _layoutDone = true;
            if (raiseEvents) PostPaint?.Invoke(this, new ChartPaintEventArgs(this, this, g, bounds));
        }

        /// <summary>Draws the chart at a given size (export and printing), then restores the on-screen layout.</summary>
        private void DrawDetached(Graphics g, Rectangle bounds)
        {
            new ChartRenderer(this).Render(g, bounds, true);
            LayoutNow();
        }

        protected override void OnResize(EventArgs e)
        {
            _layoutDone = false;
            base.OnResize(e);
        }

        // ---------------------------------------------------------------- image export

        public void SaveImage(string imageFileName, ChartImageFormat format)
        {
            using (var fs = new FileStream(imageFileName, FileMode.Create, FileAccess.Write)) SaveImage(fs, format);
        }

        public void SaveImage(Stream imageStream, ChartImageFormat format)
        {
            switch (format)
            {
                case ChartImageFormat.Emf:
                case ChartImageFormat.EmfDual:
                case ChartImageFormat.EmfPlus:
                    SaveEmf(imageStream);
                    return;
                case ChartImageFormat.Jpeg: SaveImage(imageStream, ImageFormat.Jpeg); return;
                case ChartImageFormat.Png: SaveImage(imageStream, ImageFormat.Png); return;
                case ChartImageFormat.Tiff: SaveImage(imageStream, ImageFormat.Tiff); return;
                case ChartImageFormat.Gif: SaveImage(imageStream, ImageFormat.Gif); return;
                default: SaveImage(imageStream, ImageFormat.Bmp); return;
            }
        }

        public void SaveImage(string imageFileName, ImageFormat format)
        {
            using (var fs = new FileStream(imageFileName, FileMode.Create, FileAccess.Write)) SaveImage(fs, format);
        }

        public void SaveImage(Stream imageStream, ImageFormat format)
        {
            using (var bmp = RenderBitmap(Math.Max(1, Width), Math.Max(1, Height)))
                bmp.Save(imageStream, format);
        }

        internal Bitmap RenderBitmap(int width, int height)
        {
            var bmp = new Bitmap(width, height, PixelFormat.Format32bppArgb);
            using (var g = Graphics.FromImage(bmp)) DrawDetached(g, new Rectangle(0, 0, width, height));
            return bmp;
        }

        /// <summary>
        /// Writes an enhanced metafile. Mono's GDI+ cannot record metafiles, so the chart is drawn
        /// into a bitmap at three times its size and stored in the metafile as one device-independent
        /// bitmap record, stretched over the chart's frame.
        /// </summary>
        private void SaveEmf(Stream s)
        {
            int w = Math.Max(1, Width), h = Math.Max(1, Height);
            const int scale = 3;
            using (var big = new Bitmap(w * scale, h * scale, PixelFormat.Format24bppRgb))
            {
                using (var g = Graphics.FromImage(big))
                {
                    g.ScaleTransform(scale, scale);
                    DrawDetached(g, new Rectangle(0, 0, w, h));
                }
                EmfWriter.Write(s, big, w, h);
            }
        }

        // ---------------------------------------------------------------- hit testing

        public HitTestResult HitTest(int x, int y) { return HitTest(x, y, false); }
        public HitTestResult HitTest(int x, int y, bool ignoreTransparent) { return new ChartRenderer(this).HitTest(x, y, null); }
        public HitTestResult HitTest(int x, int y, ChartElementType requestedElement) { return new ChartRenderer(this).HitTest(x, y, requestedElement); }

        public HitTestResult[] HitTest(int x, int y, bool ignoreTransparent, params ChartElementType[] requestedElements)
        {
            var list = new List<HitTestResult>();
            foreach (var t in requestedElements)
            {
                var r = new ChartRenderer(this).HitTest(x, y, t);
                if (r.ChartElementType != ChartElementType.Nothing) list.Add(r);
            }
            return list.ToArray();
        }

        // ---------------------------------------------------------------- mouse

        protected override void OnMouseDown(MouseEventArgs e)
        {
            // The chart takes the focus, so that its KeyDown handlers (Delete on a selected note) run.
            if (CanFocus && !Focused) Focus();
            if (e.Button == MouseButtons.Left) MouseDownChart(e.Location);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            MouseMoveChart(e);
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left) MouseUpChart(e.Location);
            base.OnMouseUp(e);
        }

        private void MouseDownChart(Point pt)
        {
            EnsureLayout();
            // Scroll bars first.
            foreach (var area in ChartAreas)
                foreach (var ax in area.Axes)
                {
                    if (!ax.ScrollBar.IsVisible || !ax.ScrollRect.Contains(pt)) continue;
                    ScrollBarClick(area, ax, pt);
                    return;
                }

            // Then annotations, topmost first.
            Annotation hit = null;
            for (int i = Annotations.Count - 1; i >= 0; i--)
            {
                var a = Annotations[i];
                if (a.Visible && (a.AllowSelecting || a.AllowMoving) && a.Box.Contains(pt)) { hit = a; break; }
            }
            bool changed = false;
            foreach (var a in Annotations)
            {
                bool sel = a == hit && a.AllowSelecting;
                if (a.IsSelected != sel) { a.IsSelected = sel; changed = true; }
            }
            if (changed) AnnotationSelectionChanged?.Invoke(hit ?? (object)this, EventArgs.Empty);
            if (hit != null)
            {
                if (hit.AllowMoving)
                {
                    _dragAnnotation = hit;
                    _dragOffset = new PointF(pt.X - hit.Box.X, pt.Y - hit.Box.Y);
                }
                return;
            }

            // Then cursors and range selection in a plotting area.
            foreach (var area in ChartAreas)
            {
                if (!area.Visible || !area.PlotRect.Contains(pt)) continue;
                bool any = false;
                foreach (var cur in new[] { area.CursorX, area.CursorY })
                {
                    var ax = cur.Axis;
                    if (ax == null || (!cur.IsUserEnabled && !cur.IsUserSelectionEnabled)) continue;
                    double v = cur.Round(ax.PixelPositionToValue(cur.IsX ? pt.X : pt.Y));
                    if (cur.IsUserSelectionEnabled)
                    {
                        cur.SelectionStart = v;
                        cur.SelectionEnd = v;
                        any = true;
                    }
                    if (cur.IsUserEnabled) SetCursorByUser(area, cur, v);
                }
                if (any) { _selArea = area; Capture = true; }
                return;
            }
        }

        private void SetCursorByUser(ChartArea area, Cursor cur, double v)
        {
            var args = new CursorEventArgs(area, cur.Axis, v);
            CursorPositionChanging?.Invoke(this, args);
            cur.Position = args.NewPosition;
            CursorPositionChanged?.Invoke(this, args);
        }

        private void MouseMoveChart(MouseEventArgs e)
        {
            var pt = e.Location;
            if (_dragAnnotation != null)
            {
                var a = _dragAnnotation;
                a.X = (pt.X - _dragOffset.X) * 100.0 / Math.Max(1, Width);
                a.Y = (pt.Y - _dragOffset.Y) * 100.0 / Math.Max(1, Height);
                return;
            }
            if (_thumbAxis != null)
            {
                DragThumb(pt);
                return;
            }
            if (_selArea != null)
            {
                var area = _selArea;
                float cx = Math.Max(area.PlotRect.Left, Math.Min(area.PlotRect.Right, pt.X));
                float cy = Math.Max(area.PlotRect.Top, Math.Min(area.PlotRect.Bottom, pt.Y));
                foreach (var cur in new[] { area.CursorX, area.CursorY })
                {
                    var ax = cur.Axis;
                    if (ax == null || !cur.IsUserSelectionEnabled) continue;
                    double v = cur.Round(ax.PixelPositionToValue(cur.IsX ? cx : cy));
                    var args = new CursorEventArgs(area, ax, cur.SelectionStart, v);
                    SelectionRangeChanging?.Invoke(this, args);
                    cur.SelectionEnd = args.NewSelectionEnd;
                    if (cur.IsUserEnabled) cur.Position = v;
                }
                return;
            }
            UpdateToolTip(pt);
        }

        private void MouseUpChart(Point pt)
        {
            if (_dragAnnotation != null)
            {
                var a = _dragAnnotation;
                _dragAnnotation = null;
                AnnotationPositionChanged?.Invoke(a, EventArgs.Empty);
                return;
            }
            if (_thumbAxis != null)
            {
                _thumbAxis = null;
                Capture = false;
                return;
            }
            if (_selArea == null) return;
            var area = _selArea;
            _selArea = null;
            Capture = false;
            foreach (var cur in new[] { area.CursorX, area.CursorY })
            {
                var ax = cur.Axis;
                if (ax == null || !cur.IsUserSelectionEnabled || double.IsNaN(cur.SelectionStart) || double.IsNaN(cur.SelectionEnd)) continue;
                double a = Math.Min(cur.SelectionStart, cur.SelectionEnd), b = Math.Max(cur.SelectionStart, cur.SelectionEnd);
                SelectionRangeChanged?.Invoke(this, new CursorEventArgs(area, ax, cur.SelectionStart, cur.SelectionEnd));
                double pxA = ax.ValueToPixelPosition(a), pxB = ax.ValueToPixelPosition(b);
                if (ax.ScaleView.Zoomable && Math.Abs(pxB - pxA) >= 3)
                {
                    var args = new ViewEventArgs(ax, area, a, b - a, DateTimeIntervalType.Number);
                    AxisViewChanging?.Invoke(this, args);
                    ax.ScaleView.Zoom(args.NewPosition, args.NewSize, DateTimeIntervalType.Number, true);
                    cur.SelectionStart = double.NaN;
                    cur.SelectionEnd = double.NaN;
                    AxisViewChanged?.Invoke(this, args);
                }
            }
        }

        private void ScrollBarClick(ChartArea area, Axis ax, Point pt)
        {
            var sb = ax.ScrollBar;
            ScrollBarButtonType type;
            if (ax.ResetRect.Contains(pt)) type = ScrollBarButtonType.ZoomReset;
            else if (ax.DecRect.Contains(pt)) type = ScrollBarButtonType.SmallDecrement;
            else if (ax.IncRect.Contains(pt)) type = ScrollBarButtonType.SmallIncrement;
            else if (ax.ThumbRect.Contains(pt)) type = ScrollBarButtonType.ThumbTracker;
            else
            {
                bool before = ax.IsVertical ? pt.Y > ax.ThumbRect.Bottom : pt.X < ax.ThumbRect.Left;
                type = before ? ScrollBarButtonType.LargeDecrement : ScrollBarButtonType.LargeIncrement;
            }
            var args = new ScrollBarEventArgs(ax, area, type, pt.X, pt.Y);
            AxisScrollBarClicked?.Invoke(this, args);
            if (args.IsHandled) return;
            switch (type)
            {
                case ScrollBarButtonType.ThumbTracker:
                    _thumbAxis = ax;
                    _thumbGrab = ax.IsVertical ? pt.Y - ax.ThumbRect.Top : pt.X - ax.ThumbRect.Left;
                    Capture = true;
                    return;
                case ScrollBarButtonType.ZoomReset: ax.ScaleView.ZoomReset(1); break;
                case ScrollBarButtonType.SmallDecrement: ax.ScaleView.Scroll(ScrollType.SmallDecrement); break;
                case ScrollBarButtonType.SmallIncrement: ax.ScaleView.Scroll(ScrollType.SmallIncrement); break;
                case ScrollBarButtonType.LargeDecrement: ax.ScaleView.Scroll(ScrollType.LargeDecrement); break;
                case ScrollBarButtonType.LargeIncrement: ax.ScaleView.Scroll(ScrollType.LargeIncrement); break;
            }
            RaiseViewChanged(area, ax);
        }

        private void DragThumb(Point pt)
        {
            var ax = _thumbAxis;
            var track = ax.TrackRect;
            double min = ax.Minimum, max = ax.Maximum, size = ax.ScaleView.SizeInAxisUnits;
            if (double.IsNaN(min) || double.IsNaN(max) || max <= min) return;
            float trackLen = ax.IsVertical ? track.Height : track.Width;
            float thumbLen = ax.IsVertical ? ax.ThumbRect.Height : ax.ThumbRect.Width;
            if (trackLen - thumbLen <= 0) return;
            double f = ax.IsVertical
                ? 1 - (pt.Y - _thumbGrab - track.Top + thumbLen) / trackLen
                : (pt.X - _thumbGrab - track.Left) / trackLen;
            ax.ScaleView.Position = min + f * (max - min);
            ax.ScaleView.Clamp();
            RaiseViewChanged(ax.ChartArea, ax);
        }

        private void RaiseViewChanged(ChartArea area, Axis ax)
        {
            AxisViewChanged?.Invoke(this, new ViewEventArgs(ax, area, ax.ScaleView.Position, ax.ScaleView.Size, ax.ScaleView.SizeType));
        }

        private void UpdateToolTip(Point pt)
        {
            bool any = false;
            foreach (var s in Series) if (s.ToolTip.Length > 0) { any = true; break; }
            string text = "";
            if (any)
            {
                var ht = HitTest(pt.X, pt.Y);
                if (ht.ChartElementType == ChartElementType.DataPoint && ht.Series != null && ht.PointIndex >= 0)
                    text = ChartRenderer.ReplaceKeywords(ht.Series.Points[ht.PointIndex].ToolTip, ht.Series, ht.PointIndex);
            }
            if (text == _toolTipText) return;
            _toolTipText = text;
            if (_toolTip == null) _toolTip = new ToolTip();
            _toolTip.SetToolTip(this, text);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _toolTip?.Dispose();
            base.Dispose(disposing);
        }
    }

    public class BorderSkin : ChartElement
    {
        public BorderSkinStyle SkinStyle { get; set; }
        public Color BackColor { get; set; } = Color.Gray;
        public Color BorderColor { get; set; } = Color.Black;
        public Color PageColor { get; set; } = Color.White;
    }

    public class HitTestResult
    {
        public ChartElementType ChartElementType { get; set; } = ChartElementType.Nothing;
        public Series Series { get; set; }
        public int PointIndex { get; set; } = -1;
        public object Object { get; set; }
        public object SubObject { get; set; }
        public ChartArea ChartArea { get; set; }
        public Axis Axis { get; set; }
    }

    /// <summary>Drawing surface handed to PrePaint/PostPaint handlers, with the chart's relative (percent) coordinate helpers.</summary>
    public class ChartGraphics
    {
        private readonly Chart _chart;
        private readonly Rectangle _bounds;

        internal ChartGraphics(Chart chart, Graphics g, Rectangle bounds) { _chart = chart; Graphics = g; _bounds = bounds; }

        public Graphics Graphics { get; set; }

        public PointF GetAbsolutePoint(PointF point) { return new PointF(_bounds.X + point.X * _bounds.Width / 100f, _bounds.Y + point.Y * _bounds.Height / 100f); }
        public SizeF GetAbsoluteSize(SizeF size) { return new SizeF(size.Width * _bounds.Width / 100f, size.Height * _bounds.Height / 100f); }
        public RectangleF GetAbsoluteRectangle(RectangleF rectangle) { return new RectangleF(GetAbsolutePoint(rectangle.Location), GetAbsoluteSize(rectangle.Size)); }
        public PointF GetRelativePoint(PointF point) { return new PointF((point.X - _bounds.X) * 100f / Math.Max(1, _bounds.Width), (point.Y - _bounds.Y) * 100f / Math.Max(1, _bounds.Height)); }
        public SizeF GetRelativeSize(SizeF size) { return new SizeF(size.Width * 100f / Math.Max(1, _bounds.Width), size.Height * 100f / Math.Max(1, _bounds.Height)); }
        public RectangleF GetRelativeRectangle(RectangleF rectangle) { return new RectangleF(GetRelativePoint(rectangle.Location), GetRelativeSize(rectangle.Size)); }

        /// <summary>Position (percent of the chart) of an axis value.</summary>
        public double GetPositionFromAxis(string chartAreaName, AxisName axis, double axisValue)
        {
            var area = _chart.ChartAreas[chartAreaName];
            var ax = axis == AxisName.X ? area.AxisX : axis == AxisName.Y ? area.AxisY : axis == AxisName.X2 ? area.AxisX2 : area.AxisY2;
            return ax.ValueToPosition(axisValue);
        }
    }

    public class ChartPaintEventArgs : EventArgs
    {
        internal ChartPaintEventArgs(Chart chart, object element, Graphics g, Rectangle bounds)
        {
            Chart = chart;
            ChartElement = element;
            ChartGraphics = new ChartGraphics(chart, g, bounds);
            Position = new ElementPosition(0, 0, 100, 100);
        }

        public Chart Chart { get; }
        public object ChartElement { get; }
        public ChartGraphics ChartGraphics { get; }
        public ElementPosition Position { get; }
    }

    public class ViewEventArgs : EventArgs
    {
        public ViewEventArgs(Axis axis, double newPosition) : this(axis, axis?.ChartArea, newPosition, double.NaN, DateTimeIntervalType.Auto) { }
        public ViewEventArgs(Axis axis, double newPosition, double newSize, DateTimeIntervalType newSizeType) : this(axis, axis?.ChartArea, newPosition, newSize, newSizeType) { }
        internal ViewEventArgs(Axis axis, ChartArea area, double newPosition, double newSize, DateTimeIntervalType newSizeType)
        {
            Axis = axis; ChartArea = area; NewPosition = newPosition; NewSize = newSize; NewSizeType = newSizeType;
        }

        public Axis Axis { get; }
        public ChartArea ChartArea { get; }
        public double NewPosition { get; set; }
        public double NewSize { get; set; }
        public DateTimeIntervalType NewSizeType { get; set; }
    }

    public class CursorEventArgs : EventArgs
    {
        public CursorEventArgs(ChartArea chartArea, Axis axis, double newPosition)
        {
            ChartArea = chartArea; Axis = axis; NewPosition = newPosition; NewSelectionStart = double.NaN; NewSelectionEnd = double.NaN;
        }

        public CursorEventArgs(ChartArea chartArea, Axis axis, double newSelectionStart, double newSelectionEnd)
        {
            ChartArea = chartArea; Axis = axis; NewPosition = double.NaN; NewSelectionStart = newSelectionStart; NewSelectionEnd = newSelectionEnd;
        }

        public ChartArea ChartArea { get; }
        public Axis Axis { get; }
        public double NewPosition { get; set; }
        public double NewSelectionStart { get; set; }
        public double NewSelectionEnd { get; set; }
    }

    public enum ScrollBarButtonType { ThumbTracker, SmallDecrement, SmallIncrement, LargeDecrement, LargeIncrement, ZoomReset }

    public class ScrollBarEventArgs : EventArgs
    {
        internal ScrollBarEventArgs(Axis axis, ChartArea area, ScrollBarButtonType type, int x, int y)
        {
            Axis = axis; ChartArea = area; ButtonType = type; MousePositionX = x; MousePositionY = y;
        }

        public Axis Axis { get; }
        public ChartArea ChartArea { get; }
        public ScrollBarButtonType ButtonType { get; }
        public bool IsHandled { get; set; }
        public int MousePositionX { get; }
        public int MousePositionY { get; }
    }

    /// <summary>Prints the chart: a PrintDocument whose pages show the chart, with preview and page setup.</summary>
    public class PrintingManager : IDisposable
    {
        private readonly Chart _chart;
        private PrintDocument _doc;

        public PrintingManager(Chart chart) { _chart = chart; }

        public PrintDocument PrintDocument
        {
            get
            {
                if (_doc == null)
                {
                    _doc = new PrintDocument();
                    _doc.PrintPage += (s, e) => PrintPaint(e.Graphics, e.MarginBounds);
                }
                return _doc;
            }
            set { _doc = value; }
        }

        /// <summary>Draws the chart into the given rectangle of a printer (or any) graphics.</summary>
        public void PrintPaint(Graphics graphics, Rectangle position)
        {
            var state = graphics.Save();
            try
            {
                graphics.SetClip(position);
                graphics.TranslateTransform(position.X, position.Y);
                _chart.Draw(graphics, new Rectangle(0, 0, position.Width, position.Height), false);
            }
            finally
            {
                graphics.Restore(state);
                _chart.LayoutNow();
            }
        }

        public void Print(bool showPrintDialog)
        {
            if (showPrintDialog)
            {
                using (var dlg = new PrintDialog { Document = PrintDocument, UseEXDialog = true })
                    if (dlg.ShowDialog(_chart.FindForm()) != DialogResult.OK) return;
            }
            PrintDocument.Print();
        }

        public void PrintPreview()
        {
            using (var dlg = new PrintPreviewDialog { Document = PrintDocument })
                dlg.ShowDialog(_chart.FindForm());
        }

        public void PageSetup()
        {
            using (var dlg = new PageSetupDialog { Document = PrintDocument })
                dlg.ShowDialog(_chart.FindForm());
        }

        public void Dispose() { _doc?.Dispose(); }
    }
}
