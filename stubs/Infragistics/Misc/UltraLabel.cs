// Stand-in for Infragistics.Win.Misc.UltraLabel: a WinForms Label that takes its Appearance's colours.
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraLabel : Label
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
