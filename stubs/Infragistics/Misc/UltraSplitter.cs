// Stand-in for Infragistics.Win.Misc.UltraSplitter (Infragistics NetAdvantage, not served): a WinForms
// splitter.
using System.Windows.Forms;

namespace Infragistics.Win.Misc
{
    public class UltraSplitter : Splitter
    {
        public int RestoreExtent { get; set; }
    }
}
