// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: series, data points and the point collection.
using System.Drawing;
using System.Globalization;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>Appearance shared by a series and its points; a point falls back to its series for anything it does not set.</summary>
    public class DataPointCustomProperties : ChartNamedElement
    {
        private Color? _color;
        private int? _borderWidth, _markerSize;
        private MarkerStyle? _markerStyle;
        private string _toolTip, _axisLabel, _legendText;
        private bool? _isVisibleInLegend;

        internal virtual DataPointCustomProperties Inherit => null;

        public Color Color { get { return _color ?? Inherit?.Color ?? Color.Empty; } set { _color = value; Invalidate(); } }
        public int BorderWidth { get { return _borderWidth ?? Inherit?.BorderWidth ?? 1; } set { if (value < 0) throw new ArgumentOutOfRangeException(nameof(value)); _borderWidth = value; Invalidate(); } }
        public MarkerStyle MarkerStyle { get { return _markerStyle ?? Inherit?.MarkerStyle ?? MarkerStyle.None; } set { _markerStyle = value; Invalidate(); } }
        public int MarkerSize { get { return _markerSize ?? Inherit?.MarkerSize ?? 5; } set { _markerSize = value; Invalidate(); } }
        public string ToolTip { get { return _toolTip ?? Inherit?.ToolTip ?? ""; } set { _toolTip = value; } }
        public string AxisLabel { get { return _axisLabel ?? Inherit?.AxisLabel ?? ""; } set { _axisLabel = value; Invalidate(); } }
        public string LegendText { get { return _legendText ?? Inherit?.LegendText ?? ""; } set { _legendText = value; Invalidate(); } }
        public bool IsVisibleInLegend { get { return _isVisibleInLegend ?? Inherit?.IsVisibleInLegend ?? true; } set { _isVisibleInLegend = value; Invalidate(); } }
    }

    public class DataPoint : DataPointCustomProperties
    {
        private double _x;
        private double[] _y;

        /// <summary>
        /// The parameterless constructor is internal here, while the library's DataPoint() is
        /// public.
        /// </summary>
        internal DataPoint() { _y = new double[] { 0 }; }
        public DataPoint(double xValue, double yValue) { _x = xValue; _y = new[] { yValue }; }

        internal Series Series => Parent as Series;
        internal override DataPointCustomProperties Inherit => Series;

        /// <summary>X value; a date is stored as an OLE Automation date (days).</summary>
        public double XValue { get { return _x; } set { _x = value; Invalidate(); } }

        public double[] YValues
        {
            get { return _y; }
            set { _y = value ?? new double[] { 0 }; Invalidate(); }
        }

        /// <summary>Any object the program keeps with the point.</summary>
        public object Tag { get; set; }

        /// <summary>A point added with an empty (Nothing or DBNull) Y value; it is not drawn.</summary>
        internal bool IsEmpty;

        public override string ToString()
        {
            return "{X=" + _x.ToString(CultureInfo.CurrentCulture) + ", Y=" + string.Join(",", Array.ConvertAll(_y, v => v.ToString(CultureInfo.CurrentCulture))) + "}";
        }
    }

    public class DataPointCollection : ChartElementCollection<DataPoint>
    {
        private readonly Series _series;

        internal DataPointCollection(Series series) : base(series) { _series = series; }

        public new DataPoint this[int index]
        {
            get { return base[index]; }
            set { base[index] = value; }
        }

        private static void ApplyX(DataPoint p, object x, Series s)
        {
            if (x is string str)
            {
                // A text X is shown as the point's axis label; the point itself is placed by its index.
                p.AxisLabel = str;
                p.XValue = 0;
                if (s.XValueType == ChartValueType.Auto) s.XValueType = ChartValueType.String;
                return;
            }
            if (x is DateTime dt)
            {
                p.XValue = dt.ToOADate();
                if (s.XValueType == ChartValueType.Auto) s.XValueType = ChartValueType.DateTime;
                return;
            }
            if (x == null || x is DBNull) { p.XValue = 0; return; }
            p.XValue = Convert.ToDouble(x, CultureInfo.InvariantCulture);
        }

        private static double ConvertY(object y, Series s, ref bool empty)
        {
            if (y == null || y is DBNull) { empty = true; return 0; }
            if (y is DateTime dt)
            {
                if (s.YValueType == ChartValueType.Auto) s.YValueType = ChartValueType.DateTime;
                return dt.ToOADate();
            }
            if (y is string str)
            {
                if (double.TryParse(str, NumberStyles.Any, CultureInfo.CurrentCulture, out double d)) return d;
                if (double.TryParse(str, NumberStyles.Any, CultureInfo.InvariantCulture, out d)) return d;
                throw new ArgumentException("Value '" + str + "' of a Y value cannot be converted to a number.");
            }
            return Convert.ToDouble(y, CultureInfo.InvariantCulture);
        }

        public int AddXY(double xValue, double yValue)
        {
            Add(new DataPoint(xValue, yValue));
            return Count - 1;
        }

        /// <summary>Adds a point; X may be a number, a date or a text (axis label), Y numbers, dates or numeric text.</summary>
        public int AddXY(object xValue, params object[] yValue)
        {
            var p = new DataPoint();
            ApplyX(p, xValue, _series);
            if (yValue != null && yValue.Length > 0)
            {
                var ys = new double[yValue.Length];
                bool empty = false;
                for (int i = 0; i < yValue.Length; i++) ys[i] = ConvertY(yValue[i], _series, ref empty);
                p.YValues = ys;
                p.IsEmpty = empty;
            }
            Add(p);
            return Count - 1;
        }
    }

    public class Series : DataPointCustomProperties
    {
        private SeriesChartType _chartType = SeriesChartType.Column;
        private string _chartArea = "", _legend = "";
        private bool _enabled = true;
        private ChartValueType _xValueType = ChartValueType.Auto, _yValueType = ChartValueType.Auto;
        private AxisType _yAxisType = AxisType.Primary;

        public Series() { Points = new DataPointCollection(this); }
        public Series(string name) : this() { Name = name; }

        public DataPointCollection Points { get; }

        public SeriesChartType ChartType { get { return _chartType; } set { _chartType = value; Invalidate(); } }
        public string ChartArea { get { return _chartArea; } set { _chartArea = value ?? ""; Invalidate(); } }
        public string Legend { get { return _legend; } set { _legend = value ?? ""; Invalidate(); } }
        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public ChartValueType XValueType { get { return _xValueType; } set { _xValueType = value; Invalidate(); } }
        public ChartValueType YValueType { get { return _yValueType; } set { _yValueType = value; Invalidate(); } }
        public AxisType YAxisType { get { return _yAxisType; } set { _yAxisType = value; Invalidate(); } }

        /// <summary>True when points are placed by their index: X given as text, or every X value is zero.</summary>
        internal bool IsIndexed
        {
            get
            {
                if (_xValueType == ChartValueType.String) return true;
                if (Points.Count == 0) return false;
                foreach (var p in Points) if (p.XValue != 0) return false;
                return true;
            }
        }

        internal bool XIsDate => _xValueType == ChartValueType.DateTime || _xValueType == ChartValueType.Time;
        internal bool YIsDate => _yValueType == ChartValueType.DateTime || _yValueType == ChartValueType.Time;
    }
}
