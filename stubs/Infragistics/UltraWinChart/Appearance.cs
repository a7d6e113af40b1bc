// Stand-in for the appearance objects of the Infragistics UltraChart (Infragistics.UltraChart.Resources.Appearance):
// the chart's settings, which UltraChart draws by and SavePreset/LoadPreset copy.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Resources.Appearance
{
    /// <summary>Bars are filled with a gradient from a lighter shade to their colour.</summary>
    public class GradientEffect
    {
    }

    public class EffectsAppearance
    {
        public List<GradientEffect> Effects { get; } = new List<GradientEffect>();
    }

    public class PieChartAppearance
    {
        /// <summary>
        /// This setting is only held: this stub's chart draws no pie, whereas UltraChart draws pie
        /// charts by it.
        /// </summary>
        public bool BreakAllSlices { get; set; }
    }

    /// <summary>
    /// Scale and XRotation are only held: this stub's chart draws no 3D view, whereas UltraChart
    /// draws 3D views by them.
    /// </summary>
    public class View3DAppearance
    {
        public float Scale { get; set; } = 100F;
        public float XRotation { get; set; }
    }

    public class AxisAppearance
    {
        public Color BackColor { get; set; } = Color.Empty;
        public AxisItem X { get; } = new AxisItem();
        /// <summary>
        /// In this stub, X2, Y2, Z and Z2 are held and copied by presets but never drawn; only X
        /// and Y are drawn.
        /// </summary>
        public AxisItem X2 { get; } = new AxisItem();
        public AxisItem Y { get; } = new AxisItem();
        public AxisItem Y2 { get; } = new AxisItem();
        public AxisItem Z { get; } = new AxisItem();
        public AxisItem Z2 { get; } = new AxisItem();
    }

    public class AxisItem
    {
        public AxisLabelAppearance Labels { get; } = new AxisLabelAppearance();
        public int LineThickness { get; set; } = 1;
        public GridlinesAppearance MajorGridLines { get; } = new GridlinesAppearance();
        public GridlinesAppearance MinorGridLines { get; } = new GridlinesAppearance();
        public double TickmarkInterval { get; set; }
        public AxisTickStyle TickmarkStyle { get; set; }
        public bool Visible { get; set; } = true;
    }

    public class LabelLayoutAppearance
    {
        public AxisLabelLayoutBehaviors Behavior { get; set; }
    }

    public class AxisLabelAppearance
    {
        public Font Font { get; set; } = Control.DefaultFont;
        public Color FontColor { get; set; } = Color.Black;
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        /// <summary>The label text: &lt;ITEM_LABEL&gt; and &lt;DATA_VALUE:format&gt; are replaced.</summary>
        public string ItemFormatString { get; set; } = "<ITEM_LABEL>";
        /// <summary>
        /// Orientation is held but drawing ignores it, unlike UltraChart, which turns the labels by
        /// it.
        /// </summary>
        public TextOrientation Orientation { get; set; }
        public bool Visible { get; set; } = true;
        public LabelLayoutAppearance Layout { get; } = new LabelLayoutAppearance();
        public SeriesLabelAppearance SeriesLabels { get; } = new SeriesLabelAppearance();
    }

    public class SeriesLabelAppearance
    {
        public Font Font { get; set; } = Control.DefaultFont;
        public Color FontColor { get; set; } = Color.Black;
        public string FormatString { get; set; } = "";
        public StringAlignment HorizontalAlign { get; set; }
        public StringAlignment VerticalAlign { get; set; }
        public TextOrientation Orientation { get; set; }
        public LabelLayoutAppearance Layout { get; } = new LabelLayoutAppearance();
    }

    public class GridlinesAppearance
    {
        public byte AlphaLevel { get; set; } = 255;
        public Color Color { get; set; } = Color.Gainsboro;
        public LineDrawStyle DrawStyle { get; set; }
        public bool Visible { get; set; }
    }

    public class ColorAppearance
    {
        public byte AlphaLevel { get; set; } = 255;
        public Color ColorBegin { get; set; } = Color.SteelBlue;
        public Color ColorEnd { get; set; } = Color.Navy;
        public ColorModels ModelStyle { get; set; }
    }

    public class LegendAppearance
    {
        /// <summary>
        /// Location is only held, because this stub's chart draws no legend at all.
        /// </summary>
        public LegendLocation Location { get; set; }
    }

    public class TitleAppearance
    {
        public Font Font { get; set; } = Control.DefaultFont;
        public StringAlignment HorizontalAlign { get; set; }
        public string Text { get; set; } = "";
    }

    public class TooltipsAppearance
    {
        /// <summary>The text shown over a bar: &lt;ITEM_LABEL&gt; and &lt;DATA_VALUE:format&gt; are replaced.</summary>
        public string FormatString { get; set; } = "<DATA_VALUE:#0.00>";
        public bool HighlightDataPoint { get; set; } = true;
        public Color HighlightFillColor { get; set; } = Color.DimGray;
        public Color HighlightOutlineColor { get; set; } = Color.Black;
        public object TooltipControl { get; set; }
    }
}
