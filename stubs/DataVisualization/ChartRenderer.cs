// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: layout (titles, legends, areas, axis scales) and plain GDI+ drawing of
// a Chart, plus hit testing against the last layout. X values that are dates are OLE Automation
// dates (days), as in the original component.
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Globalization;
using System.Text.RegularExpressions;

namespace System.Windows.Forms.DataVisualization.Charting
{
    internal sealed class LegendEntry
    {
        public Series Series;
        public string Text;
        public RectangleF Rect;
    }

    internal sealed class ChartRenderer
    {
        private const float LegendMaxPercent = 50;

        private readonly Chart _chart;
        private Graphics _g;
        private Rectangle _bounds;
        private readonly Dictionary<Series, bool> _indexed = new Dictionary<Series, bool>();

        private struct AxisLabel
        {
            public double Value;
            public string Text;
            public Color Color;
        }

        public ChartRenderer(Chart chart) { _chart = chart; }

        // ================================================================ helpers

        // Colours for series that have none of their own, in series order.
        private static readonly Color[] Palette =
        {
            Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.Teal, Color.Gray, Color.Navy, Color.Goldenrod,
            Color.DeepSkyBlue, Color.Sienna, Color.MediumBlue, Color.OliveDrab, Color.SlateGray, Color.LightSalmon,
            Color.Chocolate, Color.SteelBlue, Color.DarkViolet
        };

        internal static Pen MakePen(Color color, float width, ChartDashStyle dash)
        {
            var p = new Pen(color, Math.Max(0.1f, width));
            if (dash == ChartDashStyle.Dash) p.DashStyle = DashStyle.Dash;
            else if (dash == ChartDashStyle.Dot) p.DashStyle = DashStyle.Dot;
            return p;
        }

        private static StringFormat Format(ContentAlignment a)
        {
            var sf = new StringFormat();
            int v = (int)a;
            // ContentAlignment: 1,2,4 top row; 16,32,64 middle; 256,512,1024 bottom (left, centre, right).
            sf.Alignment = (v & 0x111) != 0 ? StringAlignment.Near : (v & 0x444) != 0 ? StringAlignment.Far : StringAlignment.Center;
            sf.LineAlignment = v < 16 ? StringAlignment.Near : v >= 256 ? StringAlignment.Far : StringAlignment.Center;
            return sf;
        }

        /// <summary>
        /// Only these keywords are replaced here; the library also knows others, such as #PERCENT,
        /// #TOTAL, #AVG, #MIN and #MAX, and those stay in the text as written. "#VALY2" is read as
        /// #VALY followed by "2", so it gives the first Y value and then a 2, where the library
        /// gives the second Y value.
        /// </summary>
        private static readonly Regex Keyword = new Regex(@"#(VALY|VALX|VAL|SERIESNAME|SER|LEGENDTEXT|AXISLABEL|INDEX)(\{([^}]*)\})?", RegexOptions.Compiled);

        /// <summary>Replaces #VALY, #VALX, #SERIESNAME... (with an optional {format}) by the point's values.</summary>
        internal static string ReplaceKeywords(string text, Series s, int index)
        {
            if (string.IsNullOrEmpty(text) || text.IndexOf('#') < 0) return text ?? "";
            var p = index >= 0 && index < s.Points.Count ? s.Points[index] : null;
            return Keyword.Replace(text, m =>
            {
                string fmt = m.Groups[3].Value;
                switch (m.Groups[1].Value)
                {
                    case "SERIESNAME": case "SER": return s.Name;
                    case "LEGENDTEXT": return s.LegendText.Length > 0 ? s.LegendText : s.Name;
                    case "INDEX": return index.ToString(CultureInfo.CurrentCulture);
                    case "AXISLABEL": return p?.AxisLabel ?? "";
                    case "VALX": return p == null ? "" : FormatValue(p.XValue, fmt, s.XIsDate, 0);
                    default: return p == null ? "" : FormatValue(p.YValues[0], fmt, s.YIsDate, 0);
                }
            });
        }

        /// <summary>Formats an axis or point value: dates as OLE dates, "{0:...}" patterns or plain .NET format strings.</summary>
        internal static string FormatValue(double v, string fmt, bool date, double interval)
        {
            try
            {
                if (date)
                {
                    if (v < -657434 || v > 2958465) return "";
                    var dt = DateTime.FromOADate(v);
                    if (string.IsNullOrEmpty(fmt)) fmt = interval <= 0 ? "G" : interval * 86400 < 60 - 1e-6 ? "T" : interval < 1 - 1e-9 ? "t" : "d";
                    return fmt.Contains("{") ? string.Format(CultureInfo.CurrentCulture, fmt, dt) : dt.ToString(fmt, CultureInfo.CurrentCulture);
                }
                if (!string.IsNullOrEmpty(fmt))
                    return fmt.Contains("{") ? string.Format(CultureInfo.CurrentCulture, fmt, v) : v.ToString(fmt, CultureInfo.CurrentCulture);
                if (interval > 0)
                {
                    if (Math.Abs(v) < interval * 1e-9) v = 0;
                    int dec = Math.Max(0, Math.Min(15, (int)Math.Ceiling(-Math.Log10(interval)) + 1));
                    v = Math.Round(v, dec);
                }
                return v.ToString("G15", CultureInfo.CurrentCulture);
            }
            catch (FormatException)
            {
                return v.ToString(CultureInfo.CurrentCulture);
            }
        }

        private ChartArea AreaOf(Series s)
        {
            if (string.IsNullOrEmpty(s.ChartArea)) return _chart.ChartAreas.Count > 0 ? _chart.ChartAreas[0] : null;
            return _chart.ChartAreas.FindByName(s.ChartArea);
        }

        private Legend LegendOf(Series s)
        {
            if (string.IsNullOrEmpty(s.Legend)) return _chart.Legends.Count > 0 ? _chart.Legends[0] : null;
            return _chart.Legends.FindByName(s.Legend);
        }

        private bool Indexed(Series s)
        {
            if (!_indexed.TryGetValue(s, out bool v)) { v = s.IsIndexed; _indexed[s] = v; }
            return v;
        }

        private Color ColorOf(Series s)
        {
            var c = s.Color;
            return c.IsEmpty ? Palette[Math.Max(0, _chart.Series.IndexOf(s)) % Palette.Length] : c;
        }

        private Color PointColor(Series s, DataPoint p)
        {
            var c = p.Color;
            return c.IsEmpty ? ColorOf(s) : c;
        }

        private double XOf(Series s, int i) { return Indexed(s) ? i + 1 : s.Points[i].XValue; }

        private static Axis YAxisOf(Series s, ChartArea a) { return s.YAxisType == AxisType.Primary ? a.AxisY : a.AxisY2; }

        private List<Series> SeriesOn(ChartArea area, Axis ax)
        {
            var list = new List<Series>();
            if (ax.AxisName == AxisName.X2) return list;
            foreach (var s in _chart.Series)
                if (s.Enabled && AreaOf(s) == area && (ax.AxisName == AxisName.X || YAxisOf(s, area) == ax)) list.Add(s);
            return list;
        }

        private static float Clamp(double v)
        {
            if (double.IsNaN(v)) return float.NaN;
            return (float)Math.Max(-100000, Math.Min(100000, v));
        }

        private static float Px(Axis ax, double v) { return Clamp(ax.ToPixel(v)); }

        private static bool IsLine(SeriesChartType t) { return t == SeriesChartType.Line || t == SeriesChartType.FastLine; }

        // ================================================================ layout and drawing

