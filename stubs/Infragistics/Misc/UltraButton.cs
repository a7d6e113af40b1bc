// Stand-in for Infragistics.Win.Misc.UltraButton (Infragistics NetAdvantage, not served): a WinForms
// button that shows its appearance's image.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraButton : Button
    {
        private Appearance m_appearance;

        public Appearance Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value;
                Image = value?.Image as Image;
            }
        }

        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }
}
