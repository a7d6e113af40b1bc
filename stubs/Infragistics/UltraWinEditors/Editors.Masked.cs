// Part of the Infragistics editors stand-in: what the FileSure console's (006) designers set on its
// numeric and masked editors, held as set. An empty numeric editor shows NullText.
namespace Infragistics.Win.UltraWinEditors
{
    public partial class UltraNumericEditor
    {
        /// <summary>Whether spinning past one end goes on from the other.</summary>
        public bool SpinWrap { get; set; }
        public string NullText { get; set; } = "";
        public UltraWinMaskedEdit.MaskMode MaskDisplayMode { get; set; }
    }
}

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum MaskMode
    {
        Raw,
        IncludeLiterals,
        IncludePromptChars,
        IncludeBoth,
    }

    public partial class UltraMaskedEdit
    {
        public UIElementButtonStyle SpinButtonStyle { get; set; }
    }
}
