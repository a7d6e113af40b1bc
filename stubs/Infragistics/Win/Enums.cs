// Stand-in for the enums of Infragistics.Win (Infragistics NetAdvantage, not served). Designer files
// cast most of them from integers, so only the members that code names are declared.
namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }

    public enum Alpha { }

    public enum AutoCompleteMode { }

    public enum GradientAlignment { }

    public enum GradientStyle { Default, None, HorizontalBump }

    public enum HeaderStyle { }

    public enum ImageBackgroundStyle { }

    public enum TextTrimming { }

    public enum UIElementBorderStyle { }

    public enum UIElementButtonStyle { }
}
