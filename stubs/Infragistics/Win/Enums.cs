// Stand-in for the enums of Infragistics.Win (Infragistics NetAdvantage, not served). Designer files
// cast most of them from integers, so only the members that code names are declared.
namespace Infragistics.Win
{
    public enum DefaultableBoolean { Default, True, False }

    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }

    public enum AutoCompleteMode { }

    public enum GradientAlignment { Default, Element, Client, Container, Form }

    public enum GradientStyle { Default, None, Vertical, Horizontal, VerticalBump, HorizontalBump }

    public enum HeaderStyle { Default, Standard, WindowsXPCommand, XPThemed }

    public enum ImageBackgroundStyle { Default, Centered, Stretched, Tiled }

    public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }

    public enum UIElementBorderStyle { Default, None, Solid, Dotted, Dashed, Inset, Raised }

    public enum UIElementButtonStyle { Default, Button, Button3D, ButtonSoft, Flat, FlatBorderless, Borderless, ToggleButton, Office2007CommandButton, Office2007RibbonButton, VistaButton, WindowsVista, WindowsVistaButton, WindowsVistaToolbarButton }
}
