// Stand-in for the DevComponents DotNetBar style types that the Wizard and PanelEx designers set:
// the values are kept and the header, footer and panel colours are drawn from them.
using System;
using System.ComponentModel;
using System.Drawing;

namespace DevComponents.DotNetBar
{
    public enum eStyleBorderType
    {
        None,
        Solid,
        Dash,
        Dot,
        DashDot,
        DashDotDot,
        Double,
        Etched,
        Raised,
    }

    public enum eStyleTextAlignment
    {
        Near,
        Center,
        Far,
    }

    public enum eColorSchemePart
    {
        None,
        BarBackground,
        BarBackground2,
        BarDockedBorder,
        BarText,
        ItemText,
        PanelBackground,
        PanelBackground2,
        PanelBorder,
        PanelText,
    }

    public enum eWizardButtonState
    {
        Auto,
        Default = Auto,
        True,
        False,
    }

    /// <summary>The look of a wizard's header or footer.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class ElementStyle
    {
        public Color BackColor { get; set; } = SystemColors.Control;
        public int BackColorGradientAngle { get; set; }
        public Color BorderColor { get; set; } = SystemColors.ControlDark;
        public Color BorderTopColor { get; set; } = SystemColors.ControlDark;
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eColorSchemePart TextColorSchemePart { get; set; }
    }

    /// <summary>A colour given directly or as a part of the colour scheme.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class ItemStyleColor
    {
        public Color Color { get; set; } = Color.Empty;
        public eColorSchemePart ColorSchemePart { get; set; }

        /// <summary>The colour to draw with: the one given, else the scheme part's system colour.</summary>
        public Color Resolve(Color fallback)
        {
            if (!Color.IsEmpty)
                return Color;
            switch (ColorSchemePart)
            {
                case eColorSchemePart.BarBackground:
                case eColorSchemePart.PanelBackground:
                    return SystemColors.Control;
                case eColorSchemePart.BarBackground2:
                case eColorSchemePart.PanelBackground2:
                    return SystemColors.ControlLight;
                case eColorSchemePart.BarDockedBorder:
                case eColorSchemePart.PanelBorder:
                    return SystemColors.ControlDark;
                case eColorSchemePart.BarText:
                case eColorSchemePart.ItemText:
                case eColorSchemePart.PanelText:
                    return SystemColors.ControlText;
                default:
                    return fallback;
            }
        }
    }

    /// <summary>The look of a PanelEx.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class ItemStyle
    {
        public StringAlignment Alignment { get; set; }
        public ItemStyleColor BackColor1 { get; } = new ItemStyleColor();
        public ItemStyleColor BackColor2 { get; } = new ItemStyleColor();
        public ItemStyleColor BorderColor { get; } = new ItemStyleColor();
        public ItemStyleColor ForeColor { get; } = new ItemStyleColor();
        public int GradientAngle { get; set; }
    }
}
