// Stand-in for the Infragistics UltraChart WinForms control (Infragistics.Win.UltraWinChart.UltraChart):
// a horizontal bar chart of its bound DataTable, one bar a row, as long as the row's first numeric column,
// labelled with its text columns; drawn by the chart's settings (title, axes, colours, gradient effect,
// tooltips), which SavePreset/LoadPreset copy from one chart to another.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.Win.UltraWinChart
{
    public class UltraChart : Control, ISupportInitialize
    {
        /// <summary>The settings a preset holds.</summary>
        private static readonly string[] s_presetProperties =
            { "ChartType", "BackgroundImageLayout", "Axis", "ColorModel", "Effects", "Legend", "PieChart3D", "Transform3D", "TitleTop", "Tooltips" };

        private AxisAppearance m_axis;
        private ColorAppearance m_colorModel;
        private EffectsAppearance m_effects;
        private LegendAppearance m_legend;
        private TitleAppearance m_titleTop;
        private TooltipsAppearance m_tooltips;

        private readonly List<string> m_labels = new List<string>();
        private readonly List<double> m_values = new List<double>();
        private readonly List<RectangleF> m_bars = new List<RectangleF>();
        private readonly ToolTip m_toolTip = new ToolTip();
        private int m_iHotBar = -1;

        public UltraChart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
            BackColor = Color.White;
            ResetSettings();
        }

        /// <summary>
        /// ChartType is held and copied by presets, but drawing never reads it: this stub always
        /// draws horizontal bars, unlike UltraChart, which draws the chart type that is set.
        /// </summary>
        public ChartType ChartType { get; set; }
        public AxisAppearance Axis { get { return m_axis; } }
        public ColorAppearance ColorModel { get { return m_colorModel; } }
        public EffectsAppearance Effects { get { return m_effects; } }
        /// <summary>
        /// No legend is drawn in this stub, so Legend is only held and copied by presets, unlike
        /// UltraChart, which can draw a legend.
        /// </summary>
        public LegendAppearance Legend { get { return m_legend; } }
        /// <summary>
        /// PieChart3D and Transform3D are only held and copied by presets; this stub draws no pie
        /// or 3D view, unlike UltraChart, which can.
        /// </summary>
        public PieChartAppearance PieChart3D { get; set; }
        public View3DAppearance Transform3D { get; set; }
        public TitleAppearance TitleTop { get { return m_titleTop; } }
        public TooltipsAppearance Tooltips { get { return m_tooltips; } }
        public object DataSource { get; set; }

        private void ResetSettings()
        {
            ChartType = ChartType.HorizontalBarChart;
            BackgroundImageLayout = ImageLayout.Tile;
            m_axis = new AxisAppearance();
            m_colorModel = new ColorAppearance();
            m_effects = new EffectsAppearance();
            m_legend = new LegendAppearance();
            PieChart3D = new PieChartAppearance();
            Transform3D = new View3DAppearance();
            m_titleTop = new TitleAppearance();
            m_tooltips = new TooltipsAppearance();
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            Invalidate();
        }

        /// <summary>Reads the rows of DataSource (a DataTable) into the bars.</summary>
        public void DataBind()
        {
            m_labels.Clear();
            m_values.Clear();
            m_iHotBar = -1;
            // Only a DataTable gives bars in this stub, and any other data source leaves the chart
            // empty; UltraChart also binds other sources, such as a DataView.
            if (DataSource is DataTable table)
            {
                List<DataColumn> columns = table.Columns.Cast<DataColumn>().ToList();
                // Only the first numeric column is charted, and the string columns are joined into
                // each bar's label; UltraChart charts each numeric column as its own series.
                DataColumn valueColumn = columns.FirstOrDefault(c => c.DataType != typeof(string) && c.DataType.IsPrimitive);
                foreach (DataRow row in table.Rows)
                {
                    m_values.Add(valueColumn == null || row.IsNull(valueColumn) ? 0 : Convert.ToDouble(row[valueColumn]));
                    m_labels.Add(string.Join(" ", columns.Where(c => c.DataType == typeof(string)).Select(c => row[c].ToString())));
                }
            }
            Invalidate();
        }

        /// <summary>Writes the chart's settings (not its data, size or place).</summary>
        public void SavePreset(TextWriter writer)
        {
            using (UltraChart defaults = new UltraChart())
                ChartPreset.Write(this, defaults, s_presetProperties, writer);
        }

        /// <summary>Takes the settings of a preset; bResetFirst puts the others back to a new chart's first.</summary>
        public void LoadPreset(TextReader reader, bool bResetFirst)
        {
            if (bResetFirst)
                ResetSettings();
            ChartPreset.Read(this, reader);
            Invalidate();
        }

        private static string FormatLabel(string format, string label, double value)
        {
            return Regex.Replace((format ?? "").Replace("<ITEM_LABEL>", label), "<DATA_VALUE(:([^>]*))?>",
                m => value.ToString(m.Groups[2].Value.Trim()));
        }

        /// <summary>A round interval giving about five ticks up to max.</summary>
        private static double TickInterval(double max)
        {
            if (max <= 0)
                return 1;
            double raw = max / 5;
            double magnitude = Math.Pow(10, Math.Floor(Math.Log10(raw)));
            double normalized = raw / magnitude;
            return magnitude * (normalized <= 1 ? 1 : normalized <= 2 ? 2 : normalized <= 5 ? 5 : 10);
        }

        private Color BarColor(int index)
        {
            double t = new Random(index).NextDouble();
            Color begin = ColorModel.ColorBegin, end = ColorModel.ColorEnd;
            return Color.FromArgb(ColorModel.AlphaLevel, (int)(begin.R + (end.R - begin.R) * t),
                (int)(begin.G + (end.G - begin.G) * t), (int)(begin.B + (end.B - begin.B) * t));
        }

        private static Pen GridPen(GridlinesAppearance lines)
        {
            return new Pen(Color.FromArgb(lines.AlphaLevel, lines.Color))
            {
                DashStyle = (DashStyle)Enum.Parse(typeof(DashStyle), lines.DrawStyle.ToString())
            };
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            Graphics g = e.Graphics;
            RectangleF plot = new RectangleF(5, 5, ClientSize.Width - 10, ClientSize.Height - 10);
            m_bars.Clear();

            if (TitleTop.Text.Length > 0)
            {
                float height = TitleTop.Font.GetHeight(g) + 4;
                using (StringFormat format = new StringFormat { Alignment = TitleTop.HorizontalAlign })
                using (Brush brush = new SolidBrush(ForeColor))
                    g.DrawString(TitleTop.Text, TitleTop.Font, brush, new RectangleF(plot.X, plot.Y, plot.Width, height), format);
                plot.Y += height;
                plot.Height -= height;
            }

            // A horizontal bar chart has its items up the Y axis and its values along the X axis.
            AxisItem itemAxis = Axis.Y, valueAxis = Axis.X;
            bool bItemLabels = itemAxis.Visible && itemAxis.Labels.Visible;
            bool bValueLabels = valueAxis.Visible && valueAxis.Labels.Visible;
            float labelWidth = 0;
            if (bItemLabels)
            {
                for (int i = 0; i < m_values.Count; i++)
                    labelWidth = Math.Max(labelWidth, g.MeasureString(FormatLabel(itemAxis.Labels.ItemFormatString, m_labels[i], m_values[i]), itemAxis.Labels.Font).Width + 4);
                plot.X += labelWidth;
                plot.Width -= labelWidth;
            }
            if (bValueLabels)
                plot.Height -= valueAxis.Labels.Font.GetHeight(g) + 4;
            if (plot.Width < 1 || plot.Height < 1)
                return;

            if (!Axis.BackColor.IsEmpty)
                using (Brush brush = new SolidBrush(Axis.BackColor))
                    g.FillRectangle(brush, plot);

            double max = m_values.Count > 0 ? m_values.Max() : 0;
            double interval = TickInterval(max);
            double top = interval * Math.Max(1, Math.Ceiling(max / interval));
            if (valueAxis.Visible)
            {
                using (Pen major = GridPen(valueAxis.MajorGridLines))
                using (Pen minor = GridPen(valueAxis.MinorGridLines))
                using (Brush labelBrush = new SolidBrush(valueAxis.Labels.FontColor))
                using (StringFormat format = new StringFormat { Alignment = StringAlignment.Center })
                {
                    for (double tick = 0; tick <= top + interval / 2; tick += interval)
                    {
                        float x = plot.X + (float)(tick / top) * plot.Width;
                        if (valueAxis.MajorGridLines.Visible)
                            g.DrawLine(major, x, plot.Top, x, plot.Bottom);
                        if (valueAxis.MinorGridLines.Visible && tick < top)
                        {
                            float half = x + (float)(interval / 2 / top) * plot.Width;
                            g.DrawLine(minor, half, plot.Top, half, plot.Bottom);
                        }
                        if (bValueLabels)
                            g.DrawString(FormatLabel(valueAxis.Labels.ItemFormatString, tick.ToString(), tick), valueAxis.Labels.Font, labelBrush, x, plot.Bottom + 2, format);
                    }
                }
                using (Pen pen = new Pen(Color.Black, valueAxis.LineThickness))
                    g.DrawLine(pen, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
            }
            if (itemAxis.Visible)
                using (Pen pen = new Pen(Color.Black, itemAxis.LineThickness))
                    g.DrawLine(pen, plot.Left, plot.Top, plot.Left, plot.Bottom);

            float band = plot.Height / Math.Max(1, m_values.Count);
            using (Brush labelBrush = new SolidBrush(itemAxis.Labels.FontColor))
            using (StringFormat format = new StringFormat { Alignment = itemAxis.Labels.HorizontalAlign, LineAlignment = itemAxis.Labels.VerticalAlign })
            {
                for (int i = 0; i < m_values.Count; i++)
                {
                    // A negative value is clamped to a zero-width bar, so nothing is drawn for it
                    // here; UltraChart draws negative bars on the other side of zero.
                    RectangleF bar = new RectangleF(plot.X, plot.Y + i * band + band * 0.15f, (float)(Math.Max(0, m_values[i]) / top) * plot.Width, band * 0.7f);
                    m_bars.Add(bar);
                    if (bItemLabels)
                        g.DrawString(FormatLabel(itemAxis.Labels.ItemFormatString, m_labels[i], m_values[i]), itemAxis.Labels.Font, labelBrush,
                            new RectangleF(plot.X - labelWidth, plot.Y + i * band, labelWidth - 2, band), format);
                    if (bar.Width < 1 || bar.Height < 1)
                        continue;
                    bool bHot = i == m_iHotBar && Tooltips.HighlightDataPoint;
                    Color color = BarColor(i);
                    using (Brush brush = bHot ? new SolidBrush(Tooltips.HighlightFillColor)
                        : Effects.Effects.Count > 0 ? new LinearGradientBrush(bar, ControlPaint.LightLight(color), color, LinearGradientMode.Horizontal)
                        : (Brush)new SolidBrush(color))
                        g.FillRectangle(brush, bar);
                    if (bHot)
                        using (Pen pen = new Pen(Tooltips.HighlightOutlineColor))
                            g.DrawRectangle(pen, bar.X, bar.Y, bar.Width, bar.Height);
                }
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int hot = m_bars.FindIndex(bar => bar.Contains(e.Location));
            if (hot == m_iHotBar)
                return;
            m_iHotBar = hot;
            m_toolTip.SetToolTip(this, hot < 0 ? null : FormatLabel(Tooltips.FormatString, m_labels[hot], m_values[hot]));
            if (Tooltips.HighlightDataPoint)
                Invalidate();
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            OnMouseMove(new MouseEventArgs(MouseButtons.None, 0, -1, -1, 0));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                m_toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}
