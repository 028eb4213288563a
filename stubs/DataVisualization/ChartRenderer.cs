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
        private readonly Chart _chart;
        private Graphics _g;
        private Rectangle _bounds;
        private readonly Dictionary<Series, bool> _indexed = new Dictionary<Series, bool>();
        private readonly Dictionary<Series, Color> _colors = new Dictionary<Series, Color>();
        private readonly Dictionary<Series, int> _seriesIndex = new Dictionary<Series, int>();

        private struct AxisLabel
        {
            public double Value;
            public string Text;
            public Color Color;
        }

        public ChartRenderer(Chart chart) { _chart = chart; }

        // ================================================================ static helpers

        private static readonly Color[] DefaultPalette =
        {
            Color.RoyalBlue, Color.DarkOrange, Color.Firebrick, Color.Teal, Color.Gray, Color.Navy, Color.Goldenrod,
            Color.DeepSkyBlue, Color.Sienna, Color.MediumBlue, Color.OliveDrab, Color.SlateGray, Color.LightSalmon,
            Color.Chocolate, Color.SteelBlue, Color.DarkViolet
        };

        private static readonly Color[] GrayPalette =
        {
            Color.FromArgb(64, 64, 64), Color.FromArgb(128, 128, 128), Color.FromArgb(32, 32, 32), Color.FromArgb(160, 160, 160),
            Color.FromArgb(96, 96, 96), Color.FromArgb(192, 192, 192)
        };

        internal static Color[] PaletteColors(Chart c)
        {
            if (c.Palette == ChartColorPalette.None && c.PaletteCustomColors != null && c.PaletteCustomColors.Length > 0) return c.PaletteCustomColors;
            if (c.Palette == ChartColorPalette.Grayscale) return GrayPalette;
            return DefaultPalette;
        }

        internal static Pen MakePen(Color color, float width, ChartDashStyle dash)
        {
            var p = new Pen(color, Math.Max(0.1f, width));
            switch (dash)
            {
                case ChartDashStyle.Dash: p.DashStyle = DashStyle.Dash; break;
                case ChartDashStyle.DashDot: p.DashStyle = DashStyle.DashDot; break;
                case ChartDashStyle.DashDotDot: p.DashStyle = DashStyle.DashDotDot; break;
                case ChartDashStyle.Dot: p.DashStyle = DashStyle.Dot; break;
            }
            return p;
        }

        internal static StringFormat Format(ContentAlignment a)
        {
            var sf = new StringFormat();
            switch (a)
            {
                case ContentAlignment.TopLeft: case ContentAlignment.MiddleLeft: case ContentAlignment.BottomLeft: sf.Alignment = StringAlignment.Near; break;
                case ContentAlignment.TopRight: case ContentAlignment.MiddleRight: case ContentAlignment.BottomRight: sf.Alignment = StringAlignment.Far; break;
                default: sf.Alignment = StringAlignment.Center; break;
            }
            switch (a)
            {
                case ContentAlignment.TopLeft: case ContentAlignment.TopCenter: case ContentAlignment.TopRight: sf.LineAlignment = StringAlignment.Near; break;
                case ContentAlignment.BottomLeft: case ContentAlignment.BottomCenter: case ContentAlignment.BottomRight: sf.LineAlignment = StringAlignment.Far; break;
                default: sf.LineAlignment = StringAlignment.Center; break;
            }
            return sf;
        }

        private static readonly Regex Keyword = new Regex(@"#(VALY\d?|VALX|VAL|SERIESNAME|SER|LEGENDTEXT|AXISLABEL|INDEX|LABEL)(\{([^}]*)\})?", RegexOptions.Compiled);

        /// <summary>Replaces #VALY, #VALX, #SERIESNAME... (with an optional {format}) by the point's values.</summary>
        internal static string ReplaceKeywords(string text, Series s, int index)
        {
            if (string.IsNullOrEmpty(text) || text.IndexOf('#') < 0) return text ?? "";
            var p = index >= 0 && index < s.Points.Count ? s.Points[index] : null;
            return Keyword.Replace(text, m =>
            {
                string key = m.Groups[1].Value, fmt = m.Groups[3].Value;
                switch (key)
                {
                    case "SERIESNAME": case "SER": return s.Name;
                    case "LEGENDTEXT": return s.LegendText.Length > 0 ? s.LegendText : s.Name;
                    case "INDEX": return index.ToString(CultureInfo.CurrentCulture);
                    case "AXISLABEL": return p?.AxisLabel ?? "";
                    case "LABEL": return p?.Label ?? "";
                    case "VALX":
                        if (p == null) return "";
                        return FormatValue(p.XValue, fmt, s.XIsDate, 0);
                    default:
                        if (p == null) return "";
                        int n = key.Length > 4 ? key[4] - '1' : 0;
                        if (n < 0 || n >= p.YValues.Length) n = 0;
                        return FormatValue(p.YValues[n], fmt, s.YIsDate, 0);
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
                    if (string.IsNullOrEmpty(fmt)) fmt = AutoDateFormat(interval);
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

        private static string AutoDateFormat(double intervalDays)
        {
            double sec = intervalDays * 86400;
            if (intervalDays <= 0) return "G";
            if (sec < 60 - 1e-6) return "T";
            if (intervalDays < 1 - 1e-9) return "t";
            if (intervalDays < 28) return "d";
            if (intervalDays < 365) return "MMM yyyy";
            return "yyyy";
        }

        // ================================================================ model helpers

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
            if (_colors.TryGetValue(s, out Color c)) return c;
            c = s.Color;
            if (c.IsEmpty)
            {
                var pal = PaletteColors(_chart);
                int i = _seriesIndex.TryGetValue(s, out int k) ? k : 0;
                c = pal[i % pal.Length];
            }
            _colors[s] = c;
            return c;
        }

        private Color PointColor(Series s, DataPoint p)
        {
            var c = p.Color;
            return c.IsEmpty ? ColorOf(s) : c;
        }

        private double XOf(Series s, int i) { return Indexed(s) ? i + 1 : s.Points[i].XValue; }

        private static Axis XAxisOf(Series s, ChartArea a) { return s.XAxisType == AxisType.Primary ? a.AxisX : a.AxisX2; }
        private static Axis YAxisOf(Series s, ChartArea a) { return s.YAxisType == AxisType.Primary ? a.AxisY : a.AxisY2; }

        private List<Series> SeriesOn(ChartArea area, Axis ax)
        {
            var list = new List<Series>();
            foreach (var s in _chart.Series)
            {
                if (!s.Enabled || AreaOf(s) != area) continue;
                if ((ax.IsVertical ? YAxisOf(s, area) : XAxisOf(s, area)) == ax) list.Add(s);
            }
            return list;
        }

        private bool AnySeriesUses(ChartArea area, Axis ax)
        {
            foreach (var s in _chart.Series)
                if (s.Enabled && AreaOf(s) == area && (ax.IsVertical ? YAxisOf(s, area) : XAxisOf(s, area)) == ax) return true;
            return false;
        }

        private void Prepare()
        {
            _indexed.Clear();
            _colors.Clear();
            _seriesIndex.Clear();
            for (int i = 0; i < _chart.Series.Count; i++) _seriesIndex[_chart.Series[i]] = i;
        }

        private static double Px(Axis ax, double v)
        {
            double lo = ax.ViewMin, hi = ax.ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi) || hi == lo) return double.NaN;
            double f = (v - lo) / (hi - lo);
            if (ax.IsReversed) f = 1 - f;
            var r = ax.PlotRect;
            return ax.IsVertical ? r.Bottom - f * r.Height : r.Left + f * r.Width;
        }

        private static float Clamp(double v)
        {
            if (double.IsNaN(v)) return float.NaN;
            return (float)Math.Max(-100000, Math.Min(100000, v));
        }

        // ================================================================ layout and drawing

        public void Render(Graphics g, Rectangle bounds, bool draw)
        {
            _g = g;
            _bounds = bounds;
            Prepare();

            if (draw)
            {
                g.SmoothingMode = SmoothingMode.None;
                g.TextRenderingHint = (_chart.AntiAliasing & AntiAliasingStyles.Text) != 0 ? Drawing.Text.TextRenderingHint.AntiAlias : Drawing.Text.TextRenderingHint.SingleBitPerPixelGridFit;
                FillBackground(bounds);
            }

            var rest = new RectangleF(bounds.X + 4, bounds.Y + 4, bounds.Width - 8, bounds.Height - 8);

            foreach (var t in _chart.Titles) LayoutTitle(t, ref rest);
            foreach (var l in _chart.Legends) LayoutLegend(l, ref rest);

            var areas = new List<ChartArea>();
            foreach (var a in _chart.ChartAreas) if (a.Visible) areas.Add(a);
            int autoCount = 0;
            foreach (var a in areas) if (a.Position.Auto) autoCount++;
            int k = 0;
            foreach (var a in areas)
            {
                RectangleF ar;
                if (a.Position.Auto)
                {
                    float h = rest.Height / Math.Max(1, autoCount);
                    ar = new RectangleF(rest.X, rest.Y + h * k, rest.Width, h);
                    k++;
                    a.Position.AutoRect = ToPercent(ar, bounds);
                }
                else
                {
                    ar = FromPercent(a.Position.ToRectangleF(), bounds);
                }
                a.AreaRect = ar;
                LayoutArea(a);
            }
            foreach (var a in areas) foreach (var ax in a.Axes) LayoutScrollBar(ax);
            foreach (var an in _chart.Annotations) PlaceAnnotation(an);

            if (!draw) return;

            foreach (var a in areas) DrawArea(a);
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

        private void FillBackground(Rectangle b)
        {
            var c = _chart;
            if (c.BackGradientStyle != GradientStyle.None && !c.BackSecondaryColor.IsEmpty && b.Width > 0 && b.Height > 0)
            {
                var mode = c.BackGradientStyle == GradientStyle.LeftRight ? LinearGradientMode.Horizontal : LinearGradientMode.Vertical;
                using (var br = new LinearGradientBrush(b, c.BackColor, c.BackSecondaryColor, mode)) _g.FillRectangle(br, b);
            }
            else
            {
                using (var br = new SolidBrush(c.BackColor)) _g.FillRectangle(br, b);
            }
            if (c.BorderlineDashStyle != ChartDashStyle.NotSet && c.BorderlineWidth > 0 && !c.BorderlineColor.IsEmpty)
            {
                using (var p = MakePen(c.BorderlineColor, c.BorderlineWidth, c.BorderlineDashStyle))
                {
                    float half = c.BorderlineWidth / 2f;
                    _g.DrawRectangle(p, b.X + half, b.Y + half, b.Width - c.BorderlineWidth, b.Height - c.BorderlineWidth);
                }
            }
        }

        // ---------------------------------------------------------------- titles

        private void LayoutTitle(Title t, ref RectangleF rest)
        {
            t.Rect = RectangleF.Empty;
            if (!t.Visible || t.Text.Length == 0) return;
            if (!t.Position.Auto) { t.Rect = FromPercent(t.Position.ToRectangleF(), _bounds); return; }
            var sz = _g.MeasureString(t.Text, t.Font);
            float th = sz.Height + 4;
            switch (t.Docking)
            {
                case Docking.Top: t.Rect = new RectangleF(rest.X, rest.Y, rest.Width, th); rest.Y += th; rest.Height -= th; break;
                case Docking.Bottom: t.Rect = new RectangleF(rest.X, rest.Bottom - th, rest.Width, th); rest.Height -= th; break;
                case Docking.Left: t.Rect = new RectangleF(rest.X, rest.Y, th, rest.Height); rest.X += th; rest.Width -= th; break;
                case Docking.Right: t.Rect = new RectangleF(rest.Right - th, rest.Y, th, rest.Height); rest.Width -= th; break;
            }
        }

        private void DrawTitle(Title t)
        {
            if (t.Rect.IsEmpty) return;
            if (!t.BackColor.IsEmpty) using (var b = new SolidBrush(t.BackColor)) _g.FillRectangle(b, t.Rect);
            using (var b = new SolidBrush(t.ForeColor))
            using (var sf = Format(t.Alignment))
            {
                if (t.Docking == Docking.Left || t.Docking == Docking.Right)
                    DrawRotated(t.Text, t.Font, b, t.Rect, t.Docking == Docking.Left ? -90 : 90);
                else
                    _g.DrawString(t.Text, t.Font, b, t.Rect, sf);
            }
        }

        private void DrawRotated(string text, Font font, Brush b, RectangleF r, float angle)
        {
            var state = _g.Save();
            _g.TranslateTransform(r.X + r.Width / 2, r.Y + r.Height / 2);
            _g.RotateTransform(angle);
            var sz = _g.MeasureString(text, font);
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
                _g.DrawString(text, font, b, new RectangleF(-Math.Max(r.Height, sz.Width) / 2, -sz.Height / 2, Math.Max(r.Height, sz.Width), sz.Height), sf);
            _g.Restore(state);
        }

        // ---------------------------------------------------------------- legends

        private List<LegendEntry> LegendEntries(Legend l)
        {
            var list = new List<LegendEntry>();
            foreach (var s in _chart.Series)
            {
                if (!s.Enabled || !s.IsVisibleInLegend || LegendOf(s) != l) continue;
                string text = s.LegendText.Length > 0 ? ReplaceKeywords(s.LegendText, s, -1) : s.Name;
                list.Add(new LegendEntry { Series = s, Text = text });
            }
            return list;
        }

        private float SymbolWidth(Legend l) { return l.Font.GetHeight() * 2f; }

        private void LayoutLegend(Legend l, ref RectangleF rest)
        {
            l.Rect = RectangleF.Empty;
            var items = LegendEntries(l);
            l.Entries = items;
            if (!l.Enabled || items.Count == 0) return;

            float lineH = l.Font.GetHeight() + 4;
            float sym = SymbolWidth(l);
            float colW = 0;
            foreach (var it in items) colW = Math.Max(colW, sym + 6 + _g.MeasureString(it.Text, l.Font).Width + 8);
            float titleH = l.Title.Length > 0 ? _g.MeasureString(l.Title, l.TitleFont).Height + 4 : 0;
            bool horizontal = l.Docking == Docking.Top || l.Docking == Docking.Bottom;

            RectangleF r;
            int cols;
            if (!l.Position.Auto)
            {
                r = FromPercent(l.Position.ToRectangleF(), _bounds);
                cols = Math.Max(1, (int)((r.Width - 6) / Math.Max(1, colW)));
            }
            else if (horizontal)
            {
                float maxW = rest.Width - 10;
                cols = Math.Max(1, Math.Min(items.Count, (int)(maxW / Math.Max(1, colW))));
                colW = Math.Min(colW, maxW);
                int rows = (items.Count + cols - 1) / cols;
                float maxH = _bounds.Height * l.MaximumAutoSize / 100f;
                while (rows > 1 && titleH + rows * lineH + 6 > maxH) rows--;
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
                float maxW = _bounds.Width * l.MaximumAutoSize / 100f;
                colW = Math.Min(colW, maxW);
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
                int row = i / cols, col = i % cols;
                var ir = new RectangleF(r.X + 3 + col * colW, r.Y + 3 + titleH + row * lineH, colW, lineH);
                items[i].Rect = ir.Bottom <= r.Bottom + 1 ? ir : RectangleF.Empty;
            }
        }

        private void DrawLegend(Legend l)
        {
            var items = l.Entries;
            if (l.Rect.IsEmpty || items == null) return;
            var r = l.Rect;
            if (!l.BackColor.IsEmpty) using (var b = new SolidBrush(l.BackColor)) _g.FillRectangle(b, r);
            if (!l.BorderColor.IsEmpty && l.BorderWidth > 0)
                using (var p = MakePen(l.BorderColor, l.BorderWidth, l.BorderDashStyle)) _g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height);
            if (l.Title.Length > 0)
            {
                float th = _g.MeasureString(l.Title, l.TitleFont).Height + 4;
                var tr = new RectangleF(r.X, r.Y + 2, r.Width, th);
                if (!l.TitleBackColor.IsEmpty) using (var b = new SolidBrush(l.TitleBackColor)) _g.FillRectangle(b, tr);
                using (var b = new SolidBrush(l.TitleForeColor))
                using (var sf = new StringFormat { Alignment = l.TitleAlignment, LineAlignment = StringAlignment.Center })
                    _g.DrawString(l.Title, l.TitleFont, b, tr, sf);
            }
            float sym = SymbolWidth(l);
            using (var tb = new SolidBrush(l.ForeColor))
            using (var sf = new StringFormat { LineAlignment = StringAlignment.Center, FormatFlags = StringFormatFlags.NoWrap, Trimming = StringTrimming.EllipsisCharacter })
            {
                foreach (var it in items)
                {
                    if (it.Rect.IsEmpty) continue;
                    var s = it.Series;
                    var color = ColorOf(s);
                    float cy = it.Rect.Y + it.Rect.Height / 2;
                    var symRect = new RectangleF(it.Rect.X + 2, it.Rect.Y + 3, sym, it.Rect.Height - 6);
                    if (IsLineType(s.ChartType) || IsPointType(s.ChartType))
                    {
                        if (IsLineType(s.ChartType))
                            using (var p = MakePen(color, Math.Min(Math.Max(1, s.BorderWidth), 4), s.BorderDashStyle)) _g.DrawLine(p, symRect.Left, cy, symRect.Right, cy);
                        var ms = s.MarkerStyle != MarkerStyle.None ? s.MarkerStyle : IsPointType(s.ChartType) ? MarkerStyle.Circle : MarkerStyle.None;
                        if (ms != MarkerStyle.None)
                            DrawMarker(ms, symRect.X + symRect.Width / 2, cy, Math.Min(s.MarkerSize, (int)symRect.Height), s.MarkerColor.IsEmpty ? color : s.MarkerColor, s.MarkerBorderColor);
                    }
                    else
                    {
                        using (var b = new SolidBrush(color)) _g.FillRectangle(b, symRect);
                        if (!s.BorderColor.IsEmpty) using (var p = new Pen(s.BorderColor)) _g.DrawRectangle(p, symRect.X, symRect.Y, symRect.Width, symRect.Height);
                    }
                    var textRect = new RectangleF(symRect.Right + 4, it.Rect.Y, it.Rect.Right - symRect.Right - 4, it.Rect.Height);
                    _g.DrawString(it.Text, l.Font, tb, textRect, sf);
                }
            }
        }

        // ---------------------------------------------------------------- areas and axes

        private static bool IsLineType(SeriesChartType t)
        {
            return t == SeriesChartType.Line || t == SeriesChartType.FastLine || t == SeriesChartType.Spline || t == SeriesChartType.StepLine
                || t == SeriesChartType.Radar || t == SeriesChartType.Polar || t == SeriesChartType.Kagi || t == SeriesChartType.ThreeLineBreak;
        }

        private static bool IsPointType(SeriesChartType t)
        {
            return t == SeriesChartType.Point || t == SeriesChartType.FastPoint || t == SeriesChartType.Bubble;
        }

        private static bool IsColumnType(SeriesChartType t)
        {
            return t == SeriesChartType.Column || t == SeriesChartType.StackedColumn || t == SeriesChartType.StackedColumn100 || t == SeriesChartType.RangeColumn
                || t == SeriesChartType.Bar || t == SeriesChartType.StackedBar || t == SeriesChartType.StackedBar100 || t == SeriesChartType.RangeBar
                || t == SeriesChartType.Pie || t == SeriesChartType.Doughnut || t == SeriesChartType.Funnel || t == SeriesChartType.Pyramid
                || t == SeriesChartType.BoxPlot || t == SeriesChartType.Renko || t == SeriesChartType.PointAndFigure;
        }

        private static bool IsAreaType(SeriesChartType t)
        {
            return t == SeriesChartType.Area || t == SeriesChartType.SplineArea || t == SeriesChartType.StackedArea || t == SeriesChartType.StackedArea100
                || t == SeriesChartType.Range || t == SeriesChartType.SplineRange;
        }

        private bool IsShown(ChartArea area, Axis ax)
        {
            if (ax.Enabled == AxisEnabled.True) return true;
            if (ax.Enabled == AxisEnabled.False) return false;
            if (ax.IsSecondary) return AnySeriesUses(area, ax);
            bool anySeries = false;
            foreach (var s in _chart.Series) if (s.Enabled && AreaOf(s) == area) { anySeries = true; break; }
            return !anySeries || AnySeriesUses(area, ax);
        }

        private float TickLength(Axis ax, TickMark tm)
        {
            if (!tm.Enabled || tm.TickMarkStyle == TickMarkStyle.None) return 0;
            return tm.Size / 100f * (ax.IsVertical ? _bounds.Width : _bounds.Height);
        }

        private float OutsideTick(Axis ax)
        {
            float t = 0;
            foreach (var tm in new[] { ax.MajorTickMark, ax.MinorTickMark })
                if (tm.TickMarkStyle == TickMarkStyle.OutsideArea || tm.TickMarkStyle == TickMarkStyle.AcrossAxis) t = Math.Max(t, TickLength(ax, tm));
            return t;
        }

        private void LayoutArea(ChartArea area)
        {
            var ar = area.AreaRect;
            var axes = new[] { area.AxisX, area.AxisY, area.AxisX2, area.AxisY2 };
            foreach (var ax in axes)
            {
                ax.Parent = area;
                ax.Shown = IsShown(area, ax);
                ax.HasLayout = true;
            }
            // First pass: scales for an estimated plot size, to measure the labels.
            foreach (var ax in axes) ComputeScale(area, ax, ax.IsVertical ? ar.Height * 0.8f : ar.Width * 0.8f);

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
                float fontH = y.LabelStyle.Font.GetHeight();
                if (!x2.Shown) top = Math.Max(top, fontH / 2 + pad);
                if (!y2.Shown && x.Shown) right = Math.Max(right, LastLabelHalfWidth(x) + pad);
                plot = new RectangleF(ar.X + left, ar.Y + top, Math.Max(1, ar.Width - left - right), Math.Max(1, ar.Height - top - bottom));
                area.InnerPlotPosition.AutoRect = ToPercent(plot, ar);
            }
            else
            {
                plot = FromPercent(area.InnerPlotPosition.ToRectangleF(), ar);
            }
            area.PlotRect = plot;
            foreach (var ax in axes)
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
            if (ax.IsVertical)
            {
                float w = 0;
                foreach (var l in labels) w = Math.Max(w, _g.MeasureString(l.Text, font).Width);
                return w + 2;
            }
            float h = font.GetHeight() + 2;
            if (ax.LabelStyle.Angle != 0)
            {
                float w = 0;
                foreach (var l in labels) w = Math.Max(w, _g.MeasureString(l.Text, font).Width);
                h = (float)(Math.Abs(Math.Sin(ax.LabelStyle.Angle * Math.PI / 180)) * w + Math.Abs(Math.Cos(ax.LabelStyle.Angle * Math.PI / 180)) * h) + 2;
            }
            return ax.LabelStyle.IsStaggered ? h * 2 : h;
        }

        private float LastLabelHalfWidth(Axis ax)
        {
            var labels = MakeLabels(ax);
            if (labels.Count == 0) return 0;
            return _g.MeasureString(labels[labels.Count - 1].Text, ax.LabelStyle.Font).Width / 2;
        }

        private float TitleExtent(Axis ax)
        {
            if (ax.Title.Length == 0) return 0;
            return _g.MeasureString(ax.Title, ax.TitleFont).Height + 2;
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
                var pi = IntervalFor(ax, plo, phi, length);
                ax.AutoInterval = pi.Item1;
                ax.AutoIntervalType = pi.Item2;
                if (ax.ScaleView.IsZoomed)
                {
                    pi = IntervalFor(ax, ax.ViewMin, ax.ViewMax, length);
                    ax.AutoInterval = pi.Item1;
                    ax.AutoIntervalType = pi.Item2;
                }
                return;
            }

            double dlo = double.PositiveInfinity, dhi = double.NegativeInfinity;
            bool date = false, indexedAll = list.Count > 0;
            int maxCount = 0;
            foreach (var s in list)
            {
                int n = s.Points.Count;
                if (!vertical)
                {
                    date |= s.XIsDate;
                    bool idx = Indexed(s);
                    if (!idx) indexedAll = false;
                    if (n == 0) continue;
                    maxCount = Math.Max(maxCount, n);
                    if (idx) { dlo = Math.Min(dlo, 1); dhi = Math.Max(dhi, n); continue; }
                    for (int i = 0; i < n; i++)
                    {
                        var p = s.Points[i];
                        if (p.IsEmpty) continue;
                        double v = p.XValue;
                        if (double.IsNaN(v) || double.IsInfinity(v)) continue;
                        if (v < dlo) dlo = v;
                        if (v > dhi) dhi = v;
                    }
                }
                else
                {
                    date |= s.YIsDate;
                    for (int i = 0; i < n; i++)
                    {
                        var p = s.Points[i];
                        if (p.IsEmpty) continue;
                        var ys = p.YValues;
                        int m = Math.Min(ys.Length, Math.Max(1, s.YValuesPerPoint));
                        for (int j = 0; j < m; j++)
                        {
                            double v = ys[j];
                            if (double.IsNaN(v) || double.IsInfinity(v)) continue;
                            if (v < dlo) dlo = v;
                            if (v > dhi) dhi = v;
                        }
                        if (IsColumnType(s.ChartType) || IsAreaType(s.ChartType))
                        {
                            if (0 < dlo) dlo = 0;
                            if (0 > dhi) dhi = 0;
                        }
                    }
                }
            }
            bool indexed = !vertical && indexedAll && maxCount > 0;
            bool anyData = dlo <= dhi;

            if (indexed)
            {
                dlo = ax.IsMarginVisible ? 0 : 1;
                dhi = ax.IsMarginVisible ? maxCount + 1 : maxCount;
            }
            else if (!anyData)
            {
                dlo = 0;
                dhi = 100;
            }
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
                double pad = lo == 0 ? 1 : Math.Abs(lo) * 0.1;
                if (date && anyData && dlo == dhi) pad = 1.0 / 1440;
                if (autoHi) hi = lo + pad;
                else if (autoLo) lo = hi - pad;
                else hi = lo + pad;
            }

            var iv = IntervalFor(ax, lo, hi, length, date, indexed);
            if (!date && !indexed && iv.Item1 > 0)
            {
                if (autoLo) lo = Math.Floor(lo / iv.Item1 + 1e-9) * iv.Item1;
                if (autoHi) hi = Math.Ceiling(hi / iv.Item1 - 1e-9) * iv.Item1;
                if (hi <= lo) hi = lo + iv.Item1;
            }

            ax.IsDateAxis = date;
            ax.IsIndexedAxis = indexed;
            ax.AutoMin = lo;
            ax.AutoMax = hi;
            ax.AutoInterval = iv.Item1;
            ax.AutoIntervalType = iv.Item2;
            if (ax.ScaleView.IsZoomed)
            {
                iv = IntervalFor(ax, ax.ViewMin, ax.ViewMax, length, date, indexed);
                ax.AutoInterval = iv.Item1;
                ax.AutoIntervalType = iv.Item2;
            }
        }

        private Tuple<double, DateTimeIntervalType> IntervalFor(Axis ax, double lo, double hi, float length)
        {
            return IntervalFor(ax, lo, hi, length, ax.IsDateAxis, ax.IsIndexedAxis);
        }

        private static readonly double[] DateSteps =
        {
            1, 2, 5, 10, 15, 30, 60, 120, 300, 600, 900, 1800, 3600, 7200, 10800, 21600, 43200,
            86400, 172800, 604800, 1209600
        };

        private static Tuple<double, DateTimeIntervalType> IntervalFor(Axis ax, double lo, double hi, float length, bool date, bool indexed)
        {
            double span = hi - lo;
            if (ax.Interval > 0 && !double.IsNaN(ax.Interval))
            {
                var t = ax.IntervalType;
                double v = (t == DateTimeIntervalType.Auto || t == DateTimeIntervalType.Number || t == DateTimeIntervalType.NotSet) ? ax.Interval : ax.ToAxisUnits(ax.Interval, t);
                return Tuple.Create(v, t == DateTimeIntervalType.Auto ? DateTimeIntervalType.Number : t);
            }
            if (double.IsNaN(span) || span <= 0) return Tuple.Create(1.0, DateTimeIntervalType.Number);
            double target = ax.IntervalAutoMode == IntervalAutoMode.VariableCount
                ? Math.Max(2, length / (ax.IsVertical ? 40.0 : 90.0))
                : 5;
            if (date)
            {
                double sec = span * 86400;
                foreach (double st in DateSteps)
                    if (sec / st <= target)
                        return Tuple.Create(st / 86400, st < 60 ? DateTimeIntervalType.Seconds : st < 3600 ? DateTimeIntervalType.Minutes : st < 86400 ? DateTimeIntervalType.Hours : DateTimeIntervalType.Days);
                double months = span / 30.4375;
                foreach (int m in new[] { 1, 2, 3, 6, 12 })
                    if (months / m <= target) return Tuple.Create(m * 30.4375, m == 12 ? DateTimeIntervalType.Years : DateTimeIntervalType.Months);
                return Tuple.Create(Nice(span / 365.25 / target) * 365.25, DateTimeIntervalType.Years);
            }
            double nice = Nice(span / target);
            if (indexed) nice = Math.Max(1, Math.Round(nice));
            return Tuple.Create(nice, DateTimeIntervalType.Number);
        }

        private static double Nice(double raw)
        {
            if (raw <= 0 || double.IsNaN(raw) || double.IsInfinity(raw)) return 1;
            double mag = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double n = raw / mag;
            double nice = n < 1.5 ? 1 : n < 3 ? 2 : n < 7 ? 5 : 10;
            return nice * mag;
        }

        /// <summary>Interval of a grid, tick mark or label style: its own when set, else the axis's.</summary>
        private static double ElementInterval(Axis ax, double interval, DateTimeIntervalType type, bool minor)
        {
            if (interval > 0 && !double.IsNaN(interval))
            {
                var t = type == DateTimeIntervalType.NotSet ? ax.IntervalType : type;
                return (t == DateTimeIntervalType.Auto || t == DateTimeIntervalType.Number || t == DateTimeIntervalType.NotSet) ? interval : ax.ToAxisUnits(interval, t);
            }
            return minor ? ax.AutoInterval / 5 : ax.AutoInterval;
        }

        private static double ElementOffset(Axis ax, double offset)
        {
            if (!double.IsNaN(offset)) return offset;
            return ax.IntervalOffset;
        }

        /// <summary>Values from the view's start to its end at the given interval.</summary>
        private static List<double> Steps(Axis ax, double interval, double offset, DateTimeIntervalType type)
        {
            var list = new List<double>();
            double lo = ax.ViewMin, hi = ax.ViewMax;
            if (double.IsNaN(lo) || double.IsNaN(hi) || hi <= lo || !(interval > 0)) return list;
            if ((hi - lo) / interval > 1000) interval = (hi - lo) / 1000;
            double eps = interval * 1e-7;
            if (ax.IsDateAxis && (type == DateTimeIntervalType.Months || type == DateTimeIntervalType.Years) && lo > -657434 && hi < 2958465)
            {
                int months = Math.Max(1, (int)Math.Round(interval / 30.4375));
                var d = DateTime.FromOADate(lo);
                var cur = new DateTime(d.Year, d.Month, 1);
                if (type == DateTimeIntervalType.Years) cur = new DateTime(d.Year, 1, 1);
                for (int i = 0; i < 1000 && cur.ToOADate() <= hi + eps; i++, cur = cur.AddMonths(months))
                    if (cur.ToOADate() >= lo - eps) list.Add(cur.ToOADate());
                return list;
            }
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

            if (ax.CustomLabels.Count > 0)
            {
                foreach (var cl in ax.CustomLabels)
                {
                    double mid = (cl.FromPosition + cl.ToPosition) / 2;
                    if (mid < lo - 1e-9 * Math.Abs(hi - lo) || mid > hi + 1e-9 * Math.Abs(hi - lo)) continue;
                    list.Add(new AxisLabel { Value = mid, Text = cl.Text, Color = cl.ForeColor.IsEmpty ? ls.ForeColor : cl.ForeColor });
                }
                return list;
            }

            if (!ax.IsVertical)
            {
                // Axis labels of the points themselves, where they have any.
                var area = ax.ChartArea;
                bool any = false;
                foreach (var s in SeriesOn(area, ax))
                {
                    for (int i = 0; i < s.Points.Count; i++)
                    {
                        string t = s.Points[i].AxisLabel;
                        if (t.Length == 0) continue;
                        any = true;
                        double x = XOf(s, i);
                        if (x < lo || x > hi) continue;
                        list.Add(new AxisLabel { Value = x, Text = ReplaceKeywords(t, s, i), Color = ls.ForeColor });
                    }
                    if (any) break;
                }
                if (any) return list;
            }

            double interval = ElementInterval(ax, ls.Interval, ls.IntervalType, false);
            var type = ls.IntervalType != DateTimeIntervalType.NotSet && ls.Interval > 0 ? ls.IntervalType : ax.AutoIntervalType;
            foreach (double v in Steps(ax, interval, ElementOffset(ax, ls.IntervalOffset), type))
            {
                if (!ls.IsEndLabelVisible && (Math.Abs(v - lo) < interval * 1e-6 || Math.Abs(v - hi) < interval * 1e-6)) continue;
                list.Add(new AxisLabel { Value = v, Text = FormatValue(v, ls.Format, ax.IsDateAxis, interval), Color = ls.ForeColor });
            }
            return list;
        }

        private void DrawArea(ChartArea area)
        {
            var plot = area.PlotRect;
            if (!area.BackColor.IsEmpty)
            {
                if (area.BackGradientStyle != GradientStyle.None && !area.BackSecondaryColor.IsEmpty && plot.Width > 0 && plot.Height > 0)
                    using (var b = new LinearGradientBrush(plot, area.BackColor, area.BackSecondaryColor, area.BackGradientStyle == GradientStyle.LeftRight ? LinearGradientMode.Horizontal : LinearGradientMode.Vertical))
                        _g.FillRectangle(b, plot);
                else
                    using (var b = new SolidBrush(area.BackColor)) _g.FillRectangle(b, plot);
            }

            var axes = new[] { area.AxisX, area.AxisY, area.AxisX2, area.AxisY2 };
            var clip = _g.Clip;
            _g.SetClip(plot);
            foreach (var ax in axes) if (ax.Shown || !ax.IsSecondary) DrawInterlace(ax);
            foreach (var ax in axes) if (ax.Shown) DrawGrid(ax, ax.MinorGrid, true);
            foreach (var ax in axes) if (ax.Shown) DrawGrid(ax, ax.MajorGrid, false);
            foreach (var ax in axes) DrawStripLines(ax);

            _g.SmoothingMode = (_chart.AntiAliasing & AntiAliasingStyles.Graphics) != 0 ? SmoothingMode.AntiAlias : SmoothingMode.None;
            foreach (var s in _chart.Series) if (s.Enabled && AreaOf(s) == area) DrawSeries(area, s);
            _g.SmoothingMode = SmoothingMode.None;
            _g.Clip = clip;

            foreach (var ax in axes) if (ax.Shown) DrawAxis(ax);
            DrawCursor(area.CursorX);
            DrawCursor(area.CursorY);
            foreach (var ax in axes) if (ax.Shown) DrawScrollBar(ax);
            if (area.BorderDashStyle != ChartDashStyle.NotSet && area.BorderWidth > 0 && !area.BorderColor.IsEmpty)
                using (var p = MakePen(area.BorderColor, area.BorderWidth, area.BorderDashStyle)) _g.DrawRectangle(p, plot.X, plot.Y, plot.Width, plot.Height);
        }

        private void DrawInterlace(Axis ax)
        {
            if (!ax.IsInterlaced) return;
            var color = ax.InterlacedColor.IsEmpty ? Color.FromArgb(40, Color.Gray) : ax.InterlacedColor;
            var steps = Steps(ax, ax.AutoInterval, ax.IntervalOffset, ax.AutoIntervalType);
            using (var b = new SolidBrush(color))
                for (int i = 0; i + 1 < steps.Count; i += 2)
                {
                    float a = Clamp(Px(ax, steps[i])), c = Clamp(Px(ax, steps[i + 1]));
                    var r = ax.PlotRect;
                    if (ax.IsVertical) _g.FillRectangle(b, r.X, Math.Min(a, c), r.Width, Math.Abs(c - a));
                    else _g.FillRectangle(b, Math.Min(a, c), r.Y, Math.Abs(c - a), r.Height);
                }
        }

        private void DrawGrid(Axis ax, Grid grid, bool minor)
        {
            if (!grid.Enabled || grid.LineWidth <= 0 || grid.LineColor.IsEmpty) return;
            double interval = ElementInterval(ax, grid.Interval, grid.IntervalType, minor);
            var r = ax.PlotRect;
            using (var p = MakePen(grid.LineColor, grid.LineWidth, grid.LineDashStyle))
                foreach (double v in Steps(ax, interval, ElementOffset(ax, grid.IntervalOffset), ax.AutoIntervalType))
                {
                    float px = Clamp(Px(ax, v));
                    if (float.IsNaN(px)) continue;
                    if (ax.IsVertical) _g.DrawLine(p, r.Left, px, r.Right, px);
                    else _g.DrawLine(p, px, r.Top, px, r.Bottom);
                }
        }

        private void DrawStripLines(Axis ax)
        {
            if (ax.StripLines.Count == 0) return;
            var r = ax.PlotRect;
            foreach (var sl in ax.StripLines)
            {
                double width = sl.StripWidthType == DateTimeIntervalType.Auto || sl.StripWidthType == DateTimeIntervalType.Number ? sl.StripWidth : ax.ToAxisUnits(sl.StripWidth, sl.StripWidthType);
                double offset = sl.IntervalOffsetType == DateTimeIntervalType.Auto || sl.IntervalOffsetType == DateTimeIntervalType.Number ? sl.IntervalOffset : ax.ToAxisUnits(sl.IntervalOffset, sl.IntervalOffsetType);
                var starts = new List<double>();
                if (sl.Interval > 0)
                {
                    double iv = sl.IntervalType == DateTimeIntervalType.Auto || sl.IntervalType == DateTimeIntervalType.Number ? sl.Interval : ax.ToAxisUnits(sl.Interval, sl.IntervalType);
                    double lo = ax.ViewMin, hi = ax.ViewMax;
                    if (double.IsNaN(lo) || double.IsNaN(hi) || iv <= 0) continue;
                    if ((hi - lo) / iv > 1000) continue;
                    double first = Math.Floor((lo - offset - width) / iv) * iv + offset;
                    for (double v = first; v <= hi; v += iv) starts.Add(v);
                }
                else starts.Add(offset);

                foreach (double st in starts)
                {
                    float a = Clamp(Px(ax, st)), b = Clamp(Px(ax, st + width));
                    if (float.IsNaN(a) || float.IsNaN(b)) continue;
                    RectangleF sr = ax.IsVertical
                        ? new RectangleF(r.Left, Math.Min(a, b), r.Width, Math.Abs(b - a))
                        : new RectangleF(Math.Min(a, b), r.Top, Math.Abs(b - a), r.Height);
                    if (width != 0 && !sl.BackColor.IsEmpty && sl.BackColor.A > 0)
                        using (var br = new SolidBrush(sl.BackColor)) _g.FillRectangle(br, sr);
                    if (!sl.BorderColor.IsEmpty && sl.BorderWidth > 0)
                        using (var p = MakePen(sl.BorderColor, sl.BorderWidth, sl.BorderDashStyle))
                        {
                            if (width == 0)
                            {
                                if (ax.IsVertical) _g.DrawLine(p, r.Left, a, r.Right, a); else _g.DrawLine(p, a, r.Top, a, r.Bottom);
                            }
                            else _g.DrawRectangle(p, sr.X, sr.Y, sr.Width, sr.Height);
                        }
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
                bool rotated = sl.TextOrientation == TextOrientation.Rotated90 || sl.TextOrientation == TextOrientation.Rotated270
                    || (sl.TextOrientation == TextOrientation.Auto && !ax.IsVertical);
                if (!rotated)
                {
                    // Horizontal text: a thin strip gets a box wide enough for its text, centred on it.
                    var tr = sr;
                    if (!ax.IsVertical && tr.Width < 200) tr = new RectangleF(tr.X + tr.Width / 2 - 100, r.Top, 200, r.Height);
                    if (ax.IsVertical && tr.Height < 40) tr = new RectangleF(r.Left, tr.Y + tr.Height / 2 - 20, r.Width, 40);
                    _g.DrawString(sl.Text, sl.Font, b, tr, sf);
                }
                else
                {
                    var state = _g.Save();
                    float cx = sr.X + sr.Width / 2, cy = sr.Y + sr.Height / 2;
                    _g.TranslateTransform(cx, cy);
                    _g.RotateTransform(sl.TextOrientation == TextOrientation.Rotated90 ? 90 : 270);
                    float len = ax.IsVertical ? sr.Width : sr.Height, thick = Math.Max(40, ax.IsVertical ? sr.Height : sr.Width);
                    _g.DrawString(sl.Text, sl.Font, b, new RectangleF(-len / 2, -thick / 2, len, thick), sf);
                    _g.Restore(state);
                }
            }
        }

        private void DrawAxis(Axis ax)
        {
            var r = ax.PlotRect;
            float pos;
            switch (ax.AxisName)
            {
                case AxisName.X: pos = r.Bottom; break;
                case AxisName.X2: pos = r.Top; break;
                case AxisName.Y: pos = r.Left; break;
                default: pos = r.Right; break;
            }
            int outward = ax.AxisName == AxisName.X || ax.AxisName == AxisName.Y2 ? 1 : -1;
            if (ax.AxisName == AxisName.Y2) outward = 1;
            if (ax.AxisName == AxisName.Y) outward = -1;

            // Tick marks.
            foreach (var tm in new[] { ax.MinorTickMark, ax.MajorTickMark })
            {
                float len = TickLength(ax, tm);
                if (len <= 0 || tm.LineColor.IsEmpty) continue;
                float a, b;
                switch (tm.TickMarkStyle)
                {
                    case TickMarkStyle.InsideArea: a = pos; b = pos - outward * len; break;
                    case TickMarkStyle.AcrossAxis: a = pos - outward * len / 2; b = pos + outward * len / 2; break;
                    default: a = pos; b = pos + outward * len; break;
                }
                double interval = ElementInterval(ax, tm.Interval, tm.IntervalType, tm.Minor);
                using (var p = MakePen(tm.LineColor, tm.LineWidth, tm.LineDashStyle))
                    foreach (double v in Steps(ax, interval, ElementOffset(ax, tm.IntervalOffset), ax.AutoIntervalType))
                    {
                        float px = Clamp(Px(ax, v));
                        if (float.IsNaN(px)) continue;
                        if (ax.IsVertical) _g.DrawLine(p, a, px, b, px); else _g.DrawLine(p, px, a, px, b);
                    }
            }

            // Axis line.
            if (ax.LineWidth > 0 && !ax.LineColor.IsEmpty)
                using (var p = MakePen(ax.LineColor, ax.LineWidth, ax.LineDashStyle))
                {
                    if (ax.IsVertical) _g.DrawLine(p, pos, r.Top, pos, r.Bottom);
                    else _g.DrawLine(p, r.Left, pos, r.Right, pos);
                }

            // Labels.
            float tick = OutsideTick(ax);
            var labels = MakeLabels(ax);
            var font = ax.LabelStyle.Font;
            float fontH = font.GetHeight();
            float lastEdge = float.NegativeInfinity;
            int row = 0;
            float labelBand = 0;
            foreach (var l in labels)
            {
                float px = Clamp(Px(ax, l.Value));
                if (float.IsNaN(px)) continue;
                var sz = _g.MeasureString(l.Text, font);
                using (var b = new SolidBrush(l.Color.IsEmpty ? ax.LabelStyle.ForeColor : l.Color))
                {
                    if (ax.IsVertical)
                    {
                        if (px < r.Top - 1 || px > r.Bottom + 1) continue;
                        float x = outward < 0 ? pos - tick - 2 - sz.Width : pos + tick + 2;
                        _g.DrawString(l.Text, font, b, x, px - sz.Height / 2);
                        labelBand = Math.Max(labelBand, sz.Width + 2);
                    }
                    else
                    {
                        if (px < r.Left - 1 || px > r.Right + 1) continue;
                        float y0 = outward > 0 ? pos + tick + 1 : pos - tick - 1 - fontH;
                        if (ax.LabelStyle.Angle != 0)
                        {
                            var state = _g.Save();
                            _g.TranslateTransform(px, outward > 0 ? pos + tick + 1 : pos - tick - 1);
                            // A positive angle turns the text clockwise and it starts at the tick; a
                            // negative one turns it anticlockwise and it ends at the tick.
                            _g.RotateTransform(ax.LabelStyle.Angle);
                            float w = sz.Width;
                            _g.DrawString(l.Text, font, b, ax.LabelStyle.Angle > 0 == outward > 0 ? 0 : -w, -sz.Height / 2);
                            _g.Restore(state);
                            labelBand = Math.Max(labelBand, (float)(Math.Abs(Math.Sin(ax.LabelStyle.Angle * Math.PI / 180)) * w + fontH));
                            continue;
                        }
                        float left = px - sz.Width / 2;
                        if (ax.LabelStyle.IsStaggered)
                        {
                            float y = y0 + outward * row * fontH;
                            _g.DrawString(l.Text, font, b, left, y);
                            row = 1 - row;
                            labelBand = fontH * 2;
                        }
                        else
                        {
                            // A label that would overlap the one before it is left out.
                            if (left < lastEdge + 2) continue;
                            _g.DrawString(l.Text, font, b, left, y0);
                            lastEdge = left + sz.Width;
                            labelBand = fontH;
                        }
                    }
                }
            }

            // Title.
            if (ax.Title.Length > 0)
            {
                var tsz = _g.MeasureString(ax.Title, ax.TitleFont);
                using (var b = new SolidBrush(ax.TitleForeColor))
                {
                    float off = tick + labelBand + 4;
                    if (ax.IsVertical)
                    {
                        float cx = outward < 0 ? pos - off - tsz.Height / 2 : pos + off + tsz.Height / 2;
                        float cy = ax.TitleAlignment == StringAlignment.Near ? r.Bottom - tsz.Width / 2 : ax.TitleAlignment == StringAlignment.Far ? r.Top + tsz.Width / 2 : r.Top + r.Height / 2;
                        DrawRotated(ax.Title, ax.TitleFont, b, new RectangleF(cx - tsz.Height / 2, cy - tsz.Width / 2, tsz.Height, tsz.Width), outward < 0 ? -90 : 90);
                    }
                    else
                    {
                        float y = outward > 0 ? pos + off : pos - off - tsz.Height;
                        float x = ax.TitleAlignment == StringAlignment.Near ? r.Left : ax.TitleAlignment == StringAlignment.Far ? r.Right - tsz.Width : r.Left + (r.Width - tsz.Width) / 2;
                        _g.DrawString(ax.Title, ax.TitleFont, b, x, y);
                    }
                }
            }
        }

        private void DrawCursor(Cursor cur)
        {
            var ax = cur.Axis;
            if (ax == null || !ax.HasLayout) return;
            var r = ax.PlotRect;
            if (!double.IsNaN(cur.SelectionStart) && !double.IsNaN(cur.SelectionEnd) && cur.SelectionStart != cur.SelectionEnd)
            {
                float a = Clamp(Px(ax, cur.SelectionStart)), b = Clamp(Px(ax, cur.SelectionEnd));
                if (!float.IsNaN(a) && !float.IsNaN(b))
                {
                    RectangleF sr = cur.IsX
                        ? new RectangleF(Math.Min(a, b), r.Top, Math.Abs(b - a), r.Height)
                        : new RectangleF(r.Left, Math.Min(a, b), r.Width, Math.Abs(b - a));
                    sr.Intersect(r);
                    using (var br = new SolidBrush(Color.FromArgb(120, cur.SelectionColor))) _g.FillRectangle(br, sr);
                }
            }
            if (!double.IsNaN(cur.Position) && cur.LineWidth > 0 && !cur.LineColor.IsEmpty)
            {
                float p = Clamp(Px(ax, cur.Position));
                if (float.IsNaN(p)) return;
                using (var pen = MakePen(cur.LineColor, cur.LineWidth, cur.LineDashStyle))
                {
                    if (cur.IsX) { if (p >= r.Left && p <= r.Right) _g.DrawLine(pen, p, r.Top, p, r.Bottom); }
                    else if (p >= r.Top && p <= r.Bottom) _g.DrawLine(pen, r.Left, p, r.Right, p);
                }
            }
        }

        private void LayoutScrollBar(Axis ax)
        {
            ax.ScrollRect = ax.TrackRect = ax.ThumbRect = ax.DecRect = ax.IncRect = ax.ResetRect = RectangleF.Empty;
            if (!ax.Shown || !ax.ScrollBar.IsVisible) return;
            var r = ax.PlotRect;
            float size = (float)Math.Max(6, ax.ScrollBar.Size);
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
            double min = ax.Minimum, max = ax.Maximum;
            double vlo = ax.ViewMin, vhi = ax.ViewMax;
            double full = Math.Max(max, vhi) - Math.Min(min, vlo);
            if (double.IsNaN(full) || full <= 0) return;
            double start = (vlo - Math.Min(min, vlo)) / full, len = (vhi - vlo) / full;
            float trackLen = ax.IsVertical ? track.Height : track.Width;
            float thumbLen = (float)Math.Max(8, len * trackLen);
            float thumbStart = (float)(start * trackLen);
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
            using (var line = new Pen(sb.LineColor))
            {
                foreach (var br in new[] { ax.ThumbRect, ax.DecRect, ax.IncRect, ax.ResetRect })
                {
                    if (br.IsEmpty) continue;
                    _g.FillRectangle(btn, br);
                    _g.DrawRectangle(line, br.X, br.Y, br.Width, br.Height);
                }
                DrawArrow(ax.DecRect, ax.IsVertical ? 2 : 3, line.Color);
                DrawArrow(ax.IncRect, ax.IsVertical ? 0 : 1, line.Color);
                if (!ax.ResetRect.IsEmpty)
                {
                    var rr = ax.ResetRect;
                    _g.DrawLine(line, rr.X + 3, rr.Y + rr.Height / 2, rr.Right - 3, rr.Y + rr.Height / 2);
                }
                _g.DrawRectangle(line, ax.ScrollRect.X, ax.ScrollRect.Y, ax.ScrollRect.Width, ax.ScrollRect.Height);
            }
        }

        /// <summary>Small triangle in a button: 0 up, 1 right, 2 down, 3 left.</summary>
        private void DrawArrow(RectangleF r, int dir, Color c)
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
            using (var b = new SolidBrush(c)) _g.FillPolygon(b, pts);
        }

        // ---------------------------------------------------------------- series

        private PointF[] PixelPoints(ChartArea area, Series s)
        {
            var ax = XAxisOf(s, area); var ay = YAxisOf(s, area);
            int n = s.Points.Count;
            var pts = new PointF[n];
            for (int i = 0; i < n; i++)
            {
                var p = s.Points[i];
                if (p.IsEmpty || p.YValues.Length == 0) { pts[i] = new PointF(float.NaN, float.NaN); continue; }
                pts[i] = new PointF(Clamp(Px(ax, XOf(s, i))), Clamp(Px(ay, p.YValues[0])));
            }
            return pts;
        }

        private void DrawSeries(ChartArea area, Series s)
        {
            int n = s.Points.Count;
            if (n == 0) return;
            var pts = PixelPoints(area, s);
            var type = s.ChartType;
            var color = ColorOf(s);
            var plot = area.PlotRect;

            if (IsColumnType(type)) DrawColumns(area, s, pts);
            else if (IsAreaType(type)) DrawAreaFill(area, s, pts, color);
            else if (!IsPointType(type)) DrawLines(s, pts, type, plot);

            var marker = s.MarkerStyle;
            bool pointsOnly = IsPointType(type);
            for (int i = 0; i < n; i++)
            {
                var p = s.Points[i];
                var ms = p.MarkerStyle;
                if (ms == MarkerStyle.None && pointsOnly) ms = MarkerStyle.Circle;
                if (ms == MarkerStyle.None || float.IsNaN(pts[i].X) || float.IsNaN(pts[i].Y)) continue;
                if (pts[i].X < plot.Left - 20 || pts[i].X > plot.Right + 20) continue;
                var mc = p.MarkerColor.IsEmpty ? PointColor(s, p) : p.MarkerColor;
                DrawMarker(ms, pts[i].X, pts[i].Y, p.MarkerSize, mc, p.MarkerBorderColor);
            }

            for (int i = 0; i < n; i++)
            {
                var p = s.Points[i];
                string text = p.Label.Length > 0 ? ReplaceKeywords(p.Label, s, i)
                    : p.IsValueShownAsLabel ? FormatValue(p.YValues.Length > 0 ? p.YValues[0] : 0, p.LabelFormat, s.YIsDate, 0) : "";
                if (text.Length == 0 || float.IsNaN(pts[i].X) || float.IsNaN(pts[i].Y)) continue;
                var font = p.Font;
                var sz = _g.MeasureString(text, font);
                using (var b = new SolidBrush(p.LabelForeColor))
                    _g.DrawString(text, font, b, pts[i].X - sz.Width / 2, pts[i].Y - sz.Height - Math.Max(2, p.MarkerSize / 2));
            }
        }

        private void DrawLines(Series s, PointF[] pts, SeriesChartType type, RectangleF plot)
        {
            int n = pts.Length;
            bool perPointColor = type != SeriesChartType.FastLine;
            var run = new List<PointF>();
            Color runColor = Color.Empty;
            float width = Math.Max(1, s.BorderWidth);
            var dash = s.BorderDashStyle;
            var baseColor = ColorOf(s);

            Action flush = () =>
            {
                if (run.Count >= 2)
                    using (var pen = MakePen(runColor, width, dash)) _g.DrawLines(pen, run.ToArray());
                run.Clear();
            };

            PointF prev = new PointF(float.NaN, float.NaN);
            for (int i = 0; i < n; i++)
            {
                var cur = pts[i];
                if (float.IsNaN(cur.X) || float.IsNaN(cur.Y)) { flush(); prev = cur; continue; }
                if (float.IsNaN(prev.X))
                {
                    run.Add(cur);
                    runColor = perPointColor ? PointColor(s, s.Points[i]) : baseColor;
                    prev = cur;
                    continue;
                }
                // Segments wholly left or right of the plot are skipped.
                if ((prev.X < plot.Left && cur.X < plot.Left) || (prev.X > plot.Right && cur.X > plot.Right))
                {
                    flush();
                    run.Add(cur);
                    runColor = perPointColor ? PointColor(s, s.Points[i]) : baseColor;
                    prev = cur;
                    continue;
                }
                var segColor = perPointColor ? PointColor(s, s.Points[i]) : baseColor;
                if (segColor != runColor && run.Count > 0)
                {
                    var last = run[run.Count - 1];
                    flush();
                    run.Add(last);
                }
                runColor = segColor;
                if (type == SeriesChartType.StepLine) run.Add(new PointF(cur.X, prev.Y));
                run.Add(cur);
                prev = cur;
            }
            flush();
        }

        private void DrawColumns(ChartArea area, Series s, PointF[] pts)
        {
            var ax = XAxisOf(s, area); var ay = YAxisOf(s, area);
            int n = pts.Length;
            float spacing = float.MaxValue;
            if (Indexed(s) || n < 2) spacing = (float)Math.Abs(Px(ax, 2) - Px(ax, 1));
            else
            {
                var xs = new List<float>();
                foreach (var p in pts) if (!float.IsNaN(p.X)) xs.Add(p.X);
                xs.Sort();
                for (int i = 1; i < xs.Count; i++) if (xs[i] - xs[i - 1] > 0.01f) spacing = Math.Min(spacing, xs[i] - xs[i - 1]);
                if (spacing == float.MaxValue) spacing = ax.PlotRect.Width / 10;
            }
            if (float.IsNaN(spacing) || spacing <= 0) spacing = 10;
            float w = Math.Max(1, spacing * 0.8f);
            double baseValue = Math.Max(ay.ViewMin, Math.Min(ay.ViewMax, 0));
            float y0 = Clamp(Px(ay, baseValue));
            for (int i = 0; i < n; i++)
            {
                var p = pts[i];
                if (float.IsNaN(p.X) || float.IsNaN(p.Y)) continue;
                var rect = new RectangleF(p.X - w / 2, Math.Min(p.Y, y0), w, Math.Abs(y0 - p.Y));
                var dp = s.Points[i];
                using (var b = new SolidBrush(PointColor(s, dp))) _g.FillRectangle(b, rect);
                if (!dp.BorderColor.IsEmpty && dp.BorderWidth > 0)
                    using (var pen = MakePen(dp.BorderColor, dp.BorderWidth, dp.BorderDashStyle)) _g.DrawRectangle(pen, rect.X, rect.Y, rect.Width, rect.Height);
            }
        }

        private void DrawAreaFill(ChartArea area, Series s, PointF[] pts, Color color)
        {
            var ay = YAxisOf(s, area);
            double baseValue = Math.Max(ay.ViewMin, Math.Min(ay.ViewMax, 0));
            float y0 = Clamp(Px(ay, baseValue));
            var poly = new List<PointF>();
            Action flush = () =>
            {
                if (poly.Count >= 2)
                {
                    poly.Add(new PointF(poly[poly.Count - 1].X, y0));
                    poly.Insert(0, new PointF(poly[0].X, y0));
                    using (var b = new SolidBrush(color)) _g.FillPolygon(b, poly.ToArray());
                }
                poly.Clear();
            };
            foreach (var p in pts)
            {
                if (float.IsNaN(p.X) || float.IsNaN(p.Y)) { flush(); continue; }
                poly.Add(p);
            }
            flush();
        }

        private void DrawMarker(MarkerStyle style, float x, float y, int size, Color fill, Color border)
        {
            float r = Math.Max(1, size) / 2f;
            using (var b = new SolidBrush(fill))
            using (var pen = border.IsEmpty ? null : new Pen(border))
            {
                switch (style)
                {
                    case MarkerStyle.Circle:
                        _g.FillEllipse(b, x - r, y - r, 2 * r, 2 * r);
                        if (pen != null) _g.DrawEllipse(pen, x - r, y - r, 2 * r, 2 * r);
                        break;
                    case MarkerStyle.Square:
                        _g.FillRectangle(b, x - r, y - r, 2 * r, 2 * r);
                        if (pen != null) _g.DrawRectangle(pen, x - r, y - r, 2 * r, 2 * r);
                        break;
                    case MarkerStyle.Cross:
                        using (var cp = new Pen(fill, Math.Max(1, r / 2)))
                        {
                            _g.DrawLine(cp, x - r, y, x + r, y);
                            _g.DrawLine(cp, x, y - r, x, y + r);
                        }
                        break;
                    default:
                        PointF[] pts;
                        if (style == MarkerStyle.Diamond)
                            pts = new[] { new PointF(x, y - r), new PointF(x + r, y), new PointF(x, y + r), new PointF(x - r, y) };
                        else if (style == MarkerStyle.Triangle)
                            pts = new[] { new PointF(x, y - r), new PointF(x + r, y + r), new PointF(x - r, y + r) };
                        else
                        {
                            int tips = style == MarkerStyle.Star4 ? 4 : style == MarkerStyle.Star5 ? 5 : style == MarkerStyle.Star6 ? 6 : 10;
                            pts = new PointF[tips * 2];
                            for (int i = 0; i < tips * 2; i++)
                            {
                                double ang = -Math.PI / 2 + i * Math.PI / tips;
                                float rr = i % 2 == 0 ? r : r * 0.45f;
                                pts[i] = new PointF(x + (float)(rr * Math.Cos(ang)), y + (float)(rr * Math.Sin(ang)));
                            }
                        }
                        _g.FillPolygon(b, pts);
                        if (pen != null) _g.DrawPolygon(pen, pts);
                        break;
                }
            }
        }

        // ---------------------------------------------------------------- annotations

        private void PlaceAnnotation(Annotation a)
        {
            float w = _bounds.Width, h = _bounds.Height;
            a.HasAnchorPixel = false;
            PointF anchor = PointF.Empty;
            var dp = a.AnchorDataPoint;
            if (dp != null && dp.Series != null)
            {
                var s = dp.Series;
                var area = AreaOf(s);
                int idx = s.Points.IndexOf(dp);
                if (area != null && idx >= 0 && dp.YValues.Length > 0)
                {
                    double px = Px(XAxisOf(s, area), XOf(s, idx)), py = Px(YAxisOf(s, area), dp.YValues[0]);
                    if (!double.IsNaN(px) && !double.IsNaN(py)) { anchor = new PointF(Clamp(px), Clamp(py)); a.HasAnchorPixel = true; }
                }
            }
            else if (!double.IsNaN(a.AnchorX) && !double.IsNaN(a.AnchorY))
            {
                double ax = a.AxisX != null ? Px(a.AxisX, a.AnchorX) : _bounds.X + a.AnchorX * w / 100;
                double ay = a.AxisY != null ? Px(a.AxisY, a.AnchorY) : _bounds.Y + a.AnchorY * h / 100;
                anchor = new PointF(Clamp(ax), Clamp(ay));
                a.HasAnchorPixel = true;
            }
            a.AnchorPixel = anchor;

            float bw, bh;
            if (!double.IsNaN(a.Width) && !double.IsNaN(a.Height))
            {
                bw = (float)(a.Width * w / 100);
                bh = (float)(a.Height * h / 100);
            }
            else
            {
                string text = (a as TextAnnotation)?.Text ?? "";
                var sz = _g.MeasureString(text.Length == 0 ? " " : text, a.Font);
                bw = double.IsNaN(a.Width) ? sz.Width + 8 : (float)(a.Width * w / 100);
                bh = double.IsNaN(a.Height) ? sz.Height + 6 : (float)(a.Height * h / 100);
            }

            float x, y;
            if (!double.IsNaN(a.X) && !double.IsNaN(a.Y))
            {
                x = a.AxisX != null ? Clamp(Px(a.AxisX, a.X)) : (float)(_bounds.X + a.X * w / 100);
                y = a.AxisY != null ? Clamp(Px(a.AxisY, a.Y)) : (float)(_bounds.Y + a.Y * h / 100);
            }
            else if (a.HasAnchorPixel)
            {
                float offX = (float)(a.AnchorOffsetX * w / 100), offY = (float)(a.AnchorOffsetY * h / 100);
                switch (a.AnchorAlignment)
                {
                    case ContentAlignment.TopLeft: x = anchor.X + offX; y = anchor.Y + offY; break;
                    case ContentAlignment.TopCenter: x = anchor.X - bw / 2; y = anchor.Y + offY; break;
                    case ContentAlignment.TopRight: x = anchor.X - bw - offX; y = anchor.Y + offY; break;
                    case ContentAlignment.MiddleLeft: x = anchor.X + offX; y = anchor.Y - bh / 2; break;
                    case ContentAlignment.MiddleRight: x = anchor.X - bw - offX; y = anchor.Y - bh / 2; break;
                    case ContentAlignment.MiddleCenter: x = anchor.X - bw / 2; y = anchor.Y - bh / 2; break;
                    case ContentAlignment.BottomLeft: x = anchor.X + offX; y = anchor.Y - bh - offY; break;
                    case ContentAlignment.BottomRight: x = anchor.X - bw - offX; y = anchor.Y - bh - offY; break;
                    default: x = anchor.X - bw / 2; y = anchor.Y - bh - offY; break;
                }
            }
            else
            {
                x = _bounds.X;
                y = _bounds.Y;
            }
            a.Box = new RectangleF(x, y, bw, bh);
        }

        private void DrawAnnotations()
        {
            foreach (var a in _chart.Annotations)
            {
                if (!a.Visible) continue;
                var state = _g.Save();
                if (a.ClipToChartArea != "NotSet" && a.ClipToChartArea.Length > 0)
                {
                    var area = _chart.ChartAreas.FindByName(a.ClipToChartArea);
                    if (area != null) _g.SetClip(area.PlotRect);
                }
                _g.SmoothingMode = SmoothingMode.AntiAlias;
                a.Draw(_g);
                if (a.IsSelected)
                {
                    var r = a.Box;
                    using (var b = new SolidBrush(Color.White))
                    using (var p = new Pen(Color.Black))
                        foreach (var c in new[] { new PointF(r.Left, r.Top), new PointF(r.Right, r.Top), new PointF(r.Left, r.Bottom), new PointF(r.Right, r.Bottom) })
                        {
                            _g.FillRectangle(b, c.X - 3, c.Y - 3, 6, 6);
                            _g.DrawRectangle(p, c.X - 3, c.Y - 3, 6, 6);
                        }
                }
                _g.Restore(state);
            }
        }

        // ================================================================ hit testing

        public HitTestResult HitTest(int x, int y, ChartElementType? wanted)
        {
            _chart.EnsureLayout();
            Prepare();
            var pt = new PointF(x, y);
            var none = new HitTestResult();
            bool want(ChartElementType t) => wanted == null || wanted == t;

            if (want(ChartElementType.Annotation))
                for (int i = _chart.Annotations.Count - 1; i >= 0; i--)
                {
                    var a = _chart.Annotations[i];
                    if (a.Visible && a.Box.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.Annotation, Object = a };
                }

            foreach (var l in _chart.Legends)
            {
                if (!l.Rect.Contains(pt)) continue;
                if (want(ChartElementType.LegendItem) && l.Entries != null)
                    foreach (var it in l.Entries)
                        if (it.Rect.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.LegendItem, Series = it.Series, Object = l };
                if (want(ChartElementType.LegendArea)) return new HitTestResult { ChartElementType = ChartElementType.LegendArea, Object = l };
            }

            if (want(ChartElementType.Title))
                foreach (var t in _chart.Titles)
                    if (t.Rect.Contains(pt)) return new HitTestResult { ChartElementType = ChartElementType.Title, Object = t };

            foreach (var area in _chart.ChartAreas)
            {
                if (!area.Visible || !area.AreaRect.Contains(pt)) continue;
                if (area.PlotRect.Contains(pt))
                {
                    if (want(ChartElementType.DataPoint))
                    {
                        var hit = HitPoint(area, pt);
                        if (hit != null) return hit;
                    }
                    if (want(ChartElementType.PlottingArea)) return new HitTestResult { ChartElementType = ChartElementType.PlottingArea, ChartArea = area, Object = area };
                    return none;
                }
                if (want(ChartElementType.AxisLabels) || want(ChartElementType.Axis))
                {
                    var r = area.PlotRect;
                    Axis ax = null;
                    if (pt.X < r.Left && pt.Y >= r.Top && pt.Y <= r.Bottom) ax = area.AxisY;
                    else if (pt.X > r.Right && pt.Y >= r.Top && pt.Y <= r.Bottom) ax = area.AxisY2;
                    else if (pt.Y > r.Bottom && pt.X >= r.Left && pt.X <= r.Right) ax = area.AxisX;
                    else if (pt.Y < r.Top && pt.X >= r.Left && pt.X <= r.Right) ax = area.AxisX2;
                    if (ax != null && ax.Shown)
                    {
                        float d = ax.IsVertical ? Math.Abs(pt.X - (ax.AxisName == AxisName.Y ? r.Left : r.Right)) : Math.Abs(pt.Y - (ax.AxisName == AxisName.X ? r.Bottom : r.Top));
                        var type = d <= 3 ? ChartElementType.Axis : ChartElementType.AxisLabels;
                        if (want(type)) return new HitTestResult { ChartElementType = type, Axis = ax, ChartArea = area, Object = ax };
                    }
                }
                return none;
            }
            return none;
        }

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
                double tol = Math.Max(5, s.MarkerSize / 2.0 + 2);
                if (IsColumnType(s.ChartType))
                {
                    var ay = YAxisOf(s, area);
                    float y0 = Clamp(Px(ay, Math.Max(ay.ViewMin, Math.Min(ay.ViewMax, 0))));
                    float half = Math.Max(3, (float)Math.Abs(Px(XAxisOf(s, area), 2) - Px(XAxisOf(s, area), 1)) * 0.4f);
                    for (int i = 0; i < pts.Length; i++)
                    {
                        var p = pts[i];
                        if (float.IsNaN(p.X)) continue;
                        if (pt.X >= p.X - half && pt.X <= p.X + half && pt.Y >= Math.Min(p.Y, y0) && pt.Y <= Math.Max(p.Y, y0)) { bestD = 0; bestS = s; bestI = i; }
                    }
                    continue;
                }
                for (int i = 0; i < pts.Length; i++)
                {
                    var p = pts[i];
                    if (float.IsNaN(p.X) || float.IsNaN(p.Y)) continue;
                    double d = Math.Sqrt((p.X - pt.X) * (p.X - pt.X) + (p.Y - pt.Y) * (p.Y - pt.Y));
                    if (d <= tol && d < bestD) { bestD = d; bestS = s; bestI = i; }
                }
            }
            if (bestS == null)
            {
                // On a line between two points: the nearer of the two.
                foreach (var s in series)
                {
                    if (IsPointType(s.ChartType) || IsColumnType(s.ChartType)) continue;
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
            }
            if (bestS == null) return null;
            return new HitTestResult
            {
                ChartElementType = ChartElementType.DataPoint,
                Series = bestS,
                PointIndex = bestI,
                Object = bestS.Points[bestI],
                ChartArea = area,
                Axis = XAxisOf(bestS, area)
            };
        }
    }
}
