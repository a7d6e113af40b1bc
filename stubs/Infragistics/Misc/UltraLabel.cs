// Stand-in for Infragistics.Win.Misc.UltraLabel (Infragistics NetAdvantage, not served): a WinForms label
// that takes its appearance's colours.
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public partial class UltraLabel : Label
    {
        private Appearance m_appearance;

        public Appearance Appearance
        {
            get { return m_appearance; }
            set
            {
                m_appearance = value;
                if (value == null)
                    return;
                if (!value.BackColor.IsEmpty)
                    BackColor = value.BackColor;
                if (!value.ForeColor.IsEmpty)
                    ForeColor = value.ForeColor;
            }
        }
    }
}
