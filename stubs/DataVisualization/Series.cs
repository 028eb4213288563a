// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: series, data points and the point collection.
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;

namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>Appearance shared by a series and its points; a point falls back to its series for anything it does not set.</summary>
    public class DataPointCustomProperties : ChartNamedElement
    {
        private Color? _color, _borderColor, _markerColor, _markerBorderColor, _labelForeColor, _backSecondaryColor;
        private int? _borderWidth, _markerSize, _markerBorderWidth;
        private ChartDashStyle? _borderDashStyle;
        private MarkerStyle? _markerStyle;
        private string _label, _labelFormat, _toolTip, _axisLabel, _legendText;
        private bool? _isValueShownAsLabel, _isVisibleInLegend;
        private Font _font;
        private readonly Dictionary<string, string> _custom = new Dictionary<string, string>();

        internal virtual DataPointCustomProperties Inherit => null;

        public Color Color { get { return _color ?? Inherit?.Color ?? Color.Empty; } set { _color = value; Invalidate(); } }
        public Color BorderColor { get { return _borderColor ?? Inherit?.BorderColor ?? Color.Empty; } set { _borderColor = value; Invalidate(); } }
        public int BorderWidth { get { return _borderWidth ?? Inherit?.BorderWidth ?? 1; } set { if (value < 0) throw new ArgumentOutOfRangeException(nameof(value)); _borderWidth = value; Invalidate(); } }
        public ChartDashStyle BorderDashStyle { get { return _borderDashStyle ?? Inherit?.BorderDashStyle ?? ChartDashStyle.Solid; } set { _borderDashStyle = value; Invalidate(); } }
        public MarkerStyle MarkerStyle { get { return _markerStyle ?? Inherit?.MarkerStyle ?? MarkerStyle.None; } set { _markerStyle = value; Invalidate(); } }
        public int MarkerSize { get { return _markerSize ?? Inherit?.MarkerSize ?? 5; } set { _markerSize = value; Invalidate(); } }
        public Color MarkerColor { get { return _markerColor ?? Inherit?.MarkerColor ?? Color.Empty; } set { _markerColor = value; Invalidate(); } }
        public Color MarkerBorderColor { get { return _markerBorderColor ?? Inherit?.MarkerBorderColor ?? Color.Empty; } set { _markerBorderColor = value; Invalidate(); } }
        public int MarkerBorderWidth { get { return _markerBorderWidth ?? Inherit?.MarkerBorderWidth ?? 1; } set { _markerBorderWidth = value; Invalidate(); } }
        public Color LabelForeColor { get { return _labelForeColor ?? Inherit?.LabelForeColor ?? Color.Black; } set { _labelForeColor = value; Invalidate(); } }
        public Color BackSecondaryColor { get { return _backSecondaryColor ?? Inherit?.BackSecondaryColor ?? Color.Empty; } set { _backSecondaryColor = value; Invalidate(); } }
        public string Label { get { return _label ?? Inherit?.Label ?? ""; } set { _label = value; Invalidate(); } }
        public string LabelFormat { get { return _labelFormat ?? Inherit?.LabelFormat ?? ""; } set { _labelFormat = value; Invalidate(); } }
        public string ToolTip { get { return _toolTip ?? Inherit?.ToolTip ?? ""; } set { _toolTip = value; } }
        public string AxisLabel { get { return _axisLabel ?? Inherit?.AxisLabel ?? ""; } set { _axisLabel = value; Invalidate(); } }
        public string LegendText { get { return _legendText ?? Inherit?.LegendText ?? ""; } set { _legendText = value; Invalidate(); } }
        public bool IsValueShownAsLabel { get { return _isValueShownAsLabel ?? Inherit?.IsValueShownAsLabel ?? false; } set { _isValueShownAsLabel = value; Invalidate(); } }
        public bool IsVisibleInLegend { get { return _isVisibleInLegend ?? Inherit?.IsVisibleInLegend ?? true; } set { _isVisibleInLegend = value; Invalidate(); } }
        public Font Font { get { return _font ?? Inherit?.Font ?? Chart.DefaultChartFont; } set { _font = value; Invalidate(); } }

        /// <summary>Custom properties as "name=value, name=value".</summary>
        public string CustomProperties
        {
            get
            {
                var parts = new List<string>();
                foreach (var kv in _custom) parts.Add(kv.Key + "=" + kv.Value);
                return string.Join(", ", parts);
            }
            set
            {
                _custom.Clear();
                if (string.IsNullOrEmpty(value)) return;
                foreach (string part in value.Split(','))
                {
                    int eq = part.IndexOf('=');
                    if (eq > 0) _custom[part.Substring(0, eq).Trim()] = part.Substring(eq + 1).Trim();
                }
                Invalidate();
            }
        }

        public string this[string name]
        {
            get { return GetCustomProperty(name); }
            set { SetCustomProperty(name, value); }
        }

        public string GetCustomProperty(string name)
        {
            if (_custom.TryGetValue(name, out string v)) return v;
            return Inherit?.GetCustomProperty(name) ?? "";
        }
        public void SetCustomProperty(string name, string propertyValue) { _custom[name] = propertyValue; Invalidate(); }
        public void DeleteCustomProperty(string name) { _custom.Remove(name); Invalidate(); }
        public bool IsCustomPropertySet(string name) { return _custom.ContainsKey(name); }
    }

    public class DataPoint : DataPointCustomProperties
    {
        private double _x;
        private double[] _y;
        private bool _isEmpty;

        public DataPoint() { _y = new double[] { 0 }; }
        public DataPoint(Series series) { _y = new double[Math.Max(1, series?.YValuesPerPoint ?? 1)]; }
        public DataPoint(double xValue, double yValue) { _x = xValue; _y = new[] { yValue }; }
        public DataPoint(double xValue, double[] yValues) { _x = xValue; _y = yValues ?? new double[] { 0 }; }
        public DataPoint(double xValue, string yValues)
        {
            _x = xValue;
            var parts = (yValues ?? "").Split(',');
            _y = new double[parts.Length];
            for (int i = 0; i < parts.Length; i++) _y[i] = double.Parse(parts[i], CultureInfo.InvariantCulture);
        }

        internal Series Series => Parent as Series;
        internal override DataPointCustomProperties Inherit => Series;

        public double XValue { get { return _x; } set { _x = value; Invalidate(); } }

        public double[] YValues
        {
            get { return _y; }
            set { _y = value ?? new double[] { 0 }; Invalidate(); }
        }

        public bool IsEmpty { get { return _isEmpty; } set { _isEmpty = value; Invalidate(); } }

        public void SetValueY(params object[] yValue)
        {
            if (yValue == null || yValue.Length == 0) throw new ArgumentException("At least one Y value is needed.");
            var ys = new double[yValue.Length];
            bool empty = false;
            for (int i = 0; i < yValue.Length; i++) ys[i] = DataPointCollection.ConvertY(yValue[i], Series, ref empty);
            _y = ys;
            _isEmpty = empty;
            Invalidate();
        }

        public void SetValueXY(object xValue, params object[] yValue)
        {
            DataPointCollection.ApplyX(this, xValue, Series);
            SetValueY(yValue);
        }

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

        protected override void InsertItem(int index, DataPoint item)
        {
            base.InsertItem(index, item);
            _series.DataChanged();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            _series.DataChanged();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            _series.DataChanged();
        }

        internal static void ApplyX(DataPoint p, object x, Series s)
        {
            if (x is string str)
            {
                // A text X is shown as the point's axis label; the point itself is placed by its index.
                p.AxisLabel = str;
                p.XValue = 0;
                if (s != null && s.XValueType == ChartValueType.Auto) s.XValueType = ChartValueType.String;
                return;
            }
            if (x is DateTime dt)
            {
                p.XValue = dt.ToOADate();
                if (s != null && s.XValueType == ChartValueType.Auto) s.XValueType = ChartValueType.DateTime;
                return;
            }
            if (x is TimeSpan ts) { p.XValue = ts.TotalDays; return; }
            if (x == null || x is DBNull) { p.XValue = 0; return; }
            p.XValue = Convert.ToDouble(x, CultureInfo.InvariantCulture);
        }

        internal static double ConvertY(object y, Series s, ref bool empty)
        {
            if (y == null || y is DBNull) { empty = true; return 0; }
            if (y is DateTime dt)
            {
                if (s != null && s.YValueType == ChartValueType.Auto) s.YValueType = ChartValueType.DateTime;
                return dt.ToOADate();
            }
            if (y is string str)
            {
                if (double.TryParse(str, NumberStyles.Any, CultureInfo.CurrentCulture, out double d)) return d;
                if (double.TryParse(str, NumberStyles.Any, CultureInfo.InvariantCulture, out d)) return d;
                if (DateTime.TryParse(str, CultureInfo.CurrentCulture, DateTimeStyles.None, out DateTime sdt)) return sdt.ToOADate();
                throw new ArgumentException("Value '" + str + "' of a Y value cannot be converted to a number.");
            }
            return Convert.ToDouble(y, CultureInfo.InvariantCulture);
        }

        private DataPoint Make(object x, object[] y)
        {
            var p = new DataPoint(_series);
            if (x != null) ApplyX(p, x, _series);
            if (y != null && y.Length > 0)
            {
                var ys = new double[Math.Max(y.Length, _series.YValuesPerPoint)];
                bool empty = false;
                for (int i = 0; i < y.Length; i++) ys[i] = ConvertY(y[i], _series, ref empty);
                p.YValues = ys;
                p.IsEmpty = empty;
            }
            return p;
        }

        public DataPoint Add(params double[] y)
        {
            var p = new DataPoint(0, y == null || y.Length == 0 ? new double[] { 0 } : (double[])y.Clone());
            Add(p);
            return p;
        }

        public int AddXY(double xValue, double yValue)
        {
            Add(new DataPoint(xValue, yValue));
            return Count - 1;
        }

        public int AddXY(object xValue, params object[] yValue)
        {
            Add(Make(xValue, yValue));
            return Count - 1;
        }

        public int AddY(double yValue)
        {
            Add(new DataPoint(0, yValue));
            return Count - 1;
        }

        public int AddY(params object[] yValue)
        {
            Add(Make(null, yValue));
            return Count - 1;
        }

        public void InsertXY(int index, object xValue, params object[] yValue) { Insert(index, Make(xValue, yValue)); }
        public void InsertY(int index, params object[] yValue) { Insert(index, Make(null, yValue)); }

        private double ValueOf(DataPoint p, string useValue)
        {
            string u = (useValue ?? "Y").Trim().ToUpperInvariant();
            if (u == "X") return p.XValue;
            if (u == "Y" || u == "Y1") return p.YValues[0];
            if (u.StartsWith("Y") && int.TryParse(u.Substring(1), out int n) && n >= 1 && n <= p.YValues.Length) return p.YValues[n - 1];
            throw new ArgumentException("Unknown value name '" + useValue + "'.");
        }

        public DataPoint FindMaxByValue() { return FindMaxByValue("Y", 0); }
        public DataPoint FindMaxByValue(string valueToFind) { return FindMaxByValue(valueToFind, 0); }
        public DataPoint FindMaxByValue(string valueToFind, int startIndex)
        {
            DataPoint best = null;
            for (int i = startIndex; i < Count; i++)
            {
                var p = this[i];
                if (p.IsEmpty) continue;
                if (best == null || ValueOf(p, valueToFind) > ValueOf(best, valueToFind)) best = p;
            }
            return best;
        }

        public DataPoint FindMinByValue() { return FindMinByValue("Y", 0); }
        public DataPoint FindMinByValue(string valueToFind) { return FindMinByValue(valueToFind, 0); }
        public DataPoint FindMinByValue(string valueToFind, int startIndex)
        {
            DataPoint best = null;
            for (int i = startIndex; i < Count; i++)
            {
                var p = this[i];
                if (p.IsEmpty) continue;
                if (best == null || ValueOf(p, valueToFind) < ValueOf(best, valueToFind)) best = p;
            }
            return best;
        }

        public DataPoint FindByValue(double valueToFind) { return FindByValue(valueToFind, "Y", 0); }
        public DataPoint FindByValue(double valueToFind, string useValue) { return FindByValue(valueToFind, useValue, 0); }
        public DataPoint FindByValue(double valueToFind, string useValue, int startIndex)
        {
            for (int i = startIndex; i < Count; i++) if (ValueOf(this[i], useValue) == valueToFind) return this[i];
            return null;
        }

        public IEnumerable<DataPoint> FindAllByValue(double valueToFind) { return FindAllByValue(valueToFind, "Y", 0); }
        public IEnumerable<DataPoint> FindAllByValue(double valueToFind, string useValue) { return FindAllByValue(valueToFind, useValue, 0); }
        public IEnumerable<DataPoint> FindAllByValue(double valueToFind, string useValue, int startIndex)
        {
            for (int i = startIndex; i < Count; i++) if (ValueOf(this[i], useValue) == valueToFind) yield return this[i];
        }
    }

    public class Series : DataPointCustomProperties
    {
        private SeriesChartType _chartType = SeriesChartType.Column;
        private string _chartArea = "", _legend = "";
        private bool _enabled = true, _isXValueIndexed;
        private ChartValueType _xValueType = ChartValueType.Auto, _yValueType = ChartValueType.Auto;
        private AxisType _yAxisType = AxisType.Primary, _xAxisType = AxisType.Primary;
        private int _yValuesPerPoint = 1, _suspend;

        public Series() { Points = new DataPointCollection(this); }
        public Series(string name) : this() { Name = name; }
        public Series(string name, int yValues) : this(name) { YValuesPerPoint = yValues; }

        public DataPointCollection Points { get; }

        public SeriesChartType ChartType { get { return _chartType; } set { _chartType = value; Invalidate(); } }
        public string ChartTypeName { get { return _chartType.ToString(); } set { _chartType = (SeriesChartType)Enum.Parse(typeof(SeriesChartType), value, true); Invalidate(); } }
        public string ChartArea { get { return _chartArea; } set { _chartArea = value ?? ""; Invalidate(); } }
        public string Legend { get { return _legend; } set { _legend = value ?? ""; Invalidate(); } }
        public bool Enabled { get { return _enabled; } set { _enabled = value; Invalidate(); } }
        public bool IsXValueIndexed { get { return _isXValueIndexed; } set { _isXValueIndexed = value; Invalidate(); } }
        public ChartValueType XValueType { get { return _xValueType; } set { _xValueType = value; Invalidate(); } }
        public ChartValueType YValueType { get { return _yValueType; } set { _yValueType = value; Invalidate(); } }
        public AxisType YAxisType { get { return _yAxisType; } set { _yAxisType = value; Invalidate(); } }
        public AxisType XAxisType { get { return _xAxisType; } set { _xAxisType = value; Invalidate(); } }
        public int YValuesPerPoint { get { return _yValuesPerPoint; } set { _yValuesPerPoint = Math.Max(1, value); } }
        public int ShadowOffset { get; set; }
        public Color ShadowColor { get; set; } = Color.FromArgb(128, 0, 0, 0);

        internal void DataChanged() { if (_suspend == 0) Invalidate(); }

        public void SuspendUpdates() { _suspend++; Points.SuspendUpdates(); }
        public void ResumeUpdates()
        {
            if (_suspend > 0) _suspend--;
            Points.ResumeUpdates();
            Invalidate();
        }

        public void Sort(PointSortOrder pointSortOrder) { Sort(pointSortOrder, "Y"); }
        public void Sort(PointSortOrder pointSortOrder, string sortBy)
        {
            var list = new List<DataPoint>(Points);
            string by = (sortBy ?? "Y").ToUpperInvariant();
            Comparison<DataPoint> cmp = (a, b) => by == "X" ? a.XValue.CompareTo(b.XValue)
                : by == "AXISLABEL" ? string.CompareOrdinal(a.AxisLabel, b.AxisLabel)
                : a.YValues[0].CompareTo(b.YValues[0]);
            list.Sort(cmp);
            if (pointSortOrder == PointSortOrder.Descending) list.Reverse();
            Points.SuspendUpdates();
            Points.Clear();
            foreach (var p in list) Points.Add(p);
            Points.ResumeUpdates();
        }

        /// <summary>True when points are placed by their index: asked for, or every X value is zero.</summary>
        internal bool IsIndexed
        {
            get
            {
                if (_isXValueIndexed || _xValueType == ChartValueType.String) return true;
                if (Points.Count == 0) return false;
                foreach (var p in Points) if (p.XValue != 0) return false;
                return true;
            }
        }

        internal bool XIsDate => _xValueType == ChartValueType.DateTime || _xValueType == ChartValueType.Date || _xValueType == ChartValueType.Time || _xValueType == ChartValueType.DateTimeOffset;
        internal bool YIsDate => _yValueType == ChartValueType.DateTime || _yValueType == ChartValueType.Date || _yValueType == ChartValueType.Time || _yValueType == ChartValueType.DateTimeOffset;
    }

    public enum PointSortOrder { Ascending, Descending }
}
