// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: chart areas, axes and what hangs on them (labels, grids, tick marks,
// scale view, scroll bar, cursors, strip lines, custom labels), legends and titles.
using System.Collections.Generic;
using System.Drawing;

namespace System.Windows.Forms.DataVisualization.Charting
{
    public class LabelStyle : ChartElement
    {
        private bool _enabled = true, _isStaggered, _isEndLabelVisible = true, _truncated;
        private string _format = "";
        private Font _font = Chart.DefaultChartFont;
        private Color _foreColor = Color.Black;
        private int _angle;
        private double _interval = double.NaN, _intervalOffset = double.NaN;
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.NotSet;

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public string Format { get { return _format; } set { _format = value ?? ""; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public int Angle { get { return _angle; } set { if (value < -90 || value > 90) throw new ArgumentOutOfRangeException(nameof(value)); _angle = value; Invalidate(); } }
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
        public bool IsStaggered { get { return _isStaggered; } set { _isStaggered = value; Invalidate(); } }
        public bool IsEndLabelVisible { get { return _isEndLabelVisible; } set { _isEndLabelVisible = value; Invalidate(); } }
        /// <summary>Labels are never cut at the chart's edge here; the setting is kept for the callers.</summary>
        public bool TruncatedLabels { get { return _truncated; } set { _truncated = value; Invalidate(); } }
    }

    public class Grid : ChartElement
    {
        private bool _enabled;
        private Color _lineColor = Color.Black;
        private int _lineWidth = 1;
        private ChartDashStyle _lineDashStyle = ChartDashStyle.Solid;
        private double _interval = double.NaN, _intervalOffset = double.NaN;
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.NotSet;
        internal readonly bool Minor;

        /// <summary>
        /// Internal here, as is the TickMark constructor below, so callers cannot create their own
        /// grids or tick marks; the library gives Grid and TickMark public constructors.
        /// </summary>
        internal Grid(bool minor, bool enabled) { Minor = minor; _enabled = enabled; }

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public int LineWidth { get { return _lineWidth; } set { _lineWidth = value; Invalidate(); } }
        public ChartDashStyle LineDashStyle { get { return _lineDashStyle; } set { _lineDashStyle = value; Invalidate(); } }
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
    }

    public class TickMark : Grid
    {
        private float _size = 1;

        internal TickMark(bool minor, bool enabled) : base(minor, enabled) { }

        /// <summary>Length of the tick in percent of the chart's height (horizontal axes) or width (vertical axes).</summary>
        public float Size { get { return _size; } set { _size = value; Invalidate(); } }
    }

    public class AxisScrollBar : ChartElement
    {
        private bool _enabled = true, _inside = true;
        private ScrollBarButtonStyles _buttonStyle = ScrollBarButtonStyles.All;
        private Color _backColor = Color.White, _buttonColor = Color.LightGray;
        /// <summary>
        /// The bar's thickness is a fixed 14 pixels here, while the library's AxisScrollBar.Size is
        /// a property the caller can set, 14 by default.
        /// </summary>
        internal const float Size = 14;

        internal Axis Axis => Parent as Axis;

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        /// <summary>The bar is always drawn inside the plotting area here; the setting is kept for the callers.</summary>
        public bool IsPositionedInside { get { return _inside; } set { _inside = value; Invalidate(); } }
        public ScrollBarButtonStyles ButtonStyle { get { return _buttonStyle; } set { _buttonStyle = value; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color ButtonColor { get { return _buttonColor; } set { _buttonColor = value; Invalidate(); } }

        /// <summary>The bar is shown while it is enabled and its axis is zoomed.</summary>
        internal bool IsVisible => _enabled && Axis != null && Axis.ScaleView.IsZoomed;
    }

    public class AxisScaleView : ChartElement
    {
        private double _position = double.NaN, _size = double.NaN;
        private DateTimeIntervalType _sizeType = DateTimeIntervalType.Auto;
        private bool _zoomable = true;
        private readonly List<double[]> _history = new List<double[]>();

        internal Axis Axis => Parent as Axis;

        public double Position { get { return _position; } set { _position = value; Invalidate(); } }
        public double Size { get { return _size; } set { _size = value; Invalidate(); } }
        public DateTimeIntervalType SizeType { get { return _sizeType; } set { _sizeType = value; Invalidate(); } }
        /// <summary>Whether the user may zoom this axis by selecting a range with the mouse.</summary>
        public bool Zoomable { get { return _zoomable; } set { _zoomable = value; } }
        /// <summary>Smallest step of the scroll bar's arrow buttons, in axis units.</summary>
        public double SmallScrollMinSize { get; set; } = 1;

        public bool IsZoomed => !double.IsNaN(_size) && _size != 0 && !double.IsNaN(_position);

        /// <summary>Size in axis units (OLE dates count in days).</summary>
        internal double SizeInAxisUnits => Axis.ToAxisUnits(_size, _sizeType);

        public double ViewMinimum => IsZoomed ? _position : Axis.Minimum;
        public double ViewMaximum => IsZoomed ? _position + SizeInAxisUnits : Axis.Maximum;

        /// <summary>
        /// The four-argument overload this calls is internal here, whereas the library makes
        /// Zoom(position, size, sizeType, saveState) public. With saveState false, this call adds
        /// nothing to the history that ZoomReset steps back through.
        /// </summary>
        public void Zoom(double viewStart, double viewEnd) { Zoom(viewStart, viewEnd - viewStart, DateTimeIntervalType.Number, false); }

        /// <summary>Shows the given part of the axis; with saveState the view before it can be brought back one step at a time.</summary>
        internal void Zoom(double viewPosition, double viewSize, DateTimeIntervalType viewSizeType, bool saveState)
        {
            if (saveState) _history.Add(new[] { _position, _size, (double)_sizeType });
            _position = viewPosition;
            _size = viewSize;
            _sizeType = viewSizeType;
            Invalidate();
        }

        /// <summary>Undoes every zoom: the whole axis range is shown again.</summary>
        public void ZoomReset() { ZoomReset(0); }

        /// <summary>Undoes the given number of saved zoom steps (0 undoes all of them).</summary>
        internal void ZoomReset(int numberOfViews)
        {
            // This overload is internal here, unlike the library's public ZoomReset(int), so
            // outside code reaches it only through ZoomReset(). A count of 0 or less, or one at or
            // above the number of saved steps, clears back to the full range. For example, with
            // three saved views a count of 1 restores the third entry and removes it, leaving two.
            if (numberOfViews <= 0 || numberOfViews >= _history.Count)
            {
                _history.Clear();
                _position = double.NaN;
                _size = double.NaN;
                _sizeType = DateTimeIntervalType.Auto;
            }
            else
            {
                var st = _history[_history.Count - numberOfViews];
                _history.RemoveRange(_history.Count - numberOfViews, numberOfViews);
                _position = st[0]; _size = st[1]; _sizeType = (DateTimeIntervalType)(int)st[2];
            }
            Invalidate();
        }

        /// <summary>
        /// Internal here, while the library's AxisScaleView.Scroll(ScrollType) is public.
        /// </summary>
        internal void Scroll(ScrollType scrollType)
        {
            if (!IsZoomed) return;
            double size = SizeInAxisUnits;
            double small = Math.Max(size / 10, SmallScrollMinSize);
            switch (scrollType)
            {
                case ScrollType.SmallDecrement: _position -= small; break;
                case ScrollType.SmallIncrement: _position += small; break;
                case ScrollType.LargeDecrement: _position -= size; break;
                case ScrollType.LargeIncrement: _position += size; break;
            }
            Clamp();
            Invalidate();
        }

        /// <summary>Keeps a scrolled view inside the axis range.</summary>
        internal void Clamp()
        {
            double min = Axis.Minimum, max = Axis.Maximum, size = SizeInAxisUnits;
            if (double.IsNaN(min) || double.IsNaN(max)) return;
            if (_position + size > max) _position = max - size;
            if (_position < min) _position = min;
        }
    }

    public class Cursor : ChartElement
    {
        private double _position = double.NaN;
        private ChartDashStyle _lineDashStyle = ChartDashStyle.Solid;
        internal double SelectionStart = double.NaN, SelectionEnd = double.NaN;
        /// <summary>
        /// Both colours are fixed here and shared by every cursor. The library's Cursor has
        /// LineColor and SelectionColor properties (red and light grey by default) that can be set
        /// per cursor.
        /// </summary>
        internal static readonly Color LineColor = Color.Red, SelectionColor = Color.LightGray;
        internal bool IsX;

        internal ChartArea ChartArea => Parent as ChartArea;
        internal Axis Axis => ChartArea == null ? null : IsX ? ChartArea.AxisX : ChartArea.AxisY;

        public double Position { get { return _position; } set { _position = value; Invalidate(); } }
        /// <summary>A click in the plotting area moves the cursor there.</summary>
        public bool IsUserEnabled { get; set; }
        /// <summary>Dragging in the plotting area selects a range, which zooms a zoomable axis.</summary>
        public bool IsUserSelectionEnabled { get; set; }
        public ChartDashStyle LineDashStyle { get { return _lineDashStyle; } set { _lineDashStyle = value; Invalidate(); } }
        /// <summary>Step the cursor snaps to (0: none); on date axes it snaps only when a unit is set.</summary>
        public double Interval { get; set; } = 1;

        /// <summary>Rounds a value to the cursor interval on numeric axes.</summary>
        internal double Round(double v)
        {
            if (double.IsNaN(v) || Interval <= 0) return v;
            var ax = Axis;
            if (ax == null || ax.IsDateAxis) return v;
            return Math.Round(v / Interval) * Interval;
        }

        public void SetCursorPixelPosition(PointF point, bool roundToBoundary)
        {
            var ax = Axis;
            if (ax == null) return;
            double v = ax.PixelPositionToValue(IsX ? point.X : point.Y);
            Position = roundToBoundary ? Round(v) : v;
        }

        public void SetCursorPosition(double newPosition) { Position = newPosition; }
    }

    public class StripLine : ChartElement
    {
        private double _interval, _intervalOffset, _stripWidth;
        private Color _backColor = Color.Empty, _foreColor = Color.Black;
        private string _text = "";
        private Font _font = Chart.DefaultChartFont;
        private StringAlignment _textAlignment = StringAlignment.Far, _textLineAlignment = StringAlignment.Near;
        private TextOrientation _textOrientation = TextOrientation.Auto;

        /// <summary>Repeat interval in axis units; 0 gives one strip at IntervalOffset.</summary>
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public double StripWidth { get { return _stripWidth; } set { _stripWidth = value; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public StringAlignment TextAlignment { get { return _textAlignment; } set { _textAlignment = value; Invalidate(); } }
        public StringAlignment TextLineAlignment { get { return _textLineAlignment; } set { _textLineAlignment = value; Invalidate(); } }
        public TextOrientation TextOrientation { get { return _textOrientation; } set { _textOrientation = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
    }

    public class CustomLabel : ChartElement
    {
        private double _from, _to;
        private string _text = "";
        private Color _foreColor = Color.Empty;

        /// <summary>The label is shown centred between FromPosition and ToPosition (axis values).</summary>
        public double FromPosition { get { return _from; } set { _from = value; Invalidate(); } }
        public double ToPosition { get { return _to; } set { _to = value; Invalidate(); } }
        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
    }

    public class Axis : ChartNamedElement
    {
        private double _min = double.NaN, _max = double.NaN, _interval, _intervalOffset, _crossing = double.NaN;
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.Auto;
        private AxisEnabled _enabled = AxisEnabled.Auto;
        private string _title = "";
        private Font _titleFont = Chart.DefaultChartFont;
        private Color _titleForeColor = Color.Black, _lineColor = Color.Black;
        private int _lineWidth = 1;
        private bool _isMarginVisible = true, _isStartedFromZero = true, _isReversed;
        private IntervalAutoMode _intervalAutoMode = IntervalAutoMode.FixedCount;

        internal readonly AxisName AxisName;

        // Worked out by the last layout (see ChartRenderer).
        internal double AutoMin = double.NaN, AutoMax = double.NaN, AutoInterval = double.NaN;
        internal DateTimeIntervalType AutoIntervalType = DateTimeIntervalType.Number;
        internal bool IsDateAxis, IsIndexedAxis, Shown, HasLayout;
        internal RectangleF PlotRect;
        // Scroll bar parts of the last layout (pixels).
        internal RectangleF ScrollRect, TrackRect, ThumbRect, DecRect, IncRect, ResetRect;

        internal Axis(ChartArea area, AxisName name)
        {
            Parent = area;
            AxisName = name;
            base.Name = name.ToString() + " axis";
            LabelStyle = new LabelStyle { Parent = this };
            MajorGrid = new Grid(false, true) { Parent = this };
            MinorGrid = new Grid(true, false) { Parent = this };
            MajorTickMark = new TickMark(false, true) { Parent = this };
            MinorTickMark = new TickMark(true, false) { Parent = this };
            ScaleView = new AxisScaleView { Parent = this };
            ScrollBar = new AxisScrollBar { Parent = this };
            StripLines = new StripLinesCollection(this);
            CustomLabels = new CustomLabelsCollection(this);
        }

        internal ChartArea ChartArea => Parent as ChartArea;
        internal bool IsVertical => AxisName == AxisName.Y || AxisName == AxisName.Y2;
        internal bool IsSecondary => AxisName == AxisName.X2 || AxisName == AxisName.Y2;

        public LabelStyle LabelStyle { get; }
        public Grid MajorGrid { get; }
        public Grid MinorGrid { get; }
        public TickMark MajorTickMark { get; }
        public TickMark MinorTickMark { get; }
        public AxisScaleView ScaleView { get; }
        public AxisScrollBar ScrollBar { get; }
        public StripLinesCollection StripLines { get; }
        public CustomLabelsCollection CustomLabels { get; }

        /// <summary>The set minimum, or (while it is automatic, NaN) the one the last drawing worked out.</summary>
        public double Minimum
        {
            get { return double.IsNaN(_min) ? AutoMin : _min; }
            set { _min = value; Invalidate(); }
        }

        public double Maximum
        {
            get { return double.IsNaN(_max) ? AutoMax : _max; }
            set { _max = value; Invalidate(); }
        }

        internal double SetMinimum => _min;
        internal double SetMaximum => _max;

        /// <summary>Interval of labels, grid and ticks (0: automatic); Auto and Number count in axis units.</summary>
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public IntervalAutoMode IntervalAutoMode { get { return _intervalAutoMode; } set { _intervalAutoMode = value; Invalidate(); } }
        public AxisEnabled Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public string Title { get { return _title; } set { _title = value ?? ""; Invalidate(); } }
        public Font TitleFont { get { return _titleFont; } set { _titleFont = value; Invalidate(); } }
        public Color TitleForeColor { get { return _titleForeColor; } set { _titleForeColor = value; Invalidate(); } }
        public Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public int LineWidth { get { return _lineWidth; } set { _lineWidth = value; Invalidate(); } }
        public bool IsMarginVisible { get { return _isMarginVisible; } set { _isMarginVisible = value; Invalidate(); } }
        /// <summary>An automatic value axis reaches down (or up) to zero.</summary>
        public bool IsStartedFromZero { get { return _isStartedFromZero; } set { _isStartedFromZero = value; Invalidate(); } }
        public bool IsReversed { get { return _isReversed; } set { _isReversed = value; Invalidate(); } }
        /// <summary>Axes always sit at the plotting area's edges here; NaN (automatic) is the only crossing the callers set.</summary>
        public double Crossing { get { return _crossing; } set { _crossing = value; Invalidate(); } }
        /// <summary>Labels keep their font here; ones that would overlap are left out. The settings are kept for the callers.</summary>
        public bool IsLabelAutoFit { get; set; } = true;
        public LabelAutoFitStyles LabelAutoFitStyle { get; set; } = LabelAutoFitStyles.IncreaseFont | LabelAutoFitStyles.DecreaseFont | LabelAutoFitStyles.StaggeredLabels | LabelAutoFitStyles.LabelsAngleStep30;
        public int LabelAutoFitMinFontSize { get; set; } = 6;
        public int LabelAutoFitMaxFontSize { get; set; } = 10;

        /// <summary>Converts an interval of the given type to axis units (OLE dates count in days).</summary>
        internal double ToAxisUnits(double value, DateTimeIntervalType type)
        {
            // Only seconds, minutes and hours are converted. Days, Weeks, Months, Years,
            // Milliseconds and every other type come back unchanged, so a view size of 2 Weeks
            // spans 2 axis units (2 days on a date axis) here, where the library spans 14 days.
            switch (type)
            {
                case DateTimeIntervalType.Seconds: return value / 86400.0;
                case DateTimeIntervalType.Minutes: return value / 1440.0;
                case DateTimeIntervalType.Hours: return value / 24.0;
                default: return value;
            }
        }

        private void EnsureLayout()
        {
            var c = Chart;
            if (c != null && !HasLayout) c.EnsureLayout();
        }

        internal double ViewMin => ScaleView.IsZoomed ? ScaleView.Position : Minimum;
        internal double ViewMax => ScaleView.IsZoomed ? ScaleView.Position + ScaleView.SizeInAxisUnits : Maximum;

        /// <summary>Pixel (x for horizontal axes, y for vertical ones) of an axis value, in the last drawn layout.</summary>
        public double ValueToPixelPosition(double axisValue)
        {
            EnsureLayout();
            return ToPixel(axisValue);
        }

        public double PixelPositionToValue(double position)
        {
            EnsureLayout();
            double lo = ViewMin, hi = ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi)) return double.NaN;
            double f = IsVertical ? (PlotRect.Bottom - position) / PlotRect.Height : (position - PlotRect.Left) / PlotRect.Width;
            if (_isReversed) f = 1 - f;
            return lo + f * (hi - lo);
        }

        internal double ToPixel(double v)
        {
            double lo = ViewMin, hi = ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi) || hi == lo) return double.NaN;
            double f = (v - lo) / (hi - lo);
            if (_isReversed) f = 1 - f;
            return IsVertical ? PlotRect.Bottom - f * PlotRect.Height : PlotRect.Left + f * PlotRect.Width;
        }
    }

    public class ChartArea : ChartNamedElement
    {
        private Color _backColor = Color.Empty, _borderColor = Color.Black;
        private int _borderWidth = 1;
        private ChartDashStyle _borderDashStyle = ChartDashStyle.NotSet;
        private readonly ElementPosition _position, _innerPlotPosition;

        internal RectangleF AreaRect, PlotRect;

        public ChartArea()
        {
            AxisX = new Axis(this, AxisName.X);
            AxisY = new Axis(this, AxisName.Y);
            AxisX2 = new Axis(this, AxisName.X2);
            AxisY2 = new Axis(this, AxisName.Y2);
            CursorX = new Cursor { Parent = this, IsX = true };
            CursorY = new Cursor { Parent = this, IsX = false };
            _position = new ElementPosition { Parent = this };
            _innerPlotPosition = new ElementPosition { Parent = this };
        }

        public Axis AxisX { get; }
        public Axis AxisY { get; }
        public Axis AxisX2 { get; }
        public Axis AxisY2 { get; }
        internal Axis[] Axes => new[] { AxisX, AxisY, AxisX2, AxisY2 };
        public Cursor CursorX { get; }
        public Cursor CursorY { get; }

        /// <summary>Place of the area in percent of the chart (automatic until set).</summary>
        public ElementPosition Position
        {
            get { return _position; }
            set { _position.CopyFrom(value); Invalidate(); }
        }

        /// <summary>Place of the plotting area in percent of the chart area (automatic until set).</summary>
        public ElementPosition InnerPlotPosition
        {
            get { return _innerPlotPosition; }
            set { _innerPlotPosition.CopyFrom(value); Invalidate(); }
        }

        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BorderColor { get { return _borderColor; } set { _borderColor = value; Invalidate(); } }
        public int BorderWidth { get { return _borderWidth; } set { _borderWidth = value; Invalidate(); } }
        public ChartDashStyle BorderDashStyle { get { return _borderDashStyle; } set { _borderDashStyle = value; Invalidate(); } }

        /// <summary>Works out the automatic axis ranges now, from the current data.</summary>
        public void RecalculateAxesScale()
        {
            Chart?.LayoutNow();
        }
    }

    public class Legend : ChartNamedElement
    {
        private Docking _docking = Docking.Right;
        private StringAlignment _alignment = StringAlignment.Near;
        private Color _backColor = Color.Empty, _borderColor = Color.Empty;
        private Font _font = Chart.DefaultChartFont, _titleFont = Chart.DefaultChartFont;
        private string _title = "";

        internal RectangleF Rect;
        internal List<LegendEntry> Entries;

        public Docking Docking { get { return _docking; } set { _docking = value; Invalidate(); } }
        public StringAlignment Alignment { get { return _alignment; } set { _alignment = value; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BorderColor { get { return _borderColor; } set { _borderColor = value; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        /// <summary>Legend text keeps its font here; the setting is kept for the callers.</summary>
        public bool IsTextAutoFit { get; set; } = true;
        public string Title { get { return _title; } set { _title = value ?? ""; Invalidate(); } }
        public Font TitleFont { get { return _titleFont; } set { _titleFont = value; Invalidate(); } }
    }

    public class Title : ChartNamedElement
    {
        private string _text = "";
        private Font _font = Chart.DefaultChartFont;
        private Color _foreColor = Color.Black;
        private ContentAlignment _alignment = ContentAlignment.MiddleCenter;

        internal RectangleF Rect;

        public Title() { }
        public Title(string text) { Text = text; }

        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public ContentAlignment Alignment { get { return _alignment; } set { _alignment = value; Invalidate(); } }
    }
}
