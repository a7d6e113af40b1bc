// Stand-in for the DevExpress XtraGauges state-indicator gauges the FileSure console (006) shows
// one per managed machine: a GaugeControl that lays its gauges out in a row and paints each as a
// lamp in the colour of its state, with its label under it; hovering asks the control's
// ToolTipController for the gauge's tooltip.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraGauges.Base;
using DevExpress.XtraGauges.Core.Base;
using DevExpress.XtraGauges.Core.Drawing;
using DevExpress.XtraGauges.Core.Model;
using DevExpress.XtraGauges.Win.Base;
using DevExpress.XtraGauges.Win.Gauges.State;

namespace DevExpress.XtraGauges.Base
{
    public interface IGauge
    {
        Rectangle Bounds { get; set; }
        string Name { get; set; }
    }
}

namespace DevExpress.XtraGauges.Core.Base
{
    public struct PointF2D
    {
        public PointF2D(float x, float y)
        {
            X = x;
            Y = y;
        }

        public float X { get; set; }
        public float Y { get; set; }
    }
}

namespace DevExpress.XtraGauges.Core.Drawing
{
    /// <summary>A brush given as "Color:Name".</summary>
    public class SolidBrushObject
    {
        public SolidBrushObject(string description)
        {
            Color = Color.FromName(description.Substring(description.IndexOf(':') + 1).Trim());
        }

        public Color Color { get; }
    }

    public class OpacityShader
    {
        public OpacityShader()
        {
        }

        /// <summary>
        /// The shader data is ignored and Shader is never read when painting, so labels draw fully
        /// opaque, unlike DevExpress, which applies the shader.
        /// </summary>
        public OpacityShader(string shaderData)
        {
        }
    }
}

namespace DevExpress.XtraGauges.Core.Model
{
    public enum StateIndicatorShapeType
    {
        Default,
        Shape2, Shape3, Shape4, Shape15, Shape16, Shape17, Shape18, Shape19, Shape21, Shape22, Shape23,
        Circle3, Circle4, Circle5, Circle9, Circle10, Circle11, Circle34, Circle35, Circle36, Circle37, Circle38,
    }

    public interface IIndicatorState
    {
        string Name { get; set; }
        StateIndicatorShapeType ShapeType { get; set; }
    }

    public class IndicatorState : IIndicatorState
    {
        public string Name { get; set; }
        public StateIndicatorShapeType ShapeType { get; set; }

        /// <summary>The lamp colour of the shape (lime, green, light blue, blue, red), grey for the default shape.</summary>
        public Color Color
        {
            // Each state is painted as a plain filled circle of this colour, unlike DevExpress,
            // which draws the shape's own image. Shapes not listed, Default included, come out
            // grey.
            get
            {
                switch (ShapeType)
                {
                    case StateIndicatorShapeType.Shape15: case StateIndicatorShapeType.Shape4: case StateIndicatorShapeType.Shape23:
                    case StateIndicatorShapeType.Circle34: case StateIndicatorShapeType.Circle5: case StateIndicatorShapeType.Circle11:
                        return Color.Lime;
                    case StateIndicatorShapeType.Shape16: case StateIndicatorShapeType.Shape3: case StateIndicatorShapeType.Shape22:
                    case StateIndicatorShapeType.Circle35: case StateIndicatorShapeType.Circle4: case StateIndicatorShapeType.Circle10:
                        return Color.Green;
                    case StateIndicatorShapeType.Shape17: case StateIndicatorShapeType.Circle36:
                        return Color.LightBlue;
                    case StateIndicatorShapeType.Shape18: case StateIndicatorShapeType.Circle37:
                        return Color.Blue;
                    case StateIndicatorShapeType.Shape19: case StateIndicatorShapeType.Shape2: case StateIndicatorShapeType.Shape21:
                    case StateIndicatorShapeType.Circle38: case StateIndicatorShapeType.Circle3: case StateIndicatorShapeType.Circle9:
                        return Color.Red;
                    default:
                        return Color.Gray;
                }
            }
        }
    }

    public class StateIndicator
    {
        private int m_stateIndex;
        internal Control m_owner;

        public List<IIndicatorState> States { get; } = new List<IIndicatorState>();

        public int StateIndex
        {
            get { return m_stateIndex; }
            set
            {
                m_stateIndex = value;
                m_owner?.Invalidate();
            }
        }

        public IIndicatorState State
        {
            get { return m_stateIndex >= 0 && m_stateIndex < States.Count ? States[m_stateIndex] : null; }
        }
    }
}

