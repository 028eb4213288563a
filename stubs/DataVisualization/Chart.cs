// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: the Chart control (data model, painting, mouse zoom/cursor/annotation
// handling, hit testing, image export and printing).
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>
    /// A charting control that holds its series, areas, legends, titles and annotations in
    /// collections tied back to it. Each paint, layout pass, hit test, export or print builds a new
    /// ChartRenderer over that data. EnsureLayout runs a pass that draws nothing, on a 1×1 bitmap,
    /// when no layout is current. A resize marks the layout stale, and DrawDetached lays out again
    /// after drawing at another size, so mouse handling keeps on-screen positions. A left press is
    /// tried against scroll bars, then handles of selected notes, then notes, then cursor selection
    /// in a plotting area. The kind chosen stays in _drag until release, when a selection of at
    /// least three pixels on a zoomable axis zooms it.
    /// </summary>
    public class Chart : Control, ISupportInitialize
    {
        internal static readonly Font DefaultChartFont = new Font("Microsoft Sans Serif", 8f);

        private int _initDepth;
        private bool _layoutDone;
        private ChartColorPalette _palette = ChartColorPalette.BrightPastel;
        private Color _borderlineColor = Color.Black, _backSecondaryColor = Color.Empty;
        private ChartDashStyle _borderlineDashStyle = ChartDashStyle.NotSet;
        private ToolTip _toolTip;
        private string _toolTipText = "";

        // Mouse interaction state.
        private enum Drag { None, Move, Resize, Anchor, Select, Thumb }
        private Drag _drag;
        private Annotation _dragAnnotation;
        private PointF _dragOffset;
        private int _dragCorner;
        private ChartArea _selArea;
        private Axis _thumbAxis;
        private float _thumbGrab;
        private TextBox _editor;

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
        }

        protected override Size DefaultSize => new Size(300, 300);

        public SeriesCollection Series { get; }
        public ChartAreaCollection ChartAreas { get; }
        public LegendCollection Legends { get; }
        public TitleCollection Titles { get; }
        public AnnotationCollection Annotations { get; }
        public PrintingManager Printing { get; }

        [DefaultValue(typeof(Color), "White")]
        public override Color BackColor { get { return base.BackColor; } set { base.BackColor = value; } }
        /// <summary>Second colour of a gradient background; the background is drawn plain here, so it is only kept.</summary>
        public Color BackSecondaryColor { get { return _backSecondaryColor; } set { _backSecondaryColor = value; } }
        /// <summary>Colours for series without their own; None and the default both use this chart's own set.</summary>
        public ChartColorPalette Palette { get { return _palette; } set { _palette = value; InvalidateChart(); } }
        public Color BorderlineColor { get { return _borderlineColor; } set { _borderlineColor = value; InvalidateChart(); } }
        /// <summary>A border is drawn once a style other than NotSet is chosen.</summary>
        public ChartDashStyle BorderlineDashStyle { get { return _borderlineDashStyle; } set { _borderlineDashStyle = value; InvalidateChart(); } }
        public AntiAliasingStyles AntiAliasing { get; set; } = AntiAliasingStyles.All;
        /// <summary>True: an error while painting is swallowed instead of thrown.</summary>
        public bool SuppressExceptions { get; set; }

        /// <summary>Raised after the chart has been painted on screen.</summary>
        public event EventHandler<ChartPaintEventArgs> PostPaint;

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
                new ChartRenderer(this).Render(e.Graphics, ClientRectangle, true);
                _layoutDone = true;
                // Raised once for each screen paint, with only the chart in its arguments; the
                // .NET chart raises PostPaint for each painted element, such as the chart and each
                // ChartArea, with that element given in ChartElement.
                PostPaint?.Invoke(this, new ChartPaintEventArgs(this));
            }
            catch (Exception ex)
            {
                if (!SuppressExceptions) throw;
                Diagnostics.Trace.WriteLine("Chart: " + ex.Message);
            }
            base.OnPaint(e);
        }

        /// <summary>Draws the chart at a given size (export and printing), then restores the on-screen layout.</summary>
        internal void DrawDetached(Graphics g, Rectangle bounds)
        {
            try
            {
                new ChartRenderer(this).Render(g, bounds, true);
            }
            finally
            {
                LayoutNow();
            }
        }

        protected override void OnResize(EventArgs e)
        {
            _layoutDone = false;
            base.OnResize(e);
        }

        // ---------------------------------------------------------------- image export

        public void SaveImage(Stream imageStream, ChartImageFormat format)
        {
            int w = Math.Max(1, Width), h = Math.Max(1, Height);
            if (format == ChartImageFormat.Emf)
            {
                // Mono's GDI+ cannot record metafiles, so the chart is drawn into a bitmap at three
                // times its size and stored in the metafile as one bitmap record over its frame.
                const int scale = 3;
                using (var big = new Bitmap(w * scale, h * scale, PixelFormat.Format24bppRgb))
                {
                    using (var g = Graphics.FromImage(big))
                    {
                        g.ScaleTransform(scale, scale);
                        DrawDetached(g, new Rectangle(0, 0, w, h));
                    }
                    EmfWriter.Write(imageStream, big, w, h);
                }
                return;
            }
            // Every format other than Emf is written as BMP here, unlike the .NET chart, whose
            // SaveImage writes the format asked for, such as PNG or JPEG.
            using (var bmp = new Bitmap(w, h, PixelFormat.Format24bppRgb))
            {
                using (var g = Graphics.FromImage(bmp)) DrawDetached(g, new Rectangle(0, 0, w, h));
                bmp.Save(imageStream, ImageFormat.Bmp);
            }
        }

        // ---------------------------------------------------------------- hit testing

        /// <summary>What lies at a pixel of the chart (data point, plotting area, legend item, title, annotation...).</summary>
        public HitTestResult HitTest(int x, int y) { return new ChartRenderer(this).HitTest(x, y); }

        // ---------------------------------------------------------------- mouse and keyboard

        protected override void OnMouseDown(MouseEventArgs e)
        {
            EndEdit(true);
            // The chart takes the focus, so that its KeyDown handlers (Delete on a selected note) run.
            if (CanFocus && !Focused) Focus();
            if (e.Button == MouseButtons.Left) MouseDownChart(e.Location);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            MouseMoveChart(e.Location);
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left) MouseUpChart();
            base.OnMouseUp(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            foreach (var a in Annotations)
                if (a.IsSelected && a.AllowTextEditing && a is TextAnnotation ta && a.Box.Contains(e.Location)) { BeginEdit(ta); break; }
            base.OnMouseDoubleClick(e);
        }

        private static RectangleF HandleRect(PointF c) { return new RectangleF(c.X - 4, c.Y - 4, 8, 8); }

        private static PointF[] Corners(RectangleF r)
        {
            return new[] { new PointF(r.Left, r.Top), new PointF(r.Right, r.Top), new PointF(r.Left, r.Bottom), new PointF(r.Right, r.Bottom) };
        }

        private void MouseDownChart(Point pt)
        {
            EnsureLayout();
            _drag = Drag.None;

            // Scroll bars first.
            foreach (var area in ChartAreas)
                foreach (var ax in area.Axes)
                {
                    if (!ax.ScrollBar.IsVisible || !ax.ScrollRect.Contains(pt)) continue;
                    ScrollBarClick(ax, pt);
                    return;
                }

            // Handles of the selected notes: corners resize, the anchor point moves the anchor.
            for (int i = Annotations.Count - 1; i >= 0; i--)
            {
                var a = Annotations[i];
                if (!a.IsSelected) continue;
                if (a.AllowResizing)
                {
                    var cs = Corners(a.Box);
                    for (int k = 0; k < 4; k++)
                        if (HandleRect(cs[k]).Contains(pt)) { StartDrag(Drag.Resize, a, pt); _dragCorner = k; return; }
                }
                if (a.AllowAnchorMoving && a.HasAnchorPixel && HandleRect(a.AnchorPixel).Contains(pt)) { StartDrag(Drag.Anchor, a, pt); return; }
            }

            // Then the notes themselves, topmost first.
            Annotation hit = null;
            for (int i = Annotations.Count - 1; i >= 0; i--)
            {
                var a = Annotations[i];
                if ((a.AllowSelecting || a.AllowMoving) && a.Box.Contains(pt)) { hit = a; break; }
            }
            foreach (var a in Annotations)
            {
                bool sel = a == hit && a.AllowSelecting;
                if (a.IsSelected != sel) a.IsSelected = sel;
            }
            if (hit != null)
            {
                if (hit.AllowMoving) StartDrag(Drag.Move, hit, pt);
                return;
            }

            // Then cursors and range selection in a plotting area.
            foreach (var area in ChartAreas)
            {
                if (!area.PlotRect.Contains(pt)) continue;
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
                    if (cur.IsUserEnabled) cur.Position = v;
                }
                if (any) { _selArea = area; _drag = Drag.Select; Capture = true; }
                return;
            }
        }

        private void StartDrag(Drag kind, Annotation a, Point pt)
        {
            _drag = kind;
            _dragAnnotation = a;
            _dragOffset = new PointF(pt.X - a.Box.X, pt.Y - a.Box.Y);
            Capture = true;
        }

        private double PctX(float px) { return px * 100.0 / Math.Max(1, Width); }
        private double PctY(float px) { return px * 100.0 / Math.Max(1, Height); }

        private void MouseMoveChart(Point pt)
        {
            var a = _dragAnnotation;
            switch (_drag)
            {
                case Drag.Move:
                    a.X = PctX(pt.X - _dragOffset.X);
                    a.Y = PctY(pt.Y - _dragOffset.Y);
                    return;
                case Drag.Resize:
                    {
                        var r = a.Box;
                        float left = r.Left, top = r.Top, right = r.Right, bottom = r.Bottom;
                        if (_dragCorner == 0 || _dragCorner == 2) left = Math.Min(pt.X, right - 8); else right = Math.Max(pt.X, left + 8);
                        if (_dragCorner < 2) top = Math.Min(pt.Y, bottom - 8); else bottom = Math.Max(pt.Y, top + 8);
                        a.X = PctX(left); a.Y = PctY(top); a.Width = PctX(right - left); a.Height = PctY(bottom - top);
                        a.Box = RectangleF.FromLTRB(left, top, right, bottom);
                        return;
                    }
                case Drag.Anchor:
                    if (double.IsNaN(a.X) || double.IsNaN(a.Y)) { a.X = PctX(a.Box.X); a.Y = PctY(a.Box.Y); }
                    a.AnchorDataPoint = null;
                    a.AnchorX = PctX(pt.X);
                    a.AnchorY = PctY(pt.Y);
                    return;
                case Drag.Thumb:
                    DragThumb(pt);
                    return;
                case Drag.Select:
                    {
                        var area = _selArea;
                        float cx = Math.Max(area.PlotRect.Left, Math.Min(area.PlotRect.Right, pt.X));
                        float cy = Math.Max(area.PlotRect.Top, Math.Min(area.PlotRect.Bottom, pt.Y));
                        foreach (var cur in new[] { area.CursorX, area.CursorY })
                        {
                            var ax = cur.Axis;
                            if (ax == null || !cur.IsUserSelectionEnabled) continue;
                            double v = cur.Round(ax.PixelPositionToValue(cur.IsX ? cx : cy));
                            cur.SelectionEnd = v;
                            if (cur.IsUserEnabled) cur.Position = v;
                        }
                        Invalidate();
                        return;
                    }
            }
            UpdateToolTip(pt);
        }

        private void MouseUpChart()
        {
            var kind = _drag;
            _drag = Drag.None;
            _dragAnnotation = null;
            _thumbAxis = null;
            Capture = false;
            if (kind != Drag.Select) return;
            var area = _selArea;
            _selArea = null;
            foreach (var cur in new[] { area.CursorX, area.CursorY })
            {
                var ax = cur.Axis;
                if (ax == null || !cur.IsUserSelectionEnabled || double.IsNaN(cur.SelectionStart) || double.IsNaN(cur.SelectionEnd)) continue;
                double lo = Math.Min(cur.SelectionStart, cur.SelectionEnd), hi = Math.Max(cur.SelectionStart, cur.SelectionEnd);
                // A range of a few pixels or more zooms a zoomable axis; the selection then goes.
                if (ax.ScaleView.Zoomable && Math.Abs(ax.ToPixel(hi) - ax.ToPixel(lo)) >= 3)
                {
                    ax.ScaleView.Zoom(lo, hi - lo, DateTimeIntervalType.Number, true);
                    cur.SelectionStart = double.NaN;
                    cur.SelectionEnd = double.NaN;
                }
            }
            Invalidate();
        }

        private void ScrollBarClick(Axis ax, Point pt)
        {
            if (ax.ResetRect.Contains(pt)) ax.ScaleView.ZoomReset(1);
            else if (ax.DecRect.Contains(pt)) ax.ScaleView.Scroll(ScrollType.SmallDecrement);
            else if (ax.IncRect.Contains(pt)) ax.ScaleView.Scroll(ScrollType.SmallIncrement);
            else if (ax.ThumbRect.Contains(pt))
            {
                _drag = Drag.Thumb;
                _thumbAxis = ax;
                _thumbGrab = ax.IsVertical ? pt.Y - ax.ThumbRect.Top : pt.X - ax.ThumbRect.Left;
                Capture = true;
            }
            else
            {
                bool before = ax.IsVertical ? pt.Y > ax.ThumbRect.Bottom : pt.X < ax.ThumbRect.Left;
                ax.ScaleView.Scroll(before ? ScrollType.LargeDecrement : ScrollType.LargeIncrement);
            }
        }

        private void DragThumb(Point pt)
        {
            var ax = _thumbAxis;
            var track = ax.TrackRect;
            double min = ax.Minimum, max = ax.Maximum;
            if (double.IsNaN(min) || double.IsNaN(max) || max <= min) return;
            float trackLen = ax.IsVertical ? track.Height : track.Width;
            float thumbLen = ax.IsVertical ? ax.ThumbRect.Height : ax.ThumbRect.Width;
            if (trackLen - thumbLen <= 0) return;
            double f = ax.IsVertical
                ? (track.Bottom - (pt.Y - _thumbGrab) - thumbLen) / trackLen
                : (pt.X - _thumbGrab - track.Left) / trackLen;
            ax.ScaleView.Position = min + f * (max - min);
            ax.ScaleView.Clamp();
        }

        private void UpdateToolTip(Point pt)
        {
            string text = "";
            bool any = false;
            foreach (var s in Series) if (s.ToolTip.Length > 0) { any = true; break; }
            foreach (var a in Annotations) if (a.ToolTip.Length > 0) { any = true; break; }
            if (any)
            {
                var ht = HitTest(pt.X, pt.Y);
                if (ht.ChartElementType == ChartElementType.DataPoint)
                    text = ChartRenderer.ReplaceKeywords(ht.Series.Points[ht.PointIndex].ToolTip, ht.Series, ht.PointIndex);
                else if (ht.ChartElementType == ChartElementType.Annotation)
                    text = ((Annotation)ht.Object).ToolTip;
            }
            if (text == _toolTipText) return;
            _toolTipText = text;
            if (_toolTip == null) _toolTip = new ToolTip();
            _toolTip.SetToolTip(this, text);
        }

        // ---------------------------------------------------------------- text editing of notes

        private void BeginEdit(TextAnnotation a)
        {
            EndEdit(true);
            var r = Rectangle.Round(a.Box);
            _editor = new TextBox
            {
                Multiline = a.IsMultiline,
                Text = a.Text,
                Font = a.Font,
                Bounds = new Rectangle(r.X, r.Y, Math.Max(40, r.Width), Math.Max(20, r.Height)),
                Tag = a
            };
            _editor.KeyDown += (s, e) =>
            {
                if (e.KeyCode == Keys.Escape) { EndEdit(false); e.Handled = true; }
                else if (e.KeyCode == Keys.Enter && (!_editor.Multiline || e.Control)) { EndEdit(true); e.Handled = true; }
            };
            _editor.Leave += (s, e) => EndEdit(true);
            Controls.Add(_editor);
            _editor.Focus();
            _editor.SelectAll();
        }

        private void EndEdit(bool keep)
        {
            var ed = _editor;
            if (ed == null) return;
            _editor = null;
            if (keep) ((TextAnnotation)ed.Tag).Text = ed.Text;
            Controls.Remove(ed);
            ed.Dispose();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _toolTip?.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>
    /// Carries only the element type, series, point index and object; the .NET HitTestResult also
    /// reports the ChartArea, Axis and SubObject at the point.
    /// </summary>
    public class HitTestResult
    {
        public ChartElementType ChartElementType { get; internal set; } = ChartElementType.Nothing;
        public Series Series { get; internal set; }
        public int PointIndex { get; internal set; } = -1;
        public object Object { get; internal set; }
    }

    /// <summary>
    /// Holds only the chart; the .NET event arguments also give the painted ChartElement, a
    /// ChartGraphics to draw with and the element's Position.
    /// </summary>
    public class ChartPaintEventArgs : EventArgs
    {
        internal ChartPaintEventArgs(Chart chart) { Chart = chart; }

        public Chart Chart { get; }
    }

    /// <summary>Prints the chart: a PrintDocument whose pages show the chart, and its print preview.</summary>
    public class PrintingManager
    {
        private readonly Chart _chart;
        private PrintDocument _doc;

        public PrintingManager(Chart chart) { _chart = chart; }

        /// <summary>The document printed; the one made here draws the chart into each page's margins.</summary>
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
                _chart.DrawDetached(graphics, new Rectangle(0, 0, position.Width, position.Height));
            }
            finally
            {
                graphics.Restore(state);
            }
        }

        public void PrintPreview()
        {
            using (var dlg = new PrintPreviewDialog { Document = PrintDocument })
                dlg.ShowDialog(_chart.FindForm());
        }
    }
}
