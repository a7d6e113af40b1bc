/*
 * A fixed-size form for entering a file or folder filter in a combo box and choosing to include or
 * exclude matching files. Only the info icon's hover handler acts, showing a styled tip; the
 * click, browse and combo handlers have empty bodies.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Misc;
using Infragistics.Win.UltraWinToolTip;
using FileSureInterface;
using FileSureCSharp.Generic_Dialogs;
using Infragistics.Win;

namespace FileSureCSharp.Rule_Dialogs
{
    public partial class EditFileFilterDlg : Form
    {
        public EditFileFilterDlg()
        {
            InitializeComponent();
        }

        private void upbInfo_Click(object sender, EventArgs e)
        {
        }

        private void upbInfo_MouseHover(object sender, EventArgs e)
        {
            // The cast assumes the sender is a Control; this handler is wired only to upbInfo.
            Control c = (Control)sender;
            // A fresh tip object is built on every hover.
            UltraToolTipInfo ttl = new UltraToolTipInfo("toolTip", ToolTipImage.Info, "Tip:",
                Infragistics.Win.DefaultableBoolean.True);
            ttl.Appearance.BackColor = Color.White;
            ttl.Appearance.BackColor2 = Color.Cornsilk;
            ttl.Appearance.BackGradientStyle = GradientStyle.HorizontalBump;
            ttl.Appearance.ForeColor = Color.Black;

            uttmTip.AutoPopDelay = 0;
            uttmTip.SetUltraToolTip(c, ttl);
            // The tip is attached to the hovered control, then shown at once.
            uttmTip.ShowToolTip(c);
        }

        private void bnBrowseForFolder_Click(object sender, EventArgs e)
        {
        }

        private void EditCombo_SelectedIndexChanged(object sender, EventArgs e)
        {
        }
    }
}