namespace DevExpress.XtraGauges.Win.Base
{
    public class StateIndicatorComponent : StateIndicator, ISupportInitialize
    {
        /// <summary>
        /// Center is not read: OnPaint centres the lamp at the top of the gauge whatever it holds,
        /// unlike DevExpress, which places the indicator by it.
        /// </summary>
        public PointF2D Center { get; set; }
        public string Name { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class TextAppearance
    {
        public Font Font { get; set; }
        public SolidBrushObject TextBrush { get; set; }
    }

    public class LabelComponent : ISupportInitialize
    {
        public TextAppearance AppearanceText { get; } = new TextAppearance();
        public string Name { get; set; }
        /// <summary>
        /// Position and ZOrder are not read: the label is always drawn centred under the lamp,
        /// unlike DevExpress.
        /// </summary>
        public PointF2D Position { get; set; }
        public OpacityShader Shader { get; set; }
        public string Text { get; set; }
        public int ZOrder { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}

namespace DevExpress.XtraGauges.Win.Gauges.State
{
    public class StateIndicatorGauge : IGauge, ISupportInitialize
    {
        public Rectangle Bounds { get; set; }
        public string Name { get; set; }
        public List<StateIndicator> Indicators { get; } = new List<StateIndicator>();
        public List<LabelComponent> Labels { get; } = new List<LabelComponent>();

        /// <summary>
        /// This method is empty, as are the other BeginInit and EndInit methods in these gauge
        /// types, so no updates are held back, unlike DevExpress, which uses the pair to batch
        /// changes.
        /// </summary>
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}

namespace DevExpress.XtraGauges.Win
{
    public class GaugeCollection : Collection<IGauge>
    {
        private readonly GaugeControl m_owner;

        internal GaugeCollection(GaugeControl owner)
        {
            m_owner = owner;
        }

        protected override void InsertItem(int index, IGauge item)
        {
            base.InsertItem(index, item);
            m_owner.Invalidate();
        }

        protected override void RemoveItem(int index)
        {
            base.RemoveItem(index);
            m_owner.DoLayout();
        }

        protected override void ClearItems()
        {
            base.ClearItems();
            m_owner.Invalidate();
        }
    }

    public class GaugeControl : Control
    {
        private const int GaugeSize = 155;

        public GaugeControl()
        {
            Gauges = new GaugeCollection(this);
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw, true);
        }

        public GaugeCollection Gauges { get; }

        public Utils.ToolTipController ToolTipController { get; set; }

        /// <summary>Places the gauges side by side, row after row, at the size each was given.</summary>
        public void DoLayout()
        {
            int x = 0, y = 0;
            foreach (IGauge gauge in Gauges)
            {
                if (x > 0 && x + GaugeSize > ClientSize.Width)
                {
                    x = 0;
                    y += GaugeSize;
                }
                gauge.Bounds = new Rectangle(x, y, GaugeSize, GaugeSize);
                x += GaugeSize;
            }
            Invalidate();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            DoLayout();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (IGauge gauge in Gauges)
            {
                var stateGauge = gauge as StateIndicatorGauge;
                if (stateGauge == null)
                    continue;
                Rectangle bounds = stateGauge.Bounds;
                int lamp = bounds.Width * 2 / 3;
                var lampBounds = new Rectangle(bounds.X + (bounds.Width - lamp) / 2, bounds.Y + 6, lamp - 12, lamp - 12);
                foreach (StateIndicator indicator in stateGauge.Indicators)
                {
                    indicator.m_owner = this;
                    Color color = (indicator.State as IndicatorState)?.Color ?? Color.Gray;
                    using (var brush = new SolidBrush(color))
                        e.Graphics.FillEllipse(brush, lampBounds);
                    e.Graphics.DrawEllipse(Pens.DimGray, lampBounds);
                }
                foreach (LabelComponent label in stateGauge.Labels)
                {
                    var textBounds = new Rectangle(bounds.X, lampBounds.Bottom + 4, bounds.Width, bounds.Bottom - lampBounds.Bottom - 4);
                    using (var format = new StringFormat { Alignment = StringAlignment.Center })
                    using (var brush = new SolidBrush(label.AppearanceText.TextBrush?.Color ?? ForeColor))
                        e.Graphics.DrawString(label.Text, label.AppearanceText.Font ?? Font, brush, textBounds, format);
                }
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            ToolTipController?.ShowFor(this, e.Location);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            ToolTipController?.HideHint();
        }
    }
}
