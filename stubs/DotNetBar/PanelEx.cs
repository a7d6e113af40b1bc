// Stand-in for DevComponents.DotNetBar.PanelEx: a panel painted with its style's gradient and border.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class PanelEx : Panel
    {
        public PanelEx()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public Color CanvasColor { get; set; } = SystemColors.Control;

        public ItemStyle Style { get; } = new ItemStyle();

        /// <summary>
        /// Paints only the gradient and border; the real PanelEx also draws its Text with
        /// Style.ForeColor and Alignment.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            if (Width <= 0 || Height <= 0)
                return;
            Color back1 = Style.BackColor1.Resolve(CanvasColor);
            Color back2 = Style.BackColor2.Resolve(back1);
            using (var brush = new LinearGradientBrush(ClientRectangle, back1, back2, Style.GradientAngle))
                e.Graphics.FillRectangle(brush, ClientRectangle);
            using (var pen = new Pen(Style.BorderColor.Resolve(SystemColors.ControlDark)))
                e.Graphics.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);
        }
    }
}
