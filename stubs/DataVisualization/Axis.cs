// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: chart areas, axes and what hangs on them (labels, grids, tick marks,
// scale view, scroll bar, cursors, strip lines, custom labels).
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
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.NotSet, _intervalOffsetType = DateTimeIntervalType.NotSet;

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public string Format { get { return _format; } set { _format = value ?? ""; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public int Angle { get { return _angle; } set { if (value < -90 || value > 90) throw new ArgumentOutOfRangeException(nameof(value)); _angle = value; Invalidate(); } }
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
        public DateTimeIntervalType IntervalOffsetType { get { return _intervalOffsetType; } set { _intervalOffsetType = value; Invalidate(); } }
        public bool IsStaggered { get { return _isStaggered; } set { _isStaggered = value; Invalidate(); } }
        public bool IsEndLabelVisible { get { return _isEndLabelVisible; } set { _isEndLabelVisible = value; Invalidate(); } }
        public bool TruncatedLabels { get { return _truncated; } set { _truncated = value; Invalidate(); } }
    }

    public class Grid : ChartElement
    {
        private bool _enabled;
        private Color _lineColor = Color.Black;
        private int _lineWidth = 1;
        private ChartDashStyle _lineDashStyle = ChartDashStyle.Solid;
        private double _interval = double.NaN, _intervalOffset = double.NaN;
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.NotSet, _intervalOffsetType = DateTimeIntervalType.NotSet;
        internal readonly bool Minor;

        public Grid() : this(false, true) { }
        internal Grid(bool minor, bool enabled) { Minor = minor; _enabled = enabled; }

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public int LineWidth { get { return _lineWidth; } set { _lineWidth = value; Invalidate(); } }
        public ChartDashStyle LineDashStyle { get { return _lineDashStyle; } set { _lineDashStyle = value; Invalidate(); } }
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
        public DateTimeIntervalType IntervalOffsetType { get { return _intervalOffsetType; } set { _intervalOffsetType = value; Invalidate(); } }
    }

    public class TickMark : Grid
    {
        private float _size = 1;
        private TickMarkStyle _style = TickMarkStyle.OutsideArea;

        public TickMark() : base(false, true) { }
        internal TickMark(bool minor, bool enabled) : base(minor, enabled) { }

        /// <summary>Length of the tick in percent of the chart's height (horizontal axes) or width (vertical axes).</summary>
        public float Size { get { return _size; } set { _size = value; Invalidate(); } }
        public TickMarkStyle TickMarkStyle { get { return _style; } set { _style = value; Invalidate(); } }
    }

    public class AxisScrollBar : ChartElement
    {
        private bool _enabled = true, _inside = true;
        private ScrollBarButtonStyles _buttonStyle = ScrollBarButtonStyles.All;
        private double _size = 14;

        internal Axis Axis => Parent as Axis;

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public bool IsPositionedInside { get { return _inside; } set { _inside = value; Invalidate(); } }
        public ScrollBarButtonStyles ButtonStyle { get { return _buttonStyle; } set { _buttonStyle = value; Invalidate(); } }
        public double Size { get { return _size; } set { _size = value; Invalidate(); } }
        public Color BackColor { get; set; } = Color.White;
        public Color ButtonColor { get; set; } = Color.LightGray;
        public Color LineColor { get; set; } = Color.Black;
        public ChartArea ChartArea => Axis?.ChartArea;

        /// <summary>The bar is shown while it is enabled and its axis is zoomed.</summary>
        public bool IsVisible => _enabled && Axis != null && Axis.ScaleView.IsZoomed;
    }

    public class AxisScaleView : ChartElement
    {
        private double _position = double.NaN, _size = double.NaN;
        private DateTimeIntervalType _sizeType = DateTimeIntervalType.Auto;
        private bool _zoomable = true;
        private readonly System.Collections.Generic.List<double[]> _history = new System.Collections.Generic.List<double[]>();

        internal Axis Axis => Parent as Axis;

        public double Position
        {
            get { return _position; }
            set { _position = value; Invalidate(); }
        }

        public double Size
        {
            get { return _size; }
            set { _size = value; Invalidate(); }
        }

        public DateTimeIntervalType SizeType { get { return _sizeType; } set { _sizeType = value; Invalidate(); } }
        public bool Zoomable { get { return _zoomable; } set { _zoomable = value; } }
        public double SmallScrollSize { get; set; } = double.NaN;
        public DateTimeIntervalType SmallScrollSizeType { get; set; } = DateTimeIntervalType.Auto;
        public double SmallScrollMinSize { get; set; } = 1;
        public DateTimeIntervalType SmallScrollMinSizeType { get; set; } = DateTimeIntervalType.Auto;
        public double MinSize { get; set; } = double.NaN;
        public DateTimeIntervalType MinSizeType { get; set; } = DateTimeIntervalType.Auto;

        public bool IsZoomed => !double.IsNaN(_size) && _size != 0 && !double.IsNaN(_position);

        /// <summary>Size in axis units (OLE dates count in days).</summary>
        internal double SizeInAxisUnits => Axis.ToAxisUnits(_size, _sizeType);

        public double ViewMinimum => IsZoomed ? _position : Axis.Minimum;
        public double ViewMaximum => IsZoomed ? _position + SizeInAxisUnits : Axis.Maximum;

        public void Zoom(double viewStart, double viewEnd) { Zoom(viewStart, viewEnd - viewStart, DateTimeIntervalType.Number, false); }
        public void Zoom(double viewPosition, double viewSize, DateTimeIntervalType viewSizeType) { Zoom(viewPosition, viewSize, viewSizeType, false); }
        public void Zoom(double viewPosition, double viewSize, DateTimeIntervalType viewSizeType, bool saveState)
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
        public void ZoomReset(int numberOfViews)
        {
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

        public void Scroll(double newPosition) { _position = newPosition; Invalidate(); }
        public void Scroll(DateTime newPosition) { Scroll(newPosition.ToOADate()); }

        public void Scroll(ScrollType scrollType)
        {
            if (!IsZoomed) return;
            double size = SizeInAxisUnits;
            double small = double.IsNaN(SmallScrollSize) ? size / 10 : Axis.ToAxisUnits(SmallScrollSize, SmallScrollSizeType);
            switch (scrollType)
            {
                case ScrollType.SmallDecrement: _position -= small; break;
                case ScrollType.SmallIncrement: _position += small; break;
                case ScrollType.LargeDecrement: _position -= size; break;
                case ScrollType.LargeIncrement: _position += size; break;
                case ScrollType.First: _position = Axis.Minimum; break;
                case ScrollType.Last: _position = Axis.Maximum - size; break;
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
        private double _position = double.NaN, _selStart = double.NaN, _selEnd = double.NaN;
        private Color _lineColor = Color.Red, _selectionColor = Color.LightGray;
        private int _lineWidth = 1;
        private ChartDashStyle _lineDashStyle = ChartDashStyle.Solid;
        internal bool IsX;

        internal ChartArea ChartArea => Parent as ChartArea;

        public double Position { get { return _position; } set { _position = value; Invalidate(); } }
        public double SelectionStart { get { return _selStart; } set { _selStart = value; Invalidate(); } }
        public double SelectionEnd { get { return _selEnd; } set { _selEnd = value; Invalidate(); } }
        public bool IsUserEnabled { get; set; }
        public bool IsUserSelectionEnabled { get; set; }
        public Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public int LineWidth { get { return _lineWidth; } set { _lineWidth = value; Invalidate(); } }
        public ChartDashStyle LineDashStyle { get { return _lineDashStyle; } set { _lineDashStyle = value; Invalidate(); } }
        public Color SelectionColor { get { return _selectionColor; } set { _selectionColor = value; Invalidate(); } }
        public double Interval { get; set; } = 1;
        public DateTimeIntervalType IntervalType { get; set; } = DateTimeIntervalType.Auto;
        public double IntervalOffset { get; set; }
        public DateTimeIntervalType IntervalOffsetType { get; set; } = DateTimeIntervalType.Auto;
        public bool AutoScroll { get; set; } = true;
        public AxisType AxisType { get; set; } = AxisType.Primary;

        internal Axis Axis
        {
            get
            {
                var a = ChartArea;
                if (a == null) return null;
                return IsX ? (AxisType == AxisType.Primary ? a.AxisX : a.AxisX2) : (AxisType == AxisType.Primary ? a.AxisY : a.AxisY2);
            }
        }

        /// <summary>Rounds a value to the cursor interval (numeric axes and explicit interval types only).</summary>
        internal double Round(double v)
        {
            if (double.IsNaN(v) || Interval <= 0) return v;
            var ax = Axis;
            if (ax == null) return v;
            if (ax.IsDateAxis && (IntervalType == DateTimeIntervalType.Auto || IntervalType == DateTimeIntervalType.Number)) return v;
            double step = ax.ToAxisUnits(Interval, IntervalType);
            if (step <= 0) return v;
            return Math.Round(v / step) * step;
        }

        private double PixelToValue(PointF p)
        {
            var ax = Axis;
            if (ax == null) return double.NaN;
            return ax.PixelPositionToValue(IsX ? p.X : p.Y);
        }

        public void SetCursorPixelPosition(PointF point, bool roundToBoundary)
        {
            double v = PixelToValue(point);
            Position = roundToBoundary ? Round(v) : v;
        }

        public void SetCursorPosition(double newPosition) { Position = newPosition; }

        public void SetSelectionPixelPosition(PointF startPoint, PointF endPoint, bool roundToBoundary)
        {
            double a = PixelToValue(startPoint), b = PixelToValue(endPoint);
            if (roundToBoundary) { a = Round(a); b = Round(b); }
            _selStart = a; _selEnd = b;
            Invalidate();
        }

        public void SetSelectionPosition(double newStart, double newEnd) { _selStart = newStart; _selEnd = newEnd; Invalidate(); }
    }

    public class StripLine : ChartElement
    {
        private double _interval, _intervalOffset, _stripWidth;
        private Color _backColor = Color.Empty, _borderColor = Color.Empty, _foreColor = Color.Black;
        private string _text = "";

        public string Name { get; set; } = "";
        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get; set; } = DateTimeIntervalType.Auto;
        public DateTimeIntervalType IntervalOffsetType { get; set; } = DateTimeIntervalType.Auto;
        public double StripWidth { get { return _stripWidth; } set { _stripWidth = value; Invalidate(); } }
        public DateTimeIntervalType StripWidthType { get; set; } = DateTimeIntervalType.Auto;
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BackSecondaryColor { get; set; } = Color.Empty;
        public GradientStyle BackGradientStyle { get; set; }
        public Color BorderColor { get { return _borderColor; } set { _borderColor = value; Invalidate(); } }
        public int BorderWidth { get; set; } = 1;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public StringAlignment TextAlignment { get; set; } = StringAlignment.Far;
        public StringAlignment TextLineAlignment { get; set; } = StringAlignment.Near;
        public TextOrientation TextOrientation { get; set; } = TextOrientation.Auto;
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public Font Font { get; set; } = Chart.DefaultChartFont;
        public string ToolTip { get; set; } = "";
    }

    public class CustomLabel : ChartElement
    {
        public CustomLabel() { }
        public CustomLabel(double fromPosition, double toPosition, string text, int labelRow, LabelMarkStyle markStyle)
        {
            FromPosition = fromPosition; ToPosition = toPosition; Text = text; RowIndex = labelRow; LabelMark = markStyle;
        }
        public CustomLabel(double fromPosition, double toPosition, string text, int labelRow, LabelMarkStyle markStyle, GridTickTypes gridTick)
            : this(fromPosition, toPosition, text, labelRow, markStyle) { GridTicks = gridTick; }

        public string Name { get; set; } = "";
        public double FromPosition { get; set; }
        public double ToPosition { get; set; }
        public string Text { get; set; } = "";
        public Color ForeColor { get; set; } = Color.Empty;
        public int RowIndex { get; set; }
        public LabelMarkStyle LabelMark { get; set; }
        public Color MarkColor { get; set; } = Color.Empty;
        public GridTickTypes GridTicks { get; set; }
        public string ToolTip { get; set; } = "";

        public CustomLabel Clone()
        {
            return new CustomLabel(FromPosition, ToPosition, Text, RowIndex, LabelMark, GridTicks) { Name = Name, ForeColor = ForeColor, MarkColor = MarkColor, ToolTip = ToolTip };
        }
    }

    [Flags]
    public enum GridTickTypes { None = 0, TickMark = 1, Gridline = 2, All = 3 }

    public class Axis : ChartNamedElement
    {
        private double _min = double.NaN, _max = double.NaN, _interval, _intervalOffset, _crossing = double.NaN;
        private DateTimeIntervalType _intervalType = DateTimeIntervalType.Auto, _intervalOffsetType = DateTimeIntervalType.Auto;
        private AxisEnabled _enabled = AxisEnabled.Auto;
        private string _title = "";
        private Font _titleFont = Chart.DefaultChartFont;
        private Color _titleForeColor = Color.Black, _lineColor = Color.Black, _interlacedColor = Color.Empty;
        private int _lineWidth = 1;
        private ChartDashStyle _lineDashStyle = ChartDashStyle.Solid;
        private bool _isMarginVisible = true, _isStartedFromZero = true, _isReversed, _isLogarithmic, _isInterlaced;
        private IntervalAutoMode _intervalAutoMode = IntervalAutoMode.FixedCount;

        internal readonly AxisName AxisName;

        // Worked out by the last layout (see ChartRenderer).
        internal double AutoMin = double.NaN, AutoMax = double.NaN, AutoInterval = double.NaN;
        internal DateTimeIntervalType AutoIntervalType = DateTimeIntervalType.Number;
        internal bool IsDateAxis, IsIndexedAxis, Shown;
        internal RectangleF PlotRect;
        internal bool HasLayout;
        // Scroll bar parts of the last drawing (pixels).
        internal RectangleF ScrollRect, TrackRect, ThumbRect, DecRect, IncRect, ResetRect;

        public Axis() : this(null, AxisName.X) { }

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

        public ChartArea ChartArea => Parent as ChartArea;
        internal bool IsVertical => AxisName == AxisName.Y || AxisName == AxisName.Y2;
        internal bool IsSecondary => AxisName == AxisName.X2 || AxisName == AxisName.Y2;

        public LabelStyle LabelStyle { get; set; }
        public Grid MajorGrid { get; set; }
        public Grid MinorGrid { get; set; }
        public TickMark MajorTickMark { get; set; }
        public TickMark MinorTickMark { get; set; }
        public AxisScaleView ScaleView { get; set; }
        public AxisScrollBar ScrollBar { get; set; }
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

        public double Interval { get { return _interval; } set { _interval = value; Invalidate(); } }
        public DateTimeIntervalType IntervalType { get { return _intervalType; } set { _intervalType = value; Invalidate(); } }
        public double IntervalOffset { get { return _intervalOffset; } set { _intervalOffset = value; Invalidate(); } }
        public DateTimeIntervalType IntervalOffsetType { get { return _intervalOffsetType; } set { _intervalOffsetType = value; Invalidate(); } }
        public IntervalAutoMode IntervalAutoMode { get { return _intervalAutoMode; } set { _intervalAutoMode = value; Invalidate(); } }
        public AxisEnabled Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public string Title { get { return _title; } set { _title = value ?? ""; Invalidate(); } }
        public Font TitleFont { get { return _titleFont; } set { _titleFont = value; Invalidate(); } }
        public Color TitleForeColor { get { return _titleForeColor; } set { _titleForeColor = value; Invalidate(); } }
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public TextOrientation TextOrientation { get; set; } = TextOrientation.Auto;
        public Color LineColor { get { return _lineColor; } set { _lineColor = value; Invalidate(); } }
        public int LineWidth { get { return _lineWidth; } set { _lineWidth = value; Invalidate(); } }
        public ChartDashStyle LineDashStyle { get { return _lineDashStyle; } set { _lineDashStyle = value; Invalidate(); } }
        public bool IsMarginVisible { get { return _isMarginVisible; } set { _isMarginVisible = value; Invalidate(); } }
        public bool IsStartedFromZero { get { return _isStartedFromZero; } set { _isStartedFromZero = value; Invalidate(); } }
        public bool IsReversed { get { return _isReversed; } set { _isReversed = value; Invalidate(); } }
        public bool IsLogarithmic { get { return _isLogarithmic; } set { _isLogarithmic = value; Invalidate(); } }
        public double LogarithmBase { get; set; } = 10;
        public bool IsInterlaced { get { return _isInterlaced; } set { _isInterlaced = value; Invalidate(); } }
        public Color InterlacedColor { get { return _interlacedColor; } set { _interlacedColor = value; Invalidate(); } }
        public double Crossing { get { return _crossing; } set { _crossing = value; Invalidate(); } }
        public AxisArrowStyle ArrowStyle { get; set; }
        public bool IsLabelAutoFit { get; set; } = true;
        public LabelAutoFitStyles LabelAutoFitStyle { get; set; } = LabelAutoFitStyles.IncreaseFont | LabelAutoFitStyles.DecreaseFont | LabelAutoFitStyles.StaggeredLabels | LabelAutoFitStyles.LabelsAngleStep30 | LabelAutoFitStyles.WordWrap;
        public int LabelAutoFitMinFontSize { get; set; } = 6;
        public int LabelAutoFitMaxFontSize { get; set; } = 10;
        public float MaximumAutoSize { get; set; } = 75;
        public string ToolTip { get; set; } = "";

        /// <summary>Converts an interval of the given type to axis units (OLE dates count in days).</summary>
        internal double ToAxisUnits(double value, DateTimeIntervalType type)
        {
            switch (type)
            {
                case DateTimeIntervalType.Milliseconds: return value / 86400000.0;
                case DateTimeIntervalType.Seconds: return value / 86400.0;
                case DateTimeIntervalType.Minutes: return value / 1440.0;
                case DateTimeIntervalType.Hours: return value / 24.0;
                case DateTimeIntervalType.Days: return value;
                case DateTimeIntervalType.Weeks: return value * 7;
                case DateTimeIntervalType.Months: return value * 30.4375;
                case DateTimeIntervalType.Years: return value * 365.25;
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
            double lo = ViewMin, hi = ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi) || hi == lo) return double.NaN;
            double f = (axisValue - lo) / (hi - lo);
            if (_isReversed) f = 1 - f;
            return IsVertical ? PlotRect.Bottom - f * PlotRect.Height : PlotRect.Left + f * PlotRect.Width;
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

        /// <summary>Position of an axis value in percent of the chart's width or height.</summary>
        public double ValueToPosition(double axisValue)
        {
            var c = Chart;
            double px = ValueToPixelPosition(axisValue);
            if (c == null) return double.NaN;
            return IsVertical ? px * 100.0 / Math.Max(1, c.Height) : px * 100.0 / Math.Max(1, c.Width);
        }

        public double PositionToValue(double position)
        {
            var c = Chart;
            if (c == null) return double.NaN;
            return PixelPositionToValue(IsVertical ? position * c.Height / 100.0 : position * c.Width / 100.0);
        }

        public double GetPosition(double axisValue) { return ValueToPosition(axisValue); }
    }

    public class ChartArea : ChartNamedElement
    {
        private Color _backColor = Color.Empty, _borderColor = Color.Black;
        private int _borderWidth = 1;
        private ChartDashStyle _borderDashStyle = ChartDashStyle.NotSet;
        private bool _visible = true;
        private ElementPosition _position, _innerPlotPosition;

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

        public ChartArea(string name) : this() { Name = name; }

        public Axis AxisX { get; set; }
        public Axis AxisY { get; set; }
        public Axis AxisX2 { get; set; }
        public Axis AxisY2 { get; set; }
        public Axis[] Axes
        {
            get { return new[] { AxisX, AxisY, AxisX2, AxisY2 }; }
            set { AxisX = value[0]; AxisY = value[1]; AxisX2 = value[2]; AxisY2 = value[3]; }
        }
        public Cursor CursorX { get; set; }
        public Cursor CursorY { get; set; }

        public ElementPosition Position
        {
            get { return _position; }
            set { _position.CopyFrom(value ?? new ElementPosition()); Invalidate(); }
        }

        public ElementPosition InnerPlotPosition
        {
            get { return _innerPlotPosition; }
            set { _innerPlotPosition.CopyFrom(value ?? new ElementPosition()); Invalidate(); }
        }

        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BackSecondaryColor { get; set; } = Color.Empty;
        public GradientStyle BackGradientStyle { get; set; }
        public ChartHatchStyle BackHatchStyle { get; set; }
        public Color BorderColor { get { return _borderColor; } set { _borderColor = value; Invalidate(); } }
        public int BorderWidth { get { return _borderWidth; } set { _borderWidth = value; Invalidate(); } }
        public ChartDashStyle BorderDashStyle { get { return _borderDashStyle; } set { _borderDashStyle = value; Invalidate(); } }
        public Color ShadowColor { get; set; } = Color.FromArgb(128, 0, 0, 0);
        public int ShadowOffset { get; set; }
        public bool Visible { get { return _visible; } set { _visible = value; Invalidate(); } }
        public string AlignWithChartArea { get; set; } = "NotSet";
        public bool IsSameFontSizeForAllAxes { get; set; }

        /// <summary>Works out the automatic axis ranges now, from the current data.</summary>
        public void RecalculateAxesScale()
        {
            Chart?.LayoutNow();
        }
    }

    public class Legend : ChartNamedElement
    {
        private bool _enabled = true;
        private Docking _docking = Docking.Right;
        private StringAlignment _alignment = StringAlignment.Near;
        private Color _backColor = Color.Empty, _borderColor = Color.Empty, _foreColor = Color.Black, _titleForeColor = Color.Black;
        private Font _font = Chart.DefaultChartFont, _titleFont = Chart.DefaultChartFont;
        private string _title = "";

        internal RectangleF Rect;
        internal System.Collections.Generic.List<LegendEntry> Entries;

        public Legend() { Position = new ElementPosition { Parent = this }; }
        public Legend(string name) : this() { Name = name; }

        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public Docking Docking { get { return _docking; } set { _docking = value; Invalidate(); } }
        public StringAlignment Alignment { get { return _alignment; } set { _alignment = value; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BorderColor { get { return _borderColor; } set { _borderColor = value; Invalidate(); } }
        public int BorderWidth { get; set; } = 1;
        public ChartDashStyle BorderDashStyle { get; set; } = ChartDashStyle.Solid;
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        public bool IsTextAutoFit { get; set; } = true;
        public int AutoFitMinFontSize { get; set; } = 7;
        public string Title { get { return _title; } set { _title = value ?? ""; Invalidate(); } }
        public Font TitleFont { get { return _titleFont; } set { _titleFont = value; Invalidate(); } }
        public Color TitleForeColor { get { return _titleForeColor; } set { _titleForeColor = value; Invalidate(); } }
        public Color TitleBackColor { get; set; } = Color.Empty;
        public StringAlignment TitleAlignment { get; set; } = StringAlignment.Center;
        public LegendStyle LegendStyle { get; set; } = LegendStyle.Table;
        public LegendTableStyle TableStyle { get; set; } = LegendTableStyle.Auto;
        public bool IsDockedInsideChartArea { get; set; } = true;
        public string DockedToChartArea { get; set; } = "NotSet";
        public ElementPosition Position { get; set; }
        public bool IsEquallySpacedItems { get; set; }
        public float MaximumAutoSize { get; set; } = 50;
        public int ShadowOffset { get; set; }
        public int TextWrapThreshold { get; set; } = 25;
        public bool InterlacedRows { get; set; }
        public Color InterlacedRowsColor { get; set; } = Color.Empty;
    }

    public class Title : ChartNamedElement
    {
        private string _text = "";
        private Font _font = Chart.DefaultChartFont;
        private Color _foreColor = Color.Black, _backColor = Color.Empty;
        private Docking _docking = Docking.Top;
        private ContentAlignment _alignment = ContentAlignment.MiddleCenter;
        private bool _visible = true;

        internal RectangleF Rect;

        public Title() { Position = new ElementPosition { Parent = this }; }
        public Title(string text) : this() { Text = text; }
        public Title(string text, Docking docking) : this(text) { Docking = docking; }
        public Title(string text, Docking docking, Font font, Color color) : this(text, docking) { Font = font; ForeColor = color; }

        public string Text { get { return _text; } set { _text = value ?? ""; Invalidate(); } }
        public Font Font { get { return _font; } set { _font = value; Invalidate(); } }
        public Color ForeColor { get { return _foreColor; } set { _foreColor = value; Invalidate(); } }
        public Color BackColor { get { return _backColor; } set { _backColor = value; Invalidate(); } }
        public Color BorderColor { get; set; } = Color.Empty;
        public int BorderWidth { get; set; } = 1;
        public Docking Docking { get { return _docking; } set { _docking = value; Invalidate(); } }
        public ContentAlignment Alignment { get { return _alignment; } set { _alignment = value; Invalidate(); } }
        public bool Visible { get { return _visible; } set { _visible = value; Invalidate(); } }
        public string DockedToChartArea { get; set; } = "NotSet";
        public bool IsDockedInsideChartArea { get; set; } = true;
        public int DockingOffset { get; set; }
        public ElementPosition Position { get; set; }
        public TextStyle TextStyle { get; set; }
        public TextOrientation TextOrientation { get; set; }
        public int ShadowOffset { get; set; }
        public string ToolTip { get; set; } = "";
    }
}
