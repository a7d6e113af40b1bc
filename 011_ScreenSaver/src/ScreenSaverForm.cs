/*
 * Fills one monitor with a borderless, always-on-top form and, every five seconds, rebuilds its
 * display from a newline-separated text block read out of the shared memory mapping
 * "Global\\LocalSummaries". Each refresh runs tmRefreshCharts_Tick, then SetupScreenControls, then
 * LoadSummariesAndAlerts, then AutoArrangeCharts. Records whose m_summaryType is 2 are bound in
 * list order to up to nine cloned bar charts, which are tiled to fill the client area. With no
 * such records, a centered image is shown instead. A key press on the form or on any chart closes
 * it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using System.Collections.Generic;
using System.Runtime.Serialization.Formatters.Binary;
using System.Threading;
using Infragistics.UltraChart.Shared.Styles;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Resources;
using Infragistics.Win.UltraWinChart;
using Utility;

namespace ScreenSaver
{
    /// <summary>
    /// Summary description for ScreenSaverForm.
    /// </summary>
    public class ScreenSaverForm : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer     components;
        /// <summary>
        /// Nine clones of the designer-built ucChart1, made in the constructor; the array index is
        /// the tile slot that AutoArrangeCharts places it in.
        /// </summary>
        private Infragistics.Win.UltraWinChart.UltraChart[] ucCharts = new Infragistics.Win.UltraWinChart.UltraChart[9];
        private System.Drawing.Point           MouseXY;
        /// <summary>
        /// Index into Screen.AllScreens, used at Load to pick the monitor; an out-of-range value
        /// only fails then.
        /// </summary>
        private int                            ScreenNumber;
        /// <summary>
        /// Every record parsed on the last refresh that found data; stays null until the mapping
        /// first yields text.
        /// </summary>
        private List<SummaryResults>           m_allSummaries;
        /// <summary>
        /// The subset of m_allSummaries with m_summaryType 2, in parse order; an empty read keeps
        /// the previous lists, so the charts keep showing them.
        /// </summary>
        private List<SummaryResults>           m_alerts;
        /// <summary>
        /// Raw text of the last read, set to "" when attaching or reading throws.
        /// </summary>
        private string                         m_alertString;
        private System.Windows.Forms.Timer tmRefreshCharts;
        private Infragistics.Win.UltraWinChart.UltraChart ucChart1;
        private Infragistics.Win.UltraWinEditors.UltraPictureBox screensaverImage;
        /// <summary>
        /// Number of clones bound on the last refresh, from 0 to 9.
        /// </summary>
        private int  m_visibleCharts = 0;

        #region Constructor and dispose


        /// <summary>
        /// The timer is enabled inside InitializeComponent, so the first refresh comes one 5000 ms
        /// interval later; until then every chart and the image are hidden and the screen is plain
        /// white.
        /// </summary>
        public ScreenSaverForm(int scrn)
        {
            InitializeComponent();
            ScreenNumber = scrn;

            // Clone the charts display on the main form.
            StringWriter swSaveData = new StringWriter();
            // Serializing the template's preset lets each clone inherit its axes, colors, title
            // font and tooltips without repeating the designer settings.
            ucChart1.SavePreset(swSaveData);
            // The template is never shown; only the clones display data.
            ucChart1.Visible = false;
            for (int i=0; i < 9; i++)
            {
                ucCharts[i] = new Infragistics.Win.UltraWinChart.UltraChart();
                // A fresh StringReader is needed for each clone because a reader is consumed once
                // LoadPreset has read it.
                StringReader srSaveData = new StringReader(swSaveData.ToString());
                ucCharts[i].LoadPreset(srSaveData, true);
                // Wiring KeyUp on each clone lets a key pressed while a chart has focus also close
                // the form, since chart key events do not reach the form's KeyDown.
                ucCharts[i].KeyUp += new System.Windows.Forms.KeyEventHandler(this.ucChart_KeyUp);
                // Clones start with default location and size; AutoArrangeCharts sets both on each
                // refresh.
                this.Controls.Add(ucCharts[i]);
                ucCharts[i].Visible = false;
            }   
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }
        #endregion

        #region Form events
        private void ScreenSaverForm_Load(object sender, System.EventArgs e)
        {
            // With FormBorderStyle None, the client area becomes the full monitor, which is the
            // area AutoArrangeCharts divides.
            this.Bounds = Screen.AllScreens[ScreenNumber].Bounds;            
            TopMost = true;            
        }
        #endregion
       
        #region Screen Saver Functions
        private void CloseScreenSaver()
        {
            Close();            
        }

        #endregion
        #region User input events
        private void OnMouseEvent(object sender, MouseEventArgs e)
        {
        }

        

        private void ScreenSaverForm_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            CloseScreenSaver();
        }
        #endregion
        #region Component Designer generated code 
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect1 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.UltraChart.Resources.Appearance.GradientEffect gradientEffect2 = new Infragistics.UltraChart.Resources.Appearance.GradientEffect();
            Infragistics.UltraChart.Resources.Appearance.PieChartAppearance pieChartAppearance1 = new Infragistics.UltraChart.Resources.Appearance.PieChartAppearance();
            Infragistics.UltraChart.Resources.Appearance.View3DAppearance view3DAppearance1 = new Infragistics.UltraChart.Resources.Appearance.View3DAppearance();
            this.tmRefreshCharts = new System.Windows.Forms.Timer(this.components);
            this.ucChart1 = new Infragistics.Win.UltraWinChart.UltraChart();
            this.screensaverImage = new Infragistics.Win.UltraWinEditors.UltraPictureBox();
            ((System.ComponentModel.ISupportInitialize)(this.ucChart1)).BeginInit();
            this.SuspendLayout();
            // 
            // tmRefreshCharts
            // 
            this.tmRefreshCharts.Enabled = true;
            this.tmRefreshCharts.Interval = 5000;
            this.tmRefreshCharts.Tick += new System.EventHandler(this.tmRefreshCharts_Tick);
            // 
            // ucChart1
            // 
            this.ucChart1.ChartType = Infragistics.UltraChart.Shared.Styles.ChartType.HorizontalBarChart;
            this.ucChart1.Axis.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(248)))), ((int)(((byte)(220)))));
            this.ucChart1.Axis.X.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.X.Labels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.X.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.X.Labels.ItemFormatString = "<ITEM_LABEL>";
            this.ucChart1.Axis.X.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.X.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.X.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.X.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.X.Labels.SeriesLabels.FormatString = "";
            this.ucChart1.Axis.X.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.X.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.X.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.X.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.X.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.X.LineThickness = 1;
            this.ucChart1.Axis.X.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.X.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.X.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.X.MajorGridLines.Visible = true;
            this.ucChart1.Axis.X.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.X.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.X.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.X.MinorGridLines.Visible = false;
            this.ucChart1.Axis.X.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.X.Visible = false;
            this.ucChart1.Axis.X2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.X2.Labels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.X2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.X2.Labels.ItemFormatString = "";
            this.ucChart1.Axis.X2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.X2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.X2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.X2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.X2.Labels.SeriesLabels.FormatString = "";
            this.ucChart1.Axis.X2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.X2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.X2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.X2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.X2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.X2.Labels.Visible = false;
            this.ucChart1.Axis.X2.LineThickness = 1;
            this.ucChart1.Axis.X2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.X2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.X2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.X2.MajorGridLines.Visible = true;
            this.ucChart1.Axis.X2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.X2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.X2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.X2.MinorGridLines.Visible = false;
            this.ucChart1.Axis.X2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.X2.Visible = false;
            this.ucChart1.Axis.Y.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Y.Labels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.Y.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.Y.Labels.ItemFormatString = "<DATA_VALUE:00.##>";
            this.ucChart1.Axis.Y.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Y.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Y.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Y.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.Y.Labels.SeriesLabels.FormatString = "";
            this.ucChart1.Axis.Y.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.Y.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Y.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Y.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Y.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Y.LineThickness = 1;
            this.ucChart1.Axis.Y.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Y.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.Y.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Y.MajorGridLines.Visible = true;
            this.ucChart1.Axis.Y.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Y.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.Y.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Y.MinorGridLines.Visible = false;
            this.ucChart1.Axis.Y.TickmarkInterval = 10;
            this.ucChart1.Axis.Y.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.Y.Visible = false;
            this.ucChart1.Axis.Y2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Y2.Labels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.Y2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.Y2.Labels.ItemFormatString = "";
            this.ucChart1.Axis.Y2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Y2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.FormatString = "";
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Y2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Y2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Y2.Labels.Visible = false;
            this.ucChart1.Axis.Y2.LineThickness = 1;
            this.ucChart1.Axis.Y2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Y2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.Y2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Y2.MajorGridLines.Visible = true;
            this.ucChart1.Axis.Y2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Y2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.Y2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Y2.MinorGridLines.Visible = false;
            this.ucChart1.Axis.Y2.TickmarkInterval = 10;
            this.ucChart1.Axis.Y2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.Y2.Visible = false;
            this.ucChart1.Axis.Z.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Z.Labels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.Z.Labels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.Z.Labels.ItemFormatString = "";
            this.ucChart1.Axis.Z.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Z.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Z.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Z.Labels.SeriesLabels.FontColor = System.Drawing.Color.DimGray;
            this.ucChart1.Axis.Z.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Far;
            this.ucChart1.Axis.Z.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Z.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Z.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Z.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Z.Labels.Visible = false;
            this.ucChart1.Axis.Z.LineThickness = 1;
            this.ucChart1.Axis.Z.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Z.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.Z.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Z.MajorGridLines.Visible = true;
            this.ucChart1.Axis.Z.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Z.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.Z.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Z.MinorGridLines.Visible = false;
            this.ucChart1.Axis.Z.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.Z.Visible = false;
            this.ucChart1.Axis.Z2.Labels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Z2.Labels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.Z2.Labels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.Z2.Labels.ItemFormatString = "";
            this.ucChart1.Axis.Z2.Labels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Z2.Labels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.Font = new System.Drawing.Font("Verdana", 7F);
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.FontColor = System.Drawing.Color.Gray;
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.FormatString = "";
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.HorizontalAlign = System.Drawing.StringAlignment.Near;
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.Layout.Behavior = Infragistics.UltraChart.Shared.Styles.AxisLabelLayoutBehaviors.Auto;
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.Orientation = Infragistics.UltraChart.Shared.Styles.TextOrientation.Horizontal;
            this.ucChart1.Axis.Z2.Labels.SeriesLabels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Z2.Labels.VerticalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.Axis.Z2.Labels.Visible = false;
            this.ucChart1.Axis.Z2.LineThickness = 1;
            this.ucChart1.Axis.Z2.MajorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Z2.MajorGridLines.Color = System.Drawing.Color.Gainsboro;
            this.ucChart1.Axis.Z2.MajorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Z2.MajorGridLines.Visible = true;
            this.ucChart1.Axis.Z2.MinorGridLines.AlphaLevel = ((byte)(255));
            this.ucChart1.Axis.Z2.MinorGridLines.Color = System.Drawing.Color.LightGray;
            this.ucChart1.Axis.Z2.MinorGridLines.DrawStyle = Infragistics.UltraChart.Shared.Styles.LineDrawStyle.DashDotDot;
            this.ucChart1.Axis.Z2.MinorGridLines.Visible = false;
            this.ucChart1.Axis.Z2.TickmarkStyle = Infragistics.UltraChart.Shared.Styles.AxisTickStyle.Smart;
            this.ucChart1.Axis.Z2.Visible = false;
            this.ucChart1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center;
            this.ucChart1.ColorModel.AlphaLevel = ((byte)(255));
            this.ucChart1.ColorModel.ColorBegin = System.Drawing.Color.Pink;
            this.ucChart1.ColorModel.ColorEnd = System.Drawing.Color.DarkRed;
            this.ucChart1.ColorModel.ModelStyle = Infragistics.UltraChart.Shared.Styles.ColorModels.CustomRandom;
            this.ucChart1.Effects.Effects.Add(gradientEffect1);
            this.ucChart1.Effects.Effects.Add(gradientEffect2);
            this.ucChart1.Legend.Location = Infragistics.UltraChart.Shared.Styles.LegendLocation.Bottom;
            this.ucChart1.Location = new System.Drawing.Point(3, 12);
            this.ucChart1.Name = "ucChart1";
            pieChartAppearance1.BreakAllSlices = true;
            this.ucChart1.PieChart3D = pieChartAppearance1;
            this.ucChart1.Size = new System.Drawing.Size(265, 234);
            this.ucChart1.TabIndex = 8;
            this.ucChart1.TitleTop.Font = new System.Drawing.Font("Microsoft Sans Serif", 12F, System.Drawing.FontStyle.Bold);
            this.ucChart1.TitleTop.HorizontalAlign = System.Drawing.StringAlignment.Center;
            this.ucChart1.TitleTop.Text = "Top 5 File Readers";
            this.ucChart1.Tooltips.FormatString = "<ITEM_LABEL> :  <DATA_VALUE: ###,###,###>";
            this.ucChart1.Tooltips.HighlightDataPoint = false;
            this.ucChart1.Tooltips.HighlightFillColor = System.Drawing.Color.DimGray;
            this.ucChart1.Tooltips.HighlightOutlineColor = System.Drawing.Color.DarkGray;
            this.ucChart1.Tooltips.TooltipControl = null;
            view3DAppearance1.Scale = 90F;
            view3DAppearance1.XRotation = 50F;
            this.ucChart1.Transform3D = view3DAppearance1;
            this.ucChart1.KeyUp += new System.Windows.Forms.KeyEventHandler(this.ucChart_KeyUp);
            // 
            // screensaverImage
            // 
            this.screensaverImage.BorderShadowColor = System.Drawing.Color.Empty;
            this.screensaverImage.DefaultImage = global::ScreenSaver.Properties.Resources.swoosh;
            this.screensaverImage.Location = new System.Drawing.Point(274, 12);
            this.screensaverImage.Name = "screensaverImage";
            this.screensaverImage.Size = new System.Drawing.Size(64, 223);
            this.screensaverImage.TabIndex = 10;
            this.screensaverImage.Visible = false;
            // 
            // ScreenSaverForm
            // 
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(364, 261);
            this.Controls.Add(this.ucChart1);
            this.Controls.Add(this.screensaverImage);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
            this.Name = "ScreenSaverForm";
            this.Text = "ScreenSaver";
            this.Load += new System.EventHandler(this.ScreenSaverForm_Load);
            this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.OnMouseEvent);
            this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.OnMouseEvent);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ScreenSaverForm_KeyDown);
            ((System.ComponentModel.ISupportInitialize)(this.ucChart1)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
        #region Main screen management
        /// <summary>
        /// Only the attach and read are guarded; a non-numeric first line makes Convert.ToInt32
        /// throw out of this method into the timer tick.
        /// </summary>
        private void LoadSummariesAndAlerts()
        {
            // Open the mapping file.
            FileMapping fmSummaries = new FileMapping();
            try
            {
                // The mapping is opened with a size of 1024 * 1024 = 1,048,576 bytes.
                fmSummaries.Attach("Global\\LocalSummaries", (uint)1024 * 1024);
                m_alertString = fmSummaries.ReadEntireFile();
                // Detach runs only when the read succeeded, because a throw jumps straight to the
                // catch.
                fmSummaries.Detach();
            }
            catch (System.Exception)
            {
                m_alertString = "";
            }

            // If there isn't any data, then do nothing.
            if (m_alertString.Length > 0)
            {
                string[] stringItems = m_alertString.Split(Convert.ToChar(10));
                // get the number of summaries.
                int currentItem = Convert.ToInt32(stringItems[0]) + 1;

                m_allSummaries = new List<SummaryResults>();
                m_alerts = new List<SummaryResults>();

                // The loop ends only when the SummaryResults constructor, which advances
                // currentItem by ref, has moved it to or past the last line.
                while (currentItem < stringItems.Length)
                {
                    SummaryResults aSummaryResult = null;
                    try
                    {
                        aSummaryResult = new SummaryResults(stringItems, ref currentItem);
                    }
                    catch (System.Exception)
                    {
                        // A record that fails to parse is dropped, and parsing resumes from
                        // wherever the constructor left currentItem.
                        continue;
                    }
                    m_allSummaries.Add(aSummaryResult);
                    if (aSummaryResult.m_summaryType == 2)
                    {
                        m_alerts.Add(aSummaryResult);
                    }
                }
            }
        }

        /// <summary>
        /// Places the first noVisibleCharts clones in fixed patterns with integer division and
        /// gives every clone the same size. On a 1920x1080 client area with 5 charts, each chart is
        /// 640x360 at (0,0), (1280,0), (640,360), (0,720) and (1280,720), an X shape. Seven charts
        /// fill the top and bottom rows plus the center, and eight ring an empty center.
        /// </summary>
        private void AutoArrangeCharts(int noVisibleCharts)
        {
            // First find the size of the screen
            int x, y;
            Size chartSize;
            int counter;
            Size ClientSize = this.ClientSize;


            x = ClientSize.Width ;
            y = ClientSize.Height;
            // For a count of 0 or anything above 9 no case matches, so no location changes and
            // every chart shrinks to 20x20.
            chartSize = new Size(20, 20);
            counter = 0;
            if (noVisibleCharts == 0)
            {
                screensaverImage.Visible = true;
                screensaverImage.Width = screensaverImage.DefaultImage.Width;
                screensaverImage.Height = screensaverImage.DefaultImage.Height;
                // The image is centered by its DefaultImage size; for a 200x100 image on 1920x1080
                // it lands at (860, 490).
                int left = (x - screensaverImage.Width) / 2;
                int top = (y - screensaverImage.Height) / 2;
                screensaverImage.Location = new Point(left, top);
            }
            else
            {
                screensaverImage.Visible = false;
            }

            switch (noVisibleCharts)
            {
                case 1:
                    chartSize = new Size( x, y );
                    ucCharts[counter].Location = new Point(0, 0);
                    break;
                case 2:
                    chartSize = new Size( x, y / 2);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(0, y/2);
                    break;
                case 3:
                    chartSize = new Size( x , y / 3);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(0, y / 3);
                    ucCharts[counter++].Location = new Point(0, y*2/ 3);
                    break;
                case 4:
                    chartSize = new Size(x / 2, y / 2);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(x / 2, 0);
                    ucCharts[counter++].Location = new Point(0, y / 2);
                    ucCharts[counter++].Location = new Point(x / 2, y / 2);
                    break;
                case 5:
                    chartSize = new Size(x / 3, y / 3);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point((x/3)*2, 0);
                    ucCharts[counter++].Location = new Point(x / 3, y / 3);
                    ucCharts[counter++].Location = new Point(0, (y/3)*2);
                    ucCharts[counter++].Location = new Point((x/3)*2, (y/3)*2);
                    break;
                case 6:
                    chartSize = new Size(x / 3, y / 2);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(x / 3, 0);
                    ucCharts[counter++].Location = new Point((x/3)*2 , 0);
                    ucCharts[counter++].Location = new Point(0, y/2);
                    ucCharts[counter++].Location = new Point(x / 3, y/2);
                    ucCharts[counter++].Location = new Point((x/3)*2, y /2);
                    break;
                case 7:
                    chartSize = new Size(x / 3, y / 3);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(x / 3, 0);
                    ucCharts[counter++].Location = new Point((x/3)*2 , 0);
                    ucCharts[counter++].Location = new Point(x / 3, y/3);
                    ucCharts[counter++].Location = new Point(0, (y/3)*2);
                    ucCharts[counter++].Location = new Point(x / 3, (y/3)*2);
                    ucCharts[counter++].Location = new Point((x/3)*2, (y/3)*2);
                    break;
                case 8:
                    chartSize = new Size(x / 3, y / 3);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(x / 3, 0);
                    ucCharts[counter++].Location = new Point((x/3)*2 , 0);
                    ucCharts[counter++].Location = new Point(0, y/3);
                    ucCharts[counter++].Location = new Point((x/3)*2, y /3);
                    ucCharts[counter++].Location = new Point(0, (y/3)*2);
                    ucCharts[counter++].Location = new Point(x / 3, (y/3)*2);
                    ucCharts[counter++].Location = new Point((x/3)*2, (y/3)*2);
                    break;
                case 9:
                    chartSize = new Size(x / 3, y / 3);
                    ucCharts[counter++].Location = new Point(0, 0);
                    ucCharts[counter++].Location = new Point(x / 3, 0);
                    ucCharts[counter++].Location = new Point((x/3)*2, 0);
                    ucCharts[counter++].Location = new Point(0, y /3);
                    ucCharts[counter++].Location = new Point(x / 3, y /3);
                    ucCharts[counter++].Location = new Point((x/3)*2, y/3);
                    ucCharts[counter++].Location = new Point(0, (y/3)*2);
                    ucCharts[counter++].Location = new Point(x / 3, (y/3)*2);
                    ucCharts[counter++].Location = new Point((x/3)*2, (y/3)*2);
                    break;
                default:
                    break;
            }
            foreach(UltraChart g in ucCharts)
            {
                g.Size = chartSize;
            }
        }

        /// <summary>
        /// Rebinds the charts from a new read on each call, so a chart's title and data follow
        /// whichever alert now holds its slot.
        /// </summary>
        private void SetupScreenControls()
        {
            // Get the saved summaries.
            LoadSummariesAndAlerts();

            // Update the charts.
            int i = 0;
            if (m_alerts != null)
            {
                if (m_alerts.Count > 0)
                {
                    foreach (SummaryResults r in m_alerts)
                    {
                        // Alerts beyond the ninth are never shown, because only nine clones exist.
                        if (i == 9)
                        {
                            break;
                        }
                        ucCharts[i].TitleTop.Text = r.m_alertName;
                        ucCharts[i].DataSource = r.m_data;
                        ucCharts[i].DataBind();
                        ucCharts[i].Visible = true;
                        i++;
                    }
                }
            }
            // The count is taken before i is reused to hide the unused clones.
            m_visibleCharts = i;
            for (; i < 9; i++)
            {
                ucCharts[i].Visible = false;
            }
            // Layout runs after visibility is set, so a count of 0 shows the image while all nine
            // charts stay hidden.
            AutoArrangeCharts(m_visibleCharts);
        }
        #endregion

        /// <summary>
        /// A Windows Forms timer ticks on the UI thread, so the mapping read and the rebinding both
        /// run there.
        /// </summary>
        private void tmRefreshCharts_Tick(object sender, EventArgs e)
        {
            SetupScreenControls();
        }

        private void ucChart_KeyUp(object sender, KeyEventArgs e)
        {
            CloseScreenSaver();
        }

    }
}
