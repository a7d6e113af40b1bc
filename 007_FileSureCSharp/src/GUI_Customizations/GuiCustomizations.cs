namespace FileSureCSharp.GUI_Customizations
{
    /// <summary>The look customizations of the dialogs: none beyond the WinForms look.</summary>
    internal static class GuiCustomizations
    {
    }
}
