// Stand-in for Infragistics.Win.Misc.UltraButton (Infragistics NetAdvantage, not served): a WinForms
// button that shows its appearance's image.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public partial class UltraButton : Button
    {
        private Appearance m_appearance;

        public AppearanceBase Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value as Appearance;
                Image = m_appearance?.Image as Image;
            }
        }

        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }
}