        public void Render(Graphics g, Rectangle bounds, bool draw)
        {
            _g = g;
            _bounds = bounds;

            if (draw)
            {
                g.SmoothingMode = SmoothingMode.None;
                g.TextRenderingHint = (_chart.AntiAliasing & AntiAliasingStyles.Text) != 0 ? Drawing.Text.TextRenderingHint.AntiAlias : Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                using (var br = new SolidBrush(_chart.BackColor)) g.FillRectangle(br, bounds);
                // The chart border is always drawn one pixel wide here, whereas the library takes
                // its width from Chart.BorderlineWidth.
                if (_chart.BorderlineDashStyle != ChartDashStyle.NotSet && !_chart.BorderlineColor.IsEmpty)
                    using (var p = MakePen(_chart.BorderlineColor, 1, _chart.BorderlineDashStyle))
                        g.DrawRectangle(p, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1);
            }

            var rest = new RectangleF(bounds.X + 4, bounds.Y + 4, bounds.Width - 8, bounds.Height - 8);
            foreach (var t in _chart.Titles) LayoutTitle(t, ref rest);
            foreach (var l in _chart.Legends) LayoutLegend(l, ref rest);

            int autoCount = 0, k = 0;
            foreach (var a in _chart.ChartAreas) if (a.Position.Auto) autoCount++;
            foreach (var a in _chart.ChartAreas)
            {
                RectangleF ar;
                if (a.Position.Auto)
                {
                    // Areas without a set position share the room left, one below the other.
                    float h = rest.Height / Math.Max(1, autoCount);
                    ar = new RectangleF(rest.X, rest.Y + h * k++, rest.Width, h);
                    a.Position.AutoRect = ToPercent(ar, bounds);
                }
                else ar = FromPercent(a.Position.ToRectangleF(), bounds);
                a.AreaRect = ar;
                LayoutArea(a);
                foreach (var ax in a.Axes) LayoutScrollBar(ax);
            }
            foreach (var an in _chart.Annotations) PlaceAnnotation(an);

            if (!draw) return;
            foreach (var a in _chart.ChartAreas) DrawArea(a);
            foreach (var l in _chart.Legends) DrawLegend(l);
            foreach (var t in _chart.Titles) DrawTitle(t);
            DrawAnnotations();
        }

        private static RectangleF ToPercent(RectangleF r, RectangleF within)
        {
            float w = Math.Max(1, within.Width), h = Math.Max(1, within.Height);
            return new RectangleF((r.X - within.X) * 100f / w, (r.Y - within.Y) * 100f / h, r.Width * 100f / w, r.Height * 100f / h);
        }

        private static RectangleF FromPercent(RectangleF p, RectangleF within)
        {
            return new RectangleF(within.X + p.X * within.Width / 100f, within.Y + p.Y * within.Height / 100f, p.Width * within.Width / 100f, p.Height * within.Height / 100f);
        }

        // ---------------------------------------------------------------- titles (docked at the top)

        private void LayoutTitle(Title t, ref RectangleF rest)
        {
            t.Rect = RectangleF.Empty;
            // Every title is docked at the top here, in collection order, whereas the library
            // places each title by its Title.Docking (top, bottom, left or right).
            if (t.Text.Length == 0) return;
            float th = _g.MeasureString(t.Text, t.Font).Height + 4;
            t.Rect = new RectangleF(rest.X, rest.Y, rest.Width, th);
            rest.Y += th;
            rest.Height -= th;
        }

        private void DrawTitle(Title t)
        {
            if (t.Rect.IsEmpty) return;
            using (var b = new SolidBrush(t.ForeColor))
            using (var sf = Format(t.Alignment))
                _g.DrawString(t.Text, t.Font, b, t.Rect, sf);
        }

        private void DrawRotated(string text, Font font, Brush b, PointF centre, float angle)
        {
            var state = _g.Save();
            _g.TranslateTransform(centre.X, centre.Y);
            _g.RotateTransform(angle);
            var sz = _g.MeasureString(text, font);
            _g.DrawString(text, font, b, -sz.Width / 2, -sz.Height / 2);
            _g.Restore(state);
        }

        // ---------------------------------------------------------------- legends

        private float SymbolWidth(Legend l) { return l.Font.GetHeight() * 2f; }

        private void LayoutLegend(Legend l, ref RectangleF rest)
        {
            l.Rect = RectangleF.Empty;
            var items = new List<LegendEntry>();
            foreach (var s in _chart.Series)
                if (s.Enabled && s.IsVisibleInLegend && LegendOf(s) == l)
                    items.Add(new LegendEntry { Series = s, Text = s.LegendText.Length > 0 ? ReplaceKeywords(s.LegendText, s, -1) : s.Name });
            l.Entries = items;
            if (items.Count == 0) return;

            float lineH = l.Font.GetHeight() + 4;
            float colW = 0;
            foreach (var it in items) colW = Math.Max(colW, SymbolWidth(l) + 6 + _g.MeasureString(it.Text, l.Font).Width + 8);
            float titleH = l.Title.Length > 0 ? _g.MeasureString(l.Title, l.TitleFont).Height + 4 : 0;

            RectangleF r;
            int cols;
            if (l.Docking == Docking.Top || l.Docking == Docking.Bottom)
            {
                // Items in rows of equal columns, as many rows as fit in half the chart's height.
                float maxW = rest.Width - 10;
                cols = Math.Max(1, Math.Min(items.Count, (int)(maxW / Math.Max(1, colW))));
                colW = Math.Min(colW, maxW);
                int rows = (items.Count + cols - 1) / cols;
                while (rows > 1 && titleH + rows * lineH + 6 > _bounds.Height * LegendMaxPercent / 100f) rows--;
                float w = cols * colW + 6, h = titleH + rows * lineH + 6;
                float x = l.Alignment == StringAlignment.Near ? rest.X : l.Alignment == StringAlignment.Far ? rest.Right - w : rest.X + (rest.Width - w) / 2;
                float y = l.Docking == Docking.Top ? rest.Y : rest.Bottom - h;
                r = new RectangleF(x, y, w, h);
                if (l.Docking == Docking.Top) rest.Y += h + 4;
                rest.Height -= h + 4;
            }
            else
            {
                cols = 1;
                colW = Math.Min(colW, _bounds.Width * LegendMaxPercent / 100f);
                float w = colW + 6, h = Math.Min(rest.Height, titleH + items.Count * lineH + 6);
                float y = l.Alignment == StringAlignment.Near ? rest.Y : l.Alignment == StringAlignment.Far ? rest.Bottom - h : rest.Y + (rest.Height - h) / 2;
                float x = l.Docking == Docking.Left ? rest.X : rest.Right - w;
                r = new RectangleF(x, y, w, h);
                if (l.Docking == Docking.Left) rest.X += w + 4;
                rest.Width -= w + 4;
            }
            l.Rect = r;
            for (int i = 0; i < items.Count; i++)
            {
                var ir = new RectangleF(r.X + 3 + (i % cols) * colW, r.Y + 3 + titleH + (i / cols) * lineH, colW, lineH);
                items[i].Rect = ir.Bottom <= r.Bottom + 1 ? ir : RectangleF.Empty;
            }
        }

