// Stand-in for Infragistics.Win.IGControls.IGMenuItem (Infragistics NetAdvantage, not served): a
// WinForms menu item.
using System;
using System.Windows.Forms;

namespace Infragistics.Win.IGControls
{
    public class IGMenuItem : MenuItem
    {
        public IGMenuItem(string text, EventHandler onClick) : base(text, onClick)
        {
        }
    }
}
