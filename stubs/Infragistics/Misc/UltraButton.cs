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
                if (m_appearance != null)
                    m_appearance.ImageChanged -= AppearanceImageChanged;
                m_appearance = value as Appearance;
                if (m_appearance != null)
                    m_appearance.ImageChanged += AppearanceImageChanged;
                Image = m_appearance?.Image as Image;
            }
        }

        /// <summary>
        /// These four settings are only held: nothing here draws by them, whereas UltraButton draws
        /// by them.
        /// </summary>
        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool ShowFocusRect { get; set; }
        public bool ShowOutline { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
    }
}
