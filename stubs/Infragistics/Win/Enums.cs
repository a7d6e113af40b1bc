// Stand-in for the enums of Infragistics.Win (Infragistics NetAdvantage, not served). Designer files
// cast most of them from integers, so only the members that code names are declared.
namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }

    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }

    public enum AutoCompleteMode { Default, None }

    public enum GradientAlignment { Default, Element }

    public enum GradientStyle { Default, None, HorizontalBump, Horizontal, Vertical }

    public enum HeaderStyle { Default, WindowsVista }

    public enum ImageBackgroundStyle { Default, Centered, Stretched }

    public enum TextTrimming { }

    public enum UIElementBorderStyle { Default, None, Solid }

    public enum UIElementButtonStyle { Default, Borderless }
}
