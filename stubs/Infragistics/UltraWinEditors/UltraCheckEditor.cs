// Stand-in for Infragistics.Win.UltraWinEditors.UltraCheckEditor (Infragistics NetAdvantage, not
// served): a WinForms check box.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public partial class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
