// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: annotations (text, rectangle and callout notes) placed in percent of
// the chart or anchored to a data point; the user can select and move them with the mouse.
using System.Drawing;
using System.Drawing.Drawing2D;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public abstract class Annotation : ChartNamedElement
    {
        private double _x = double.NaN, _y = double.NaN, _width = double.NaN, _height = double.NaN;
        private double _anchorX = double.NaN, _anchorY = double.NaN, _anchorOffsetX, _anchorOffsetY;
        private DataPoint _anchorDataPoint;
        private Color _foreColor = Color.Black, _backColor = Color.Empty, _lineColor = Color.Black;
        private Font _font = Chart.DefaultChartFont;
        private bool _visible = true, _isSelected;

        // Pixel box and anchor of the last drawing, used for hit testing and dragging.
        internal RectangleF Box;
        internal PointF AnchorPixel;
        internal bool HasAnchorPixel;

        public abstract string AnnotationType { get; }

        public virtual double X { get { return _x; } set { _x = value; Invalidate(); } }
        public virtual double Y { get { return _y; } set { _y = value; Invalidate(); } }
        public virtual double Width { get { return _width; } set { _width = value; Invalidate(); } }
        public virtual double Height { get { return _height; } set { _height = value; Invalidate(); } }
        public double Right { get { return _x + _width; } set { _width = value - _x; Invalidate(); } }
        public double Bottom { get { return _y + _height; } set { _height = value - _y; Invalidate(); } }
        public double AnchorX { get { return _anchorX; } set { _anchorX = value; Invalidate(); } }
        public double AnchorY { get { return _anchorY; } set { _anchorY = value; Invalidate(); } }
        public double AnchorOffsetX { get { return _anchorOffsetX; } set { _anchorOffsetX = value; Invalidate(); } }
        public double AnchorOffsetY { get { return _anchorOffsetY; } set { _anchorOffsetY = value; Invalidate(); } }
        public ContentAlignment AnchorAlignment { get; set; } = ContentAlignment.BottomCenter;
        public DataPoint AnchorDataPoint { get { return _anchorDataPoint; } set { _anchorDataPoint = value; Invalidate(); } }
        public string AnchorDataPointName { get; set; } = "";
        public Axis AxisX { get; set; }
        public Axis AxisY { get; set; }
        public string AxisXName { get; set; } = "";
        public string AxisYName { get; set; } = "";
        public string ClipToChartArea { get; set; } = "NotSet";
        public bool IsSizeAlwaysRelative { get; set; } = true;
        public virtual ContentAlignment Alignment { get; set; } = ContentAlignment.MiddleCenter;
        public virtual Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public virtual Font Font { get { return _font; } set { _font = value ?? Chart.DefaultChartFont; Invalidate(); } }
        public virtual Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public virtual Color BackSecondaryColor { get; set; } = Color.Empty;
        public virtual GradientStyle BackGradientStyle { get; set; }
        public virtual Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public virtual int LineWidth { get; set; } = 1;
        public virtual ChartDashStyle LineDashStyle { get; set; } = ChartDashStyle.Solid;
        public virtual TextStyle TextStyle { get; set; }
        public int ShadowOffset { get; set; }
        public Color ShadowColor { get; set; } = Color.FromArgb(128, 0, 0, 0);
        public virtual bool Visible { get { return _visible; } set { _visible = value; Invalidate(); } }
        public virtual bool IsSelected { get { return _isSelected; } set { _isSelected = value; Invalidate(); } }
        public virtual bool AllowMoving { get; set; }
        public virtual bool AllowAnchorMoving { get; set; }
        public virtual bool AllowSelecting { get; set; }
        public virtual bool AllowTextEditing { get; set; }
        public virtual bool AllowResizing { get; set; }
        public virtual bool AllowPathEditing { get; set; }
        public string ToolTip { get; set; } = "";

        public void SetAnchor(DataPoint dataPoint) { AnchorDataPoint = dataPoint; }
        public void SetAnchor(DataPoint dataPoint1, DataPoint dataPoint2) { AnchorDataPoint = dataPoint1; }

        public void BringToFront()
        {
            var col = Parent as Chart;
            if (col == null) return;
            col.Annotations.Remove(this);
            col.Annotations.Add(this);
        }

        public void SendToBack()
        {
            var col = Parent as Chart;
            if (col == null) return;
            col.Annotations.Remove(this);
            col.Annotations.Insert(0, this);
        }

        /// <summary>Interactive placement is not offered by this stand-in; the annotation keeps its set position.</summary>
        public virtual void BeginPlacement() { }
        public virtual void EndPlacement() { }

        /// <summary>Sets Width and Height (percent of the chart) so that the text fits.</summary>
        public virtual void ResizeToContent()
        {
            var c = Chart;
            if (c == null) return;
            string text = (this as TextAnnotation)?.Text ?? "";
            SizeF sz;
            using (var bmp = new Bitmap(1, 1))
            using (var g = Graphics.FromImage(bmp))
                sz = g.MeasureString(text.Length == 0 ? " " : text, Font);
            const float pad = 6;
            _width = (sz.Width + pad * 2) * 100.0 / Math.Max(1, c.Width);
            _height = (sz.Height + pad * 2) * 100.0 / Math.Max(1, c.Height);
            Invalidate();
        }

        internal virtual void Draw(Graphics g) { }
    }

    public class TextAnnotation : Annotation
    {
        private string _text = "";

        public override string AnnotationType => "Text";
        public virtual string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public virtual bool IsMultiline { get; set; }

        internal void DrawText(Graphics g, RectangleF r)
        {
            using (var b = new SolidBrush(ForeColor))
            using (var sf = ChartRenderer.Format(Alignment))
            {
                if (!IsMultiline) sf.FormatFlags |= StringFormatFlags.NoWrap;
                g.DrawString(_text, Font, b, r, sf);
            }
        }

        internal override void Draw(Graphics g) { DrawText(g, Box); }
    }

    public class RectangleAnnotation : TextAnnotation
    {
        public override string AnnotationType => "Rectangle";
        public RectangleAnnotation() { BackColor = Color.LightGray; }

        internal override void Draw(Graphics g)
        {
            var r = Box;
            if (!BackColor.IsEmpty) using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
            if (!LineColor.IsEmpty && LineWidth > 0)
                using (var p = ChartRenderer.MakePen(LineColor, LineWidth, LineDashStyle)) g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            DrawText(g, r);
        }
    }

    public class CalloutAnnotation : TextAnnotation
    {
        public override string AnnotationType => "Callout";
        // The note sits a little above its anchor so that its pointer shows.
        public CalloutAnnotation() { BackColor = Color.White; AnchorOffsetY = 3; }

        public CalloutStyle CalloutStyle { get; set; } = CalloutStyle.Rectangle;
        public LineAnchorCapStyle CalloutAnchorCap { get; set; } = LineAnchorCapStyle.Arrow;

        internal override void Draw(Graphics g)
        {
            var r = Box;
            if (HasAnchorPixel && !r.Contains(AnchorPixel) && LineWidth > 0)
            {
                // The pointer runs from the nearest edge point of the box to the anchor.
                float cx = Math.Max(r.Left, Math.Min(r.Right, AnchorPixel.X));
                float cy = Math.Max(r.Top, Math.Min(r.Bottom, AnchorPixel.Y));
                using (var p = ChartRenderer.MakePen(LineColor, LineWidth, LineDashStyle))
                {
                    if (CalloutAnchorCap == LineAnchorCapStyle.Arrow) p.CustomEndCap = new AdjustableArrowCap(4, 4);
                    g.DrawLine(p, cx, cy, AnchorPixel.X, AnchorPixel.Y);
                }
            }
            if (CalloutStyle != CalloutStyle.SimpleLine)
            {
                if (!BackColor.IsEmpty) using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
                if (!LineColor.IsEmpty && LineWidth > 0)
                    using (var p = ChartRenderer.MakePen(LineColor, LineWidth, LineDashStyle)) g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            }
            DrawText(g, r);
        }
    }

    public enum LineAnchorCapStyle { None, Arrow, Diamond, Square, Round }
}
