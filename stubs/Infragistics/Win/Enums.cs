// Stand-in for the enums of Infragistics.Win (Infragistics NetAdvantage, not served). Designer files
// cast most of them from integers, so only the members that code names are declared.
namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }

    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }

    public enum AutoCompleteMode { Default, None }

    public enum GradientAlignment { Default, Element }

    public enum GradientStyle { Default, None, HorizontalBump, Horizontal, Vertical, Elliptical, VerticalBump, ForwardDiagonal, BackwardDiagonal, VerticalBumpy, GlassTop }

    public enum HeaderStyle { Default, WindowsVista, WindowsXPCommand, Standard }

    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled }

    public enum TextTrimming { Default, None, EllipsisCharacter }

    public enum UIElementBorderStyle { Default, None, Solid, Dotted, InsetSoft, Rounded4 }

    public enum UIElementButtonStyle { Default, Borderless, Button, Button3D, FlatBorderless, WindowsVistaButton, ButtonSoft, Flat, ToggleButton, Office2007CommandButton, Office2007RibbonButton, VistaButton, WindowsVista, WindowsVistaToolbarButton, Office2003Button, Office2007GlassButton, OfficeXPButton, VisualStudio2005ToolbarButton, WindowsXPButton, WindowsXPCommandButton }
}
