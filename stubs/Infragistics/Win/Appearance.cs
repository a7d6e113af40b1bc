// Stand-in for Infragistics.Win.Appearance and the Infragistics.Win enums it uses (Infragistics is not
// served): the colours of an element. Only the members the product touches.
using System;
using System.Drawing;

namespace Infragistics.Win
{
    public enum DefaultableBoolean
    {
        Default,
        True,
        False,
    }

    public enum GradientStyle
    {
        Default,
        None,
        Vertical,
        Horizontal,
        BackwardDiagonal,
        ForwardDiagonal,
        Elliptical,
        Rectangular,
        Circular,
        VerticalBump,
        HorizontalBump,
    }

    public class Appearance
    {
        public Color BackColor { get; set; }

        public Color BackColor2 { get; set; }

        public GradientStyle BackGradientStyle { get; set; }

        public Color ForeColor { get; set; }
    }
}
