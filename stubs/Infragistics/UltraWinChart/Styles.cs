// Stand-in for the style enumerations of the Infragistics UltraChart (Infragistics.UltraChart.Shared.Styles):
// the values the product's charts are set to.
namespace Infragistics.UltraChart.Shared.Styles
{
    /// <summary>The kind of chart drawn: one horizontal bar per data row.</summary>
    public enum ChartType
    {
        HorizontalBarChart,
    }

    public enum AxisLabelLayoutBehaviors
    {
        Auto,
    }

    /// <summary>Smart: the value axis gets about five ticks at a round interval.</summary>
    public enum AxisTickStyle
    {
        Smart,
    }

    /// <summary>CustomRandom: each bar gets a colour picked between ColorBegin and ColorEnd.</summary>
    public enum ColorModels
    {
        CustomRandom,
    }

    public enum LegendLocation
    {
        Bottom,
    }

    /// <summary>Named like System.Drawing.Drawing2D.DashStyle, which draws them.</summary>
    public enum LineDrawStyle
    {
        Solid,
        DashDotDot,
    }

    public enum TextOrientation
    {
        Horizontal,
    }
}