        private void DrawLegend(Legend l)
        {
            var items = l.Entries;
            if (l.Rect.IsEmpty || items == null) return;
            var r = l.Rect;
            if (!l.BackColor.IsEmpty) using (var b = new SolidBrush(l.BackColor)) _g.FillRectangle(b, r);
            if (!l.BorderColor.IsEmpty) using (var p = new Pen(l.BorderColor)) _g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            // The legend title and the item text below are always drawn in black here, whereas the
            // library uses Legend.TitleForeColor and Legend.ForeColor.
            if (l.Title.Length > 0)
                using (var sf = new StringFormat { Alignment = StringAlignment.Center })
                    _g.DrawString(l.Title, l.TitleFont, Brushes.Black, new RectangleF(r.X, r.Y + 2, r.Width, r.Height), sf);
            float sym = SymbolWidth(l);
            using (var sf = new StringFormat { LineAlignment = StringAlignment.Center, FormatFlags = StringFormatFlags.NoWrap, Trimming = StringTrimming.EllipsisCharacter })
                foreach (var it in items)
                {
                    if (it.Rect.IsEmpty) continue;
                    var s = it.Series;
                    var color = ColorOf(s);
                    float cy = it.Rect.Y + it.Rect.Height / 2;
                    var symRect = new RectangleF(it.Rect.X + 2, it.Rect.Y + 3, sym, it.Rect.Height - 6);
                    if (s.ChartType == SeriesChartType.Column)
                        using (var b = new SolidBrush(color)) _g.FillRectangle(b, symRect);
                    else
                    {
                        if (IsLine(s.ChartType))
                            using (var p = new Pen(color, Math.Min(Math.Max(1, s.BorderWidth), 4))) _g.DrawLine(p, symRect.Left, cy, symRect.Right, cy);
                        if (s.MarkerStyle == MarkerStyle.Circle || s.ChartType == SeriesChartType.Point)
                            DrawMarker(symRect.X + symRect.Width / 2, cy, Math.Min(s.MarkerSize, (int)symRect.Height), color);
                    }
                    _g.DrawString(it.Text, l.Font, Brushes.Black, new RectangleF(symRect.Right + 4, it.Rect.Y, it.Rect.Right - symRect.Right - 4, it.Rect.Height), sf);
                }
        }

        // ---------------------------------------------------------------- areas and axes

        private bool IsShown(ChartArea area, Axis ax)
        {
            if (ax.Enabled == AxisEnabled.True) return true;
            if (ax.Enabled == AxisEnabled.False || ax.AxisName == AxisName.X2) return false;
            if (ax.AxisName == AxisName.X) return true;
            bool anySeries = false;
            foreach (var s in _chart.Series)
            {
                if (!s.Enabled || AreaOf(s) != area) continue;
                anySeries = true;
                if (YAxisOf(s, area) == ax) return true;
            }
            // An unused primary Y axis still shows while no series is on.
            return ax.AxisName == AxisName.Y && !anySeries;
        }

        private float TickLength(Axis ax, TickMark tm)
        {
            if (!tm.Enabled) return 0;
            return tm.Size / 100f * (ax.IsVertical ? _bounds.Width : _bounds.Height);
        }

        private float OutsideTick(Axis ax) { return Math.Max(TickLength(ax, ax.MajorTickMark), TickLength(ax, ax.MinorTickMark)); }

        private void LayoutArea(ChartArea area)
        {
            var ar = area.AreaRect;
            foreach (var ax in area.Axes)
            {
                ax.Shown = IsShown(area, ax);
                ax.HasLayout = true;
            }
            // First pass: scales for an estimated plot size, to measure the labels.
            foreach (var ax in area.Axes) ComputeScale(area, ax, ax.IsVertical ? ar.Height * 0.8f : ar.Width * 0.8f);

            RectangleF plot;
            if (area.InnerPlotPosition.Auto)
            {
                const float pad = 6;
                float left = pad, right = pad, top = pad, bottom = pad;
                var x = area.AxisX; var y = area.AxisY; var x2 = area.AxisX2; var y2 = area.AxisY2;
                if (y.Shown) left += OutsideTick(y) + LabelExtent(y) + TitleExtent(y);
                if (y2.Shown) right += OutsideTick(y2) + LabelExtent(y2) + TitleExtent(y2);
                if (x.Shown) bottom += OutsideTick(x) + LabelExtent(x) + TitleExtent(x);
                if (x2.Shown) top += OutsideTick(x2) + LabelExtent(x2) + TitleExtent(x2);
                // Room for the half of the end labels that reaches past the plot.
                if (!x2.Shown) top = Math.Max(top, y.LabelStyle.Font.GetHeight() / 2 + pad);
                if (!y2.Shown && x.Shown) right = Math.Max(right, LastLabelHalfWidth(x) + pad);
                plot = new RectangleF(ar.X + left, ar.Y + top, Math.Max(1, ar.Width - left - right), Math.Max(1, ar.Height - top - bottom));
                area.InnerPlotPosition.AutoRect = ToPercent(plot, ar);
            }
            else plot = FromPercent(area.InnerPlotPosition.ToRectangleF(), ar);
            area.PlotRect = plot;
            foreach (var ax in area.Axes)
            {
                ax.PlotRect = plot;
                ComputeScale(area, ax, ax.IsVertical ? plot.Height : plot.Width);
            }
        }

        private float LabelExtent(Axis ax)
        {
            var labels = MakeLabels(ax);
            if (labels.Count == 0) return 0;
            var font = ax.LabelStyle.Font;
            float w = 0;
            foreach (var l in labels) w = Math.Max(w, _g.MeasureString(l.Text, font).Width);
            if (ax.IsVertical) return w + 2;
            float h = font.GetHeight() + 2;
            if (ax.LabelStyle.Angle != 0)
            {
                double rad = ax.LabelStyle.Angle * Math.PI / 180;
                h = (float)(Math.Abs(Math.Sin(rad)) * w + Math.Abs(Math.Cos(rad)) * h) + 2;
            }
            return ax.LabelStyle.IsStaggered ? h * 2 : h;
        }

        private float LastLabelHalfWidth(Axis ax)
        {
            var labels = MakeLabels(ax);
            return labels.Count == 0 || ax.LabelStyle.Angle != 0 ? 0 : _g.MeasureString(labels[labels.Count - 1].Text, ax.LabelStyle.Font).Width / 2;
        }

        private float TitleExtent(Axis ax)
        {
            return ax.Title.Length == 0 ? 0 : _g.MeasureString(ax.Title, ax.TitleFont).Height + 2;
        }

