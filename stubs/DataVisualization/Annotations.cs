// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: annotations (text, rectangle and callout notes) placed in percent of
// the chart or anchored to a data point; the user can select, move, resize and edit them.
using System.Drawing;
using System.Drawing.Drawing2D;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public abstract class Annotation : ChartNamedElement
    {
        private double _x = double.NaN, _y = double.NaN, _width = double.NaN, _height = double.NaN;
        private double _anchorX = double.NaN, _anchorY = double.NaN;
        private DataPoint _anchorDataPoint;
        private Color _foreColor = Color.Black, _backColor = Color.Empty;
        private Font _font = Chart.DefaultChartFont;
        private bool _isSelected;

        // Distance (percent of the chart's height) between an anchor and the note above it.
        internal double AnchorOffsetY;
        internal static readonly Color LineColor = Color.Black;

        // Pixel box and anchor of the last layout, used for hit testing and dragging.
        internal RectangleF Box;
        internal PointF AnchorPixel;
        internal bool HasAnchorPixel;

        /// <summary>Left edge in percent of the chart's width; NaN places the note by its anchor.</summary>
        public double X { get { return _x; } set { _x = value; Invalidate(); } }
        public double Y { get { return _y; } set { _y = value; Invalidate(); } }
        /// <summary>Size in percent of the chart; NaN sizes the note to its text.</summary>
        public double Width { get { return _width; } set { _width = value; Invalidate(); } }
        public double Height { get { return _height; } set { _height = value; Invalidate(); } }
        /// <summary>Anchor point in percent of the chart, used when no AnchorDataPoint is set.</summary>
        public double AnchorX { get { return _anchorX; } set { _anchorX = value; Invalidate(); } }
        public double AnchorY { get { return _anchorY; } set { _anchorY = value; Invalidate(); } }
        public DataPoint AnchorDataPoint { get { return _anchorDataPoint; } set { _anchorDataPoint = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value ?? Chart.DefaultChartFont; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public bool IsSelected { get { return _isSelected; } set { _isSelected = value; Invalidate(); } }
        /// <summary>The user may drag the note.</summary>
        public bool AllowMoving { get; set; }
        /// <summary>The user may drag the anchor point (it then stays at that place of the chart).</summary>
        public bool AllowAnchorMoving { get; set; }
        /// <summary>A click selects the note.</summary>
        public bool AllowSelecting { get; set; }
        /// <summary>A double click on the selected note edits its text.</summary>
        public bool AllowTextEditing { get; set; }
        /// <summary>The user may drag the selected note's corners.</summary>
        public bool AllowResizing { get; set; }
        public string ToolTip { get; set; } = "";

        /// <summary>Sets Width and Height (percent of the chart) so that the text fits.</summary>
        public void ResizeToContent()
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

        internal abstract void Draw(Graphics g);
    }

    public class TextAnnotation : Annotation
    {
        private string _text = "";

        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public bool IsMultiline { get; set; }

        internal void DrawText(Graphics g, RectangleF r)
        {
            using (var b = new SolidBrush(ForeColor))
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                if (!IsMultiline) sf.FormatFlags |= StringFormatFlags.NoWrap;
                g.DrawString(_text, Font, b, r, sf);
            }
        }

        internal override void Draw(Graphics g) { DrawText(g, Box); }
    }

    public class RectangleAnnotation : TextAnnotation
    {
        public RectangleAnnotation() { BackColor = Color.LightGray; }

        internal override void Draw(Graphics g)
        {
            var r = Box;
            if (!BackColor.IsEmpty) using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
            using (var p = new Pen(LineColor)) g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            DrawText(g, r);
        }
    }

    /// <summary>A boxed note with a pointer to its anchor (a data point or a place on the chart).</summary>
    public class CalloutAnnotation : TextAnnotation
    {
        public CalloutAnnotation() { BackColor = Color.White; AnchorOffsetY = 3; }

        internal override void Draw(Graphics g)
        {
            var r = Box;
            if (HasAnchorPixel && !r.Contains(AnchorPixel))
            {
                // The pointer runs from the nearest point of the box to the anchor.
                float cx = Math.Max(r.Left, Math.Min(r.Right, AnchorPixel.X));
                float cy = Math.Max(r.Top, Math.Min(r.Bottom, AnchorPixel.Y));
                using (var p = new Pen(LineColor) { CustomEndCap = new AdjustableArrowCap(4, 4) })
                    g.DrawLine(p, cx, cy, AnchorPixel.X, AnchorPixel.Y);
            }
            if (!BackColor.IsEmpty) using (var b = new SolidBrush(BackColor)) g.FillRectangle(b, r);
            using (var p = new Pen(LineColor)) g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            DrawText(g, r);
        }
    }
}
