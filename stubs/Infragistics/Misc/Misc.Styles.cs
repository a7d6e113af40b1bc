// Stand-in for the parts of Infragistics.Win.Misc (Infragistics NetAdvantage, not served) that the
// dialog library (007) uses beyond the buttons, labels and group boxes of the other parts: a button's
// image size, a label's border styles and wrapping, a group box's view style.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public partial class UltraButton
    {
        private Size m_imageSize = new Size(16, 16);

        /// <summary>The size the appearance's image is drawn at.</summary>
        public Size ImageSize
        {
            get { return m_imageSize; }
            set
            {
                m_imageSize = value;
                if (Image != null && value.Width > 0 && value.Height > 0)
                    Image = new Bitmap(Image, value);
            }
        }
    }

    public partial class UltraLabel
    {
        public UIElementBorderStyle BorderStyleInner { get; set; }
        public UIElementBorderStyle BorderStyleOuter { get; set; }

        /// <summary>Whether long text wraps onto more lines (a label without AutoSize wraps).</summary>
        public bool WrapText { get; set; } = true;
    }

    public enum GroupBoxViewStyle
    {
        Default,
        Standard,
        Office2003,
        Office2007,
        XP,
        VisualStudio2005,
        OutlookGroup,
    }

    public partial class UltraGroupBox
    {
        public GroupBoxViewStyle ViewStyle { get; set; }
    }
}
