// Stand-in for Infragistics.Win.Misc.UltraLabel (Infragistics NetAdvantage, not served): a WinForms label.
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraLabel : Label
    {
    }
}