        /// <summary>Works out the axis's automatic range and interval from the data of its series.</summary>
        private void ComputeScale(ChartArea area, Axis ax, float length)
        {
            var list = SeriesOn(area, ax);
            bool vertical = ax.IsVertical;

            if (list.Count == 0 && ax.IsSecondary)
            {
                // A secondary axis without series of its own follows its primary axis.
                var prim = vertical ? area.AxisY : area.AxisX;
                ax.IsDateAxis = prim.IsDateAxis;
                ax.IsIndexedAxis = prim.IsIndexedAxis;
                double plo = double.IsNaN(ax.SetMinimum) ? prim.Minimum : ax.SetMinimum;
                double phi = double.IsNaN(ax.SetMaximum) ? prim.Maximum : ax.SetMaximum;
                if (double.IsNaN(plo) || double.IsNaN(phi) || phi <= plo) { plo = 0; phi = 100; }
                ax.AutoMin = plo;
                ax.AutoMax = phi;
                SetIntervals(ax, plo, phi, length);
                return;
            }

            double dlo = double.PositiveInfinity, dhi = double.NegativeInfinity;
            bool date = false, indexedAll = list.Count > 0;
            int maxCount = 0;
            foreach (var s in list)
            {
                int n = s.Points.Count;
                date |= vertical ? s.YIsDate : s.XIsDate;
                if (!vertical)
                {
                    if (!Indexed(s)) indexedAll = false;
                    maxCount = Math.Max(maxCount, n);
                }
                bool column = s.ChartType == SeriesChartType.Column;
                for (int i = 0; i < n; i++)
                {
                    var p = s.Points[i];
                    if (p.IsEmpty) continue;
                    if (!vertical)
                    {
                        double v = XOf(s, i);
                        if (v < dlo) dlo = v;
                        if (v > dhi) dhi = v;
                        continue;
                    }
                    foreach (double v in p.YValues)
                    {
                        if (double.IsNaN(v) || double.IsInfinity(v)) continue;
                        if (v < dlo) dlo = v;
                        if (v > dhi) dhi = v;
                    }
                    // Columns stand on zero.
                    if (column) { dlo = Math.Min(dlo, 0); dhi = Math.Max(dhi, 0); }
                }
            }
            bool indexed = !vertical && indexedAll && maxCount > 0;
            bool anyData = dlo <= dhi;

            if (indexed)
            {
                // Points sit at 1..n; with the margin the axis reaches one step further on either side.
                dlo = ax.IsMarginVisible ? 0 : 1;
                dhi = ax.IsMarginVisible ? maxCount + 1 : maxCount;
            }
            else if (!anyData) { dlo = 0; dhi = 100; }
            else if (vertical && ax.IsStartedFromZero)
            {
                if (dlo > 0) dlo = 0;
                if (dhi < 0) dhi = 0;
            }

            double lo = ax.SetMinimum, hi = ax.SetMaximum;
            bool autoLo = double.IsNaN(lo), autoHi = double.IsNaN(hi);
            if (autoLo) lo = dlo;
            if (autoHi) hi = dhi;
            if (hi <= lo)
            {
                double pad = date ? 1.0 / 1440 : lo == 0 ? 1 : Math.Abs(lo) * 0.1;
                if (autoHi) hi = lo + pad;
                else if (autoLo) lo = hi - pad;
                else hi = lo + pad;
            }

            ax.IsDateAxis = date;
            ax.IsIndexedAxis = indexed;
            // Automatic ends of a number axis are rounded out to whole intervals.
            double iv = IntervalFor(ax, lo, hi, length).Item1;
            if (!date && !indexed && iv > 0)
            {
                if (autoLo) lo = Math.Floor(lo / iv + 1e-9) * iv;
                if (autoHi) hi = Math.Ceiling(hi / iv - 1e-9) * iv;
                if (hi <= lo) hi = lo + iv;
            }
            ax.AutoMin = lo;
            ax.AutoMax = hi;
            SetIntervals(ax, lo, hi, length);
        }

        /// <summary>Interval of labels, grid and ticks, for the visible part of the axis.</summary>
        private static void SetIntervals(Axis ax, double lo, double hi, float length)
        {
            var iv = ax.ScaleView.IsZoomed ? IntervalFor(ax, ax.ViewMin, ax.ViewMax, length) : IntervalFor(ax, lo, hi, length);
            ax.AutoInterval = iv.Item1;
            ax.AutoIntervalType = iv.Item2;
        }

        // Steps (seconds) tried for automatic date intervals.
        private static readonly double[] DateSteps =
        {
            1, 2, 5, 10, 15, 30, 60, 120, 300, 600, 900, 1800, 3600, 7200, 10800, 21600, 43200, 86400, 172800, 604800
        };

        private static Tuple<double, DateTimeIntervalType> IntervalFor(Axis ax, double lo, double hi, float length)
        {
            double span = hi - lo;
            if (ax.Interval > 0)
            {
                var t = ax.IntervalType;
                return Tuple.Create(ax.ToAxisUnits(ax.Interval, t), t == DateTimeIntervalType.Auto ? DateTimeIntervalType.Number : t);
            }
            if (double.IsNaN(span) || span <= 0) return Tuple.Create(1.0, DateTimeIntervalType.Number);
            // About five intervals, or (VariableCount) as many as the axis length holds.
            double target = ax.IntervalAutoMode == IntervalAutoMode.VariableCount ? Math.Max(2, length / (ax.IsVertical ? 40.0 : 90.0)) : 5;
            if (ax.IsDateAxis)
            {
                double sec = span * 86400;
                foreach (double st in DateSteps)
                    if (sec / st <= target)
                        return Tuple.Create(st / 86400, st < 60 ? DateTimeIntervalType.Seconds : st < 3600 ? DateTimeIntervalType.Minutes : st < 86400 ? DateTimeIntervalType.Hours : DateTimeIntervalType.Days);
                return Tuple.Create(Nice(span / target), DateTimeIntervalType.Days);
            }
            double nice = Nice(span / target);
            if (ax.IsIndexedAxis) nice = Math.Max(1, Math.Round(nice));
            return Tuple.Create(nice, DateTimeIntervalType.Number);
        }

        private static double Nice(double raw)
        {
            if (raw <= 0 || double.IsNaN(raw) || double.IsInfinity(raw)) return 1;
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double n = raw / mag;
            return (n < 1.5 ? 1 : n < 3 ? 2 : n < 7 ? 5 : 10) * mag;
        }

        /// <summary>Interval of a grid, tick mark or label style: its own when set, else the axis's (a fifth of it for minor ones).</summary>
        private static double ElementInterval(Axis ax, double interval, DateTimeIntervalType type, bool minor)
        {
            if (interval > 0)
                return ax.ToAxisUnits(interval, type == DateTimeIntervalType.NotSet ? ax.IntervalType : type);
            return minor ? ax.AutoInterval / 5 : ax.AutoInterval;
        }

        /// <summary>Values from the view's start to its end at the given interval.</summary>
        private static List<double> Steps(Axis ax, double interval, double offset)
        {
            var list = new List<double>();
            double lo = ax.ViewMin, hi = ax.ViewMax;
            if (double.IsNaN(offset)) offset = ax.IntervalOffset;
            if (double.IsNaN(lo) || double.IsNaN(hi) || hi <= lo || !(interval > 0)) return list;
            if ((hi - lo) / interval > 1000) interval = (hi - lo) / 1000;
            double eps = interval * 1e-7;
            double start = ax.IsIndexedAxis ? Math.Ceiling(lo - eps) : Math.Ceiling((lo - offset) / interval - 1e-7) * interval + offset;
            for (int i = 0; i <= 1000; i++)
            {
                double v = start + i * interval;
                if (v > hi + eps) break;
                list.Add(v);
            }
            return list;
        }

        private List<AxisLabel> MakeLabels(Axis ax)
        {
            var list = new List<AxisLabel>();
            var ls = ax.LabelStyle;
            if (!ax.Shown || !ls.Enabled) return list;
            double lo = ax.ViewMin, hi = ax.ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi)) return list;
            double tol = 1e-9 * Math.Abs(hi - lo);

            if (ax.CustomLabels.Count > 0)
            {
                foreach (var cl in ax.CustomLabels)
                {
                    double mid = (cl.FromPosition + cl.ToPosition) / 2;
                    if (mid >= lo - tol && mid <= hi + tol)
                        list.Add(new AxisLabel { Value = mid, Text = cl.Text, Color = cl.ForeColor.IsEmpty ? ls.ForeColor : cl.ForeColor });
                }
                return list;
            }

            if (ax.AxisName == AxisName.X)
            {
                // The points' own axis labels (X given as text), where the series have any.
                foreach (var s in SeriesOn(ax.ChartArea, ax))
                {
                    bool any = false;
                    for (int i = 0; i < s.Points.Count; i++)
                    {
                        string t = s.Points[i].AxisLabel;
                        if (t.Length == 0) continue;
                        any = true;
                        double x = XOf(s, i);
                        if (x >= lo - tol && x <= hi + tol) list.Add(new AxisLabel { Value = x, Text = t, Color = ls.ForeColor });
                    }
                    if (any) return list;
                }
            }

