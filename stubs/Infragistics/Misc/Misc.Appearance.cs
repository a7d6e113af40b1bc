// Part of the Infragistics.Win.Misc stand-in: what the FileSure console's (006) designers set on its
// buttons and group boxes. The look settings are held as set; a button shows its appearance's image,
// also when the image is changed later.
using System;
using System.Drawing;

namespace Infragistics.Win.Misc
{
    public partial class UltraButton
    {
        public DefaultableBoolean UseHotTracking { get; set; }
        public DefaultableBoolean UseFlatMode { get; set; }
        public bool UseAppStyling { get; set; } = true;

        internal void AppearanceImageChanged(object sender, EventArgs e)
        {
            Image = m_appearance?.Image as Image;
        }
    }

    public partial class UltraGroupBox
    {
        public Appearance Appearance { get; set; }
    }
}
