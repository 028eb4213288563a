// Stand-in replacement for Mono's unimplemented System.Windows.Forms.DataVisualization charting,
// written for this program: the enumerations its code and designer files use.
namespace System.Windows.Forms.DataVisualization.Charting
{
    /// <summary>
    /// Only four chart types, numbered 0 to 3; the library's SeriesChartType has many more members
    /// and numbers these ones differently.
    /// </summary>
    public enum SeriesChartType { Point, Line, FastLine, Column }
    public enum ChartValueType { Auto, Double, String, DateTime, Time }
    public enum AxisType { Primary, Secondary }
    public enum AxisEnabled { Auto, True, False }
    public enum DateTimeIntervalType { Auto, Number, Days, Hours, Minutes, Seconds, NotSet }
    public enum IntervalAutoMode { FixedCount, VariableCount }
    public enum ChartDashStyle { NotSet, Dash, Dot, Solid }
    public enum MarkerStyle { None, Circle }
    public enum Docking { Top, Right, Bottom, Left }
    public enum ChartColorPalette { None, BrightPastel }
    [Flags] public enum ScrollBarButtonStyles { None = 0, SmallScroll = 1, ResetZoom = 2, All = 3 }
    public enum ChartElementType { Nothing, Title, PlottingArea, Axis, AxisLabels, DataPoint, LegendArea, LegendItem, Annotation }
    public enum ChartImageFormat { Bmp, Emf }
    [Flags] public enum LabelAutoFitStyles { None = 0, IncreaseFont = 1, DecreaseFont = 2, StaggeredLabels = 4, LabelsAngleStep30 = 8 }
    public enum TextOrientation { Auto, Horizontal }
    [Flags] public enum AntiAliasingStyles { None = 0, Text = 1, Graphics = 2, All = 3 }

    internal enum AxisName { X, Y, X2, Y2 }
    internal enum ScrollType { SmallDecrement, SmallIncrement, LargeDecrement, LargeIncrement }
}