            double interval = ElementInterval(ax, ls.Interval, ls.IntervalType, false);
            foreach (double v in Steps(ax, interval, ls.IntervalOffset))
            {
                if (!ls.IsEndLabelVisible && (Math.Abs(v - lo) < interval * 1e-6 || Math.Abs(v - hi) < interval * 1e-6)) continue;
                list.Add(new AxisLabel { Value = v, Text = FormatValue(v, ls.Format, ax.IsDateAxis, interval), Color = ls.ForeColor });
            }
            return list;
        }

        private void DrawArea(ChartArea area)
        {
            var plot = area.PlotRect;
            if (!area.BackColor.IsEmpty) using (var b = new SolidBrush(area.BackColor)) _g.FillRectangle(b, plot);

            var clip = _g.Clip;
            _g.SetClip(plot);
            foreach (var ax in area.Axes) if (ax.Shown) DrawGrid(ax, ax.MinorGrid);
            foreach (var ax in area.Axes) if (ax.Shown) DrawGrid(ax, ax.MajorGrid);
            foreach (var ax in area.Axes) DrawStripLines(ax);
            _g.SmoothingMode = (_chart.AntiAliasing & AntiAliasingStyles.Graphics) != 0 ? SmoothingMode.AntiAlias : SmoothingMode.None;
            foreach (var s in _chart.Series) if (s.Enabled && AreaOf(s) == area && s.Points.Count > 0) DrawSeries(area, s);
            _g.SmoothingMode = SmoothingMode.None;
            _g.Clip = clip;

            foreach (var ax in area.Axes) if (ax.Shown) DrawAxis(ax);
            DrawCursor(area.CursorX);
            DrawCursor(area.CursorY);
            foreach (var ax in area.Axes) DrawScrollBar(ax);
            if (area.BorderDashStyle != ChartDashStyle.NotSet && area.BorderWidth > 0 && !area.BorderColor.IsEmpty)
                using (var p = MakePen(area.BorderColor, area.BorderWidth, area.BorderDashStyle)) _g.DrawRectangle(p, plot.X, plot.Y, plot.Width, plot.Height);
        }

        private void DrawGrid(Axis ax, Grid grid)
        {
            if (!grid.Enabled || grid.LineWidth <= 0 || grid.LineColor.IsEmpty) return;
            double interval = ElementInterval(ax, grid.Interval, grid.IntervalType, grid.Minor);
            var r = ax.PlotRect;
            using (var p = MakePen(grid.LineColor, grid.LineWidth, grid.LineDashStyle))
                foreach (double v in Steps(ax, interval, grid.IntervalOffset))
                {
                    float px = Px(ax, v);
                    if (ax.IsVertical) _g.DrawLine(p, r.Left, px, r.Right, px);
                    else _g.DrawLine(p, px, r.Top, px, r.Bottom);
                }
        }

        private void DrawStripLines(Axis ax)
        {
            var r = ax.PlotRect;
            foreach (var sl in ax.StripLines)
            {
                var starts = new List<double>();
                if (sl.Interval > 0)
                {
                    double lo = ax.ViewMin, hi = ax.ViewMax;
                    if (double.IsNaN(lo) || double.IsNaN(hi) || (hi - lo) / sl.Interval > 1000) continue;
                    for (double v = Math.Floor((lo - sl.IntervalOffset - sl.StripWidth) / sl.Interval) * sl.Interval + sl.IntervalOffset; v <= hi; v += sl.Interval) starts.Add(v);
                }
                else starts.Add(sl.IntervalOffset);

                foreach (double st in starts)
                {
                    float a = Px(ax, st), b = Px(ax, st + sl.StripWidth);
                    if (float.IsNaN(a) || float.IsNaN(b)) continue;
                    var sr = ax.IsVertical
                        ? new RectangleF(r.Left, Math.Min(a, b), r.Width, Math.Abs(b - a))
                        : new RectangleF(Math.Min(a, b), r.Top, Math.Abs(b - a), r.Height);
                    if (sl.StripWidth != 0 && !sl.BackColor.IsEmpty && sl.BackColor.A > 0)
                        using (var br = new SolidBrush(sl.BackColor)) _g.FillRectangle(br, sr);
                    if (sl.Text.Length > 0) DrawStripText(ax, sl, sr);
                }
            }
        }

        private void DrawStripText(Axis ax, StripLine sl, RectangleF sr)
        {
            var r = ax.PlotRect;
            using (var b = new SolidBrush(sl.ForeColor))
            using (var sf = new StringFormat { Alignment = sl.TextAlignment, LineAlignment = sl.TextLineAlignment })
            {
                if (sl.TextOrientation == TextOrientation.Horizontal || ax.IsVertical)
                {
                    // Horizontal text: a thin strip gets a box wide (or high) enough for the text, centred on it.
                    var tr = sr;
                    if (!ax.IsVertical && tr.Width < 200) tr = new RectangleF(tr.X + tr.Width / 2 - 100, r.Top, 200, r.Height);
                    if (ax.IsVertical && tr.Height < 40) tr = new RectangleF(r.Left, tr.Y + tr.Height / 2 - 20, r.Width, 40);
                    _g.DrawString(sl.Text, sl.Font, b, tr, sf);
                }
                else
                {
                    // Automatic orientation on a strip across the X axis: text along the strip, read upwards.
                    var state = _g.Save();
                    _g.TranslateTransform(sr.X + sr.Width / 2, sr.Y + sr.Height / 2);
                    _g.RotateTransform(270);
                    float len = sr.Height, thick = Math.Max(40, sr.Width);
                    _g.DrawString(sl.Text, sl.Font, b, new RectangleF(-len / 2, -thick / 2, len, thick), sf);
                    _g.Restore(state);
                }
            }
        }

        private void DrawAxis(Axis ax)
        {
            var r = ax.PlotRect;
            float pos;
            int outward;
            switch (ax.AxisName)
            {
                case AxisName.X: pos = r.Bottom; outward = 1; break;
                case AxisName.X2: pos = r.Top; outward = -1; break;
                case AxisName.Y: pos = r.Left; outward = -1; break;
                default: pos = r.Right; outward = 1; break;
            }

            foreach (var tm in new[] { ax.MinorTickMark, ax.MajorTickMark })
            {
                float len = TickLength(ax, tm);
                if (len <= 0 || tm.LineColor.IsEmpty) continue;
                float a = pos, b = pos + outward * len;
                using (var p = MakePen(tm.LineColor, tm.LineWidth, tm.LineDashStyle))
                    foreach (double v in Steps(ax, ElementInterval(ax, tm.Interval, tm.IntervalType, tm.Minor), tm.IntervalOffset))
                    {
                        float px = Px(ax, v);
                        if (ax.IsVertical) _g.DrawLine(p, a, px, b, px); else _g.DrawLine(p, px, a, px, b);
                    }
            }

            // The axis line is always solid here, whereas the library draws it with
            // Axis.LineDashStyle.
            if (ax.LineWidth > 0 && !ax.LineColor.IsEmpty)
                using (var p = new Pen(ax.LineColor, ax.LineWidth))
                {
                    if (ax.IsVertical) _g.DrawLine(p, pos, r.Top, pos, r.Bottom);
                    else _g.DrawLine(p, r.Left, pos, r.Right, pos);
                }

            float tick = OutsideTick(ax);
            var font = ax.LabelStyle.Font;
            float fontH = font.GetHeight();
            float lastEdge = float.NegativeInfinity, band = 0;
            int row = 0;
            foreach (var l in MakeLabels(ax))
            {
                float px = Px(ax, l.Value);
                if (float.IsNaN(px)) continue;
                var sz = _g.MeasureString(l.Text, font);
                using (var b = new SolidBrush(l.Color))
                {
                    if (ax.IsVertical)
                    {
                        if (px < r.Top - 1 || px > r.Bottom + 1) continue;
                        _g.DrawString(l.Text, font, b, outward < 0 ? pos - tick - 2 - sz.Width : pos + tick + 2, px - sz.Height / 2);
                        band = Math.Max(band, sz.Width + 2);
                        continue;
                    }
                    if (px < r.Left - 1 || px > r.Right + 1) continue;
                    int angle = ax.LabelStyle.Angle;
                    if (angle != 0)
                    {
                        // A positive angle turns the text clockwise and it starts at the tick; a
                        // negative one turns it anticlockwise and it ends at the tick.
                        var state = _g.Save();
                        _g.TranslateTransform(px, pos + outward * (tick + 1));
                        _g.RotateTransform(angle);
                        _g.DrawString(l.Text, font, b, angle > 0 == outward > 0 ? 0 : -sz.Width, -sz.Height / 2);
                        _g.Restore(state);
                        band = Math.Max(band, (float)(Math.Abs(Math.Sin(angle * Math.PI / 180)) * sz.Width + fontH));
                        continue;
                    }
                    // Labels are never refitted here: unless IsStaggered is set, overlapping
                    // labels are simply dropped. The library's default label auto-fit can instead
                    // change the font size, stagger, turn or wrap the labels so that they fit.
                    float left = px - sz.Width / 2;
                    float y0 = outward > 0 ? pos + tick + 1 : pos - tick - 1 - fontH;
                    if (ax.LabelStyle.IsStaggered)
                    {
                        _g.DrawString(l.Text, font, b, left, y0 + outward * row * fontH);
                        row = 1 - row;
                        band = fontH * 2;
                    }
                    else if (left >= lastEdge + 2)
                    {
                        // A label that would overlap the one before it is left out.
                        _g.DrawString(l.Text, font, b, left, y0);
                        lastEdge = left + sz.Width;
                        band = fontH;
                    }
                }
            }

            if (ax.Title.Length == 0) return;
            var tsz = _g.MeasureString(ax.Title, ax.TitleFont);
            float off = tick + band + 4;
            using (var b = new SolidBrush(ax.TitleForeColor))
            {
                if (ax.IsVertical)
                    DrawRotated(ax.Title, ax.TitleFont, b, new PointF(pos + outward * (off + tsz.Height / 2), r.Top + r.Height / 2), outward < 0 ? -90 : 90);
                else
                    _g.DrawString(ax.Title, ax.TitleFont, b, r.Left + (r.Width - tsz.Width) / 2, outward > 0 ? pos + off : pos - off - tsz.Height);
            }
        }

        private void DrawCursor(Cursor cur)
        {
            var ax = cur.Axis;
            var r = ax.PlotRect;
            if (!double.IsNaN(cur.SelectionStart) && !double.IsNaN(cur.SelectionEnd) && cur.SelectionStart != cur.SelectionEnd)
            {
                float a = Px(ax, cur.SelectionStart), b = Px(ax, cur.SelectionEnd);
                if (!float.IsNaN(a) && !float.IsNaN(b))
                {
                    var sr = cur.IsX
                        ? new RectangleF(Math.Min(a, b), r.Top, Math.Abs(b - a), r.Height)
                        : new RectangleF(r.Left, Math.Min(a, b), r.Width, Math.Abs(b - a));
                    sr.Intersect(r);
                    using (var br = new SolidBrush(Color.FromArgb(120, Cursor.SelectionColor))) _g.FillRectangle(br, sr);
                }
            }
            if (double.IsNaN(cur.Position)) return;
            float p = Px(ax, cur.Position);
            // The cursor line is always one pixel wide here, in the one colour shared by all
            // cursors (Cursor.LineColor is read from the type). The library gives each cursor its
            // own LineColor and LineWidth.
            using (var pen = MakePen(Cursor.LineColor, 1, cur.LineDashStyle))
            {
                if (cur.IsX) { if (p >= r.Left && p <= r.Right) _g.DrawLine(pen, p, r.Top, p, r.Bottom); }
                else if (p >= r.Top && p <= r.Bottom) _g.DrawLine(pen, r.Left, p, r.Right, p);
            }
        }

        private void LayoutScrollBar(Axis ax)
        {
            ax.ScrollRect = ax.TrackRect = ax.ThumbRect = ax.DecRect = ax.IncRect = ax.ResetRect = RectangleF.Empty;
            if (!ax.Shown || !ax.ScrollBar.IsVisible) return;
            var r = ax.PlotRect;
            const float size = AxisScrollBar.Size;
            RectangleF bar;
            switch (ax.AxisName)
            {
                case AxisName.X: bar = new RectangleF(r.Left, r.Bottom - size, r.Width, size); break;
                case AxisName.X2: bar = new RectangleF(r.Left, r.Top, r.Width, size); break;
                case AxisName.Y: bar = new RectangleF(r.Left, r.Top, size, r.Height); break;
                default: bar = new RectangleF(r.Right - size, r.Top, size, r.Height); break;
            }
            ax.ScrollRect = bar;
            var track = bar;
            var bs = ax.ScrollBar.ButtonStyle;
            if ((bs & ScrollBarButtonStyles.ResetZoom) != 0)
            {
                if (ax.IsVertical) { ax.ResetRect = new RectangleF(bar.X, bar.Bottom - size, size, size); track.Height -= size; }
                else { ax.ResetRect = new RectangleF(bar.X, bar.Y, size, size); track.X += size; track.Width -= size; }
            }
            if ((bs & ScrollBarButtonStyles.SmallScroll) != 0)
            {
                if (ax.IsVertical)
                {
                    ax.IncRect = new RectangleF(track.X, track.Y, size, size);
                    ax.DecRect = new RectangleF(track.X, track.Bottom - size, size, size);
                    track = new RectangleF(track.X, track.Y + size, size, track.Height - 2 * size);
                }
                else
                {
                    ax.DecRect = new RectangleF(track.X, track.Y, size, size);
                    ax.IncRect = new RectangleF(track.Right - size, track.Y, size, size);
                    track = new RectangleF(track.X + size, track.Y, track.Width - 2 * size, size);
                }
            }
            ax.TrackRect = track;
            double lo = Math.Min(ax.Minimum, ax.ViewMin), full = Math.Max(ax.Maximum, ax.ViewMax) - lo;
            if (double.IsNaN(full) || full <= 0) return;
            float trackLen = ax.IsVertical ? track.Height : track.Width;
            float thumbLen = (float)Math.Max(8, (ax.ViewMax - ax.ViewMin) / full * trackLen);
            float thumbStart = (float)((ax.ViewMin - lo) / full * trackLen);
            ax.ThumbRect = ax.IsVertical
                ? new RectangleF(track.X, track.Bottom - thumbStart - thumbLen, track.Width, thumbLen)
                : new RectangleF(track.X + thumbStart, track.Y, thumbLen, track.Height);
        }

        private void DrawScrollBar(Axis ax)
        {
            if (ax.ScrollRect.IsEmpty) return;
            var sb = ax.ScrollBar;
            using (var back = new SolidBrush(sb.BackColor)) _g.FillRectangle(back, ax.ScrollRect);
            using (var btn = new SolidBrush(sb.ButtonColor))
            {
                foreach (var br in new[] { ax.ThumbRect, ax.DecRect, ax.IncRect, ax.ResetRect })
                {
                    if (br.IsEmpty) continue;
                    _g.FillRectangle(btn, br);
                    _g.DrawRectangle(Pens.Black, br.X, br.Y, br.Width, br.Height);
                }
                DrawArrow(ax.DecRect, ax.IsVertical ? 2 : 3);
                DrawArrow(ax.IncRect, ax.IsVertical ? 0 : 1);
                var rr = ax.ResetRect;
                if (!rr.IsEmpty) _g.DrawLine(Pens.Black, rr.X + 3, rr.Y + rr.Height / 2, rr.Right - 3, rr.Y + rr.Height / 2);
                _g.DrawRectangle(Pens.Black, ax.ScrollRect.X, ax.ScrollRect.Y, ax.ScrollRect.Width, ax.ScrollRect.Height);
            }
        }

        /// <summary>Small triangle in a scroll button: 0 up, 1 right, 2 down, 3 left.</summary>
        private void DrawArrow(RectangleF r, int dir)
        {
            if (r.IsEmpty) return;
            float cx = r.X + r.Width / 2, cy = r.Y + r.Height / 2, d = Math.Min(r.Width, r.Height) / 4;
            PointF[] pts;
            switch (dir)
            {
                case 0: pts = new[] { new PointF(cx - d, cy + d / 2), new PointF(cx + d, cy + d / 2), new PointF(cx, cy - d / 2) }; break;
                case 1: pts = new[] { new PointF(cx - d / 2, cy - d), new PointF(cx - d / 2, cy + d), new PointF(cx + d / 2, cy) }; break;
                case 2: pts = new[] { new PointF(cx - d, cy - d / 2), new PointF(cx + d, cy - d / 2), new PointF(cx, cy + d / 2) }; break;
                default: pts = new[] { new PointF(cx + d / 2, cy - d), new PointF(cx + d / 2, cy + d), new PointF(cx - d / 2, cy) }; break;
            }
            _g.FillPolygon(Brushes.Black, pts);
        }

        // ---------------------------------------------------------------- series

        private PointF[] PixelPoints(ChartArea area, Series s)
        {
            var ax = area.AxisX; var ay = YAxisOf(s, area);
            int n = s.Points.Count;
            var pts = new PointF[n];
            for (int i = 0; i < n; i++)
            {
                var p = s.Points[i];
                pts[i] = p.IsEmpty ? new PointF(float.NaN, float.NaN) : new PointF(Px(ax, XOf(s, i)), Px(ay, p.YValues[0]));
            }
            return pts;
        }

        private void DrawSeries(ChartArea area, Series s)
        {
            var pts = PixelPoints(area, s);
            var plot = area.PlotRect;
            // Only Column, Line and FastLine series get a shape of their own here. Every other
            // chart type, such as Area, Bar, Pie or Spline, draws only markers, and those only
            // where the point's MarkerStyle is set or the type is Point. No data point labels
            // (Series.Label, IsValueShownAsLabel) are drawn at all. The library draws each chart
            // type and its labels.
            if (s.ChartType == SeriesChartType.Column) DrawColumns(area, s, pts);
            else if (IsLine(s.ChartType)) DrawLines(s, pts, plot);

            for (int i = 0; i < pts.Length; i++)
            {
                var p = s.Points[i];
                if (p.MarkerStyle == MarkerStyle.None && s.ChartType != SeriesChartType.Point) continue;
                if (float.IsNaN(pts[i].X) || float.IsNaN(pts[i].Y) || pts[i].X < plot.Left - 20 || pts[i].X > plot.Right + 20) continue;
                DrawMarker(pts[i].X, pts[i].Y, p.MarkerSize, PointColor(s, p));
            }
        }

        private void DrawLines(Series s, PointF[] pts, RectangleF plot)
        {
            // A Line series draws each segment in the colour of the point it leads to; FastLine uses the series colour.
            bool perPoint = s.ChartType == SeriesChartType.Line;
            float width = Math.Max(1, s.BorderWidth);
            var baseColor = ColorOf(s);
            var run = new List<PointF>();
            Color runColor = baseColor;

            Action flush = () =>
            {
                if (run.Count >= 2) using (var pen = new Pen(runColor, width)) _g.DrawLines(pen, run.ToArray());
                run.Clear();
            };

            PointF prev = new PointF(float.NaN, float.NaN);
            for (int i = 0; i < pts.Length; i++)
            {
                var cur = pts[i];
                var color = perPoint ? PointColor(s, s.Points[i]) : baseColor;
                if (float.IsNaN(cur.X) || float.IsNaN(cur.Y)) { flush(); prev = cur; continue; }
                bool skip = float.IsNaN(prev.X) || (prev.X < plot.Left && cur.X < plot.Left) || (prev.X > plot.Right && cur.X > plot.Right);
                if (skip || color != runColor)
                {
                    // A new run starts here (after a gap, off-plot segment or colour change).
                    var last = run.Count > 0 && !skip ? run[run.Count - 1] : (PointF?)null;
                    flush();
                    if (last.HasValue) run.Add(last.Value);
                    runColor = color;
                }
                run.Add(cur);
                prev = cur;
            }
            flush();
        }

        private void DrawColumns(ChartArea area, Series s, PointF[] pts)
        {
            var ax = area.AxisX; var ay = YAxisOf(s, area);
            float w = Math.Max(1, Math.Abs(Px(ax, 2) - Px(ax, 1)) * 0.8f);
            if (!Indexed(s))
            {
                var xs = new List<float>();
                foreach (var p in pts) if (!float.IsNaN(p.X)) xs.Add(p.X);
                xs.Sort();
                float spacing = float.MaxValue;
                for (int i = 1; i < xs.Count; i++) if (xs[i] - xs[i - 1] > 0.01f) spacing = Math.Min(spacing, xs[i] - xs[i - 1]);
                w = Math.Max(1, (spacing == float.MaxValue ? ax.PlotRect.Width / 10 : spacing) * 0.8f);
            }
            float y0 = Px(ay, Math.Max(ay.ViewMin, Math.Min(ay.ViewMax, 0)));
            for (int i = 0; i < pts.Length; i++)
            {
                var p = pts[i];
                if (float.IsNaN(p.X) || float.IsNaN(p.Y)) continue;
                using (var b = new SolidBrush(PointColor(s, s.Points[i])))
                    _g.FillRectangle(b, p.X - w / 2, Math.Min(p.Y, y0), w, Math.Abs(y0 - p.Y));
            }
        }

        /// <summary>
        /// Every marker is a filled circle with no border here, whatever the MarkerStyle. The
        /// library draws squares, diamonds, triangles, crosses and stars as set, with
        /// MarkerBorderColor.
        /// </summary>
        private void DrawMarker(float x, float y, int size, Color fill)
        {
            float r = Math.Max(1, size) / 2f;
            using (var b = new SolidBrush(fill)) _g.FillEllipse(b, x - r, y - r, 2 * r, 2 * r);
        }

        // ---------------------------------------------------------------- annotations

        private void PlaceAnnotation(Annotation a)
        {
            float w = _bounds.Width, h = _bounds.Height;
            a.HasAnchorPixel = false;
            var dp = a.AnchorDataPoint;
            if (dp != null && dp.Series != null)
            {
                var s = dp.Series;
                var area = AreaOf(s);
                int idx = s.Points.IndexOf(dp);
                if (area != null && idx >= 0)
                {
                    float px = Px(area.AxisX, XOf(s, idx)), py = Px(YAxisOf(s, area), dp.YValues[0]);
                    if (!float.IsNaN(px) && !float.IsNaN(py)) { a.AnchorPixel = new PointF(px, py); a.HasAnchorPixel = true; }
                }
            }
            else if (!double.IsNaN(a.AnchorX) && !double.IsNaN(a.AnchorY))
            {
                a.AnchorPixel = new PointF((float)(_bounds.X + a.AnchorX * w / 100), (float)(_bounds.Y + a.AnchorY * h / 100));
                a.HasAnchorPixel = true;
            }

            float bw, bh;
            if (!double.IsNaN(a.Width) && !double.IsNaN(a.Height)) { bw = (float)(a.Width * w / 100); bh = (float)(a.Height * h / 100); }
            else
            {
                string text = (a as TextAnnotation)?.Text ?? "";
                var sz = _g.MeasureString(text.Length == 0 ? " " : text, a.Font);
                bw = double.IsNaN(a.Width) ? sz.Width + 8 : (float)(a.Width * w / 100);
                bh = double.IsNaN(a.Height) ? sz.Height + 6 : (float)(a.Height * h / 100);
            }

            float x, y;
            if (!double.IsNaN(a.X) && !double.IsNaN(a.Y)) { x = (float)(_bounds.X + a.X * w / 100); y = (float)(_bounds.Y + a.Y * h / 100); }
            else if (a.HasAnchorPixel)
            {
                // Without a set place the note sits centred above its anchor.
                x = a.AnchorPixel.X - bw / 2;
                y = a.AnchorPixel.Y - bh - (float)(a.AnchorOffsetY * h / 100);
            }
            else { x = _bounds.X; y = _bounds.Y; }
            a.Box = new RectangleF(x, y, bw, bh);
        }

        private void DrawAnnotations()
        {
            foreach (var a in _chart.Annotations)
            {
                _g.SmoothingMode = SmoothingMode.AntiAlias;
                a.Draw(_g);
                _g.SmoothingMode = SmoothingMode.None;
                if (!a.IsSelected) continue;
                // Handles at the corners of a selected note (and at its anchor when that can be moved).
                var r = a.Box;
                var handles = new List<PointF> { new PointF(r.Left, r.Top), new PointF(r.Right, r.Top), new PointF(r.Left, r.Bottom), new PointF(r.Right, r.Bottom) };
                if (a.AllowAnchorMoving && a.HasAnchorPixel) handles.Add(a.AnchorPixel);
                foreach (var c in handles)
                {
                    _g.FillRectangle(Brushes.White, c.X - 3, c.Y - 3, 6, 6);
                    _g.DrawRectangle(Pens.Black, c.X - 3, c.Y - 3, 6, 6);
                }
            }
        }

        // ================================================================ hit testing

        public HitTestResult HitTest(int x, int y)
        {
            _chart.EnsureLayout();
            var pt = new PointF(x, y);

            for (int i = _chart.Annotations.Count - 1; i >= 0; i--)
            {
                var a = _chart.Annotations[i];
                if (a.Box.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.Annotation, Object = a };
            }

            foreach (var l in _chart.Legends)
            {
                if (!l.Rect.Contains(pt)) continue;
                foreach (var it in l.Entries)
                    if (it.Rect.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.LegendItem, Series = it.Series, Object = l };
                return new HitTestResult { ChartElementType = ChartElementType.LegendArea, Object = l };
            }

            foreach (var t in _chart.Titles)
                if (t.Rect.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.Title, Object = t };

            foreach (var area in _chart.ChartAreas)
            {
                if (!area.AreaRect.Contains(pt)) continue;
                var r = area.PlotRect;
                // No scroll bar, grid line, tick mark or strip line is reported here. A click on a
                // scroll bar that lies inside the plot gives a data point or the plotting area.
                // The library has element types of its own for these, such as
                // ScrollBarThumbTracker and Gridlines.
                if (r.Contains(pt)) return HitPoint(area, pt) ?? new HitTestResult { ChartElementType = ChartElementType.PlottingArea, Object = area };
                Axis ax = null;
                if (pt.Y >= r.Top && pt.Y <= r.Bottom) ax = pt.X < r.Left ? area.AxisY : area.AxisY2;
                else if (pt.X >= r.Left && pt.X <= r.Right) ax = pt.Y > r.Bottom ? area.AxisX : area.AxisX2;
                if (ax == null || !ax.Shown) break;
                float d = ax.IsVertical ? Math.Abs(pt.X - (ax.AxisName == AxisName.Y ? r.Left : r.Right)) : Math.Abs(pt.Y - (ax.AxisName == AxisName.X ? r.Bottom : r.Top));
                return new HitTestResult { ChartElementType = d <= 3 ? ChartElementType.Axis : ChartElementType.AxisLabels, Object = ax };
            }
            return new HitTestResult();
        }

        /// <summary>The data point at a pixel: within a few pixels of the point, or on a line next to it.</summary>
        private HitTestResult HitPoint(ChartArea area, PointF pt)
        {
            Series bestS = null;
            int bestI = -1;
            double bestD = double.MaxValue;
            var series = new List<Series>();
            foreach (var s in _chart.Series) if (s.Enabled && AreaOf(s) == area && s.Points.Count > 0) series.Add(s);

            foreach (var s in series)
            {
                var pts = PixelPoints(area, s);
                if (s.ChartType == SeriesChartType.Column)
                {
                    var ay = YAxisOf(s, area);
                    float y0 = Px(ay, Math.Max(ay.ViewMin, Math.Min(ay.ViewMax, 0)));
                    float half = Math.Max(3, Math.Abs(Px(area.AxisX, 2) - Px(area.AxisX, 1)) * 0.4f);
                    for (int i = 0; i < pts.Length; i++)
                        if (pt.X >= pts[i].X - half && pt.X <= pts[i].X + half && pt.Y >= Math.Min(pts[i].Y, y0) && pt.Y <= Math.Max(pts[i].Y, y0)) { bestD = 0; bestS = s; bestI = i; }
                    continue;
                }
                double tol = Math.Max(5, s.MarkerSize / 2.0 + 2);
                for (int i = 0; i < pts.Length; i++)
                {
                    var p = pts[i];
                    if (float.IsNaN(p.X) || float.IsNaN(p.Y)) continue;
                    double d = Math.Sqrt((p.X - pt.X) * (p.X - pt.X) + (p.Y - pt.Y) * (p.Y - pt.Y));
                    if (d <= tol && d < bestD) { bestD = d; bestS = s; bestI = i; }
                }
            }
            if (bestS == null)
                foreach (var s in series)
                {
                    if (!IsLine(s.ChartType)) continue;
                    var pts = PixelPoints(area, s);
                    double tol = Math.Max(3, s.BorderWidth / 2.0 + 2);
                    for (int i = 1; i < pts.Length; i++)
                    {
                        PointF a = pts[i - 1], b = pts[i];
                        if (float.IsNaN(a.X) || float.IsNaN(a.Y) || float.IsNaN(b.X) || float.IsNaN(b.Y)) continue;
                        if (pt.X < Math.Min(a.X, b.X) - tol || pt.X > Math.Max(a.X, b.X) + tol) continue;
                        double dx = b.X - a.X, dy = b.Y - a.Y, len2 = dx * dx + dy * dy;
                        double t = len2 == 0 ? 0 : Math.Max(0, Math.Min(1, ((pt.X - a.X) * dx + (pt.Y - a.Y) * dy) / len2));
                        double qx = a.X + t * dx - pt.X, qy = a.Y + t * dy - pt.Y;
                        double d = Math.Sqrt(qx * qx + qy * qy);
                        if (d <= tol && d < bestD) { bestD = d; bestS = s; bestI = t < 0.5 ? i - 1 : i; }
                    }
                }
            if (bestS == null) return null;
            return new HitTestResult { ChartElementType = ChartElementType.DataPoint, Series = bestS, PointIndex = bestI, Object = bestS.Points[bestI] };
        }
    }
}
