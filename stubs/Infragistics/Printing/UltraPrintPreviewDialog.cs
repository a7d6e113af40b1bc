// Stand-in for Infragistics.Win.Printing.UltraPrintPreviewDialog (Infragistics NetAdvantage, not
// served): the WinForms print preview dialog, whose zoom PreviewSettings sets.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.Printing
{
    public class UltraPrintPreviewDialog : PrintPreviewDialog
    {
        public UltraPrintPreviewDialog(IContainer container)
        {
            container?.Add(this);
            PreviewSettings = new PreviewSettings(this);
        }

        public PreviewSettings PreviewSettings { get; }
    }

    public class PreviewSettings
    {
        private readonly PrintPreviewDialog m_dialog;

        internal PreviewSettings(PrintPreviewDialog dialog)
        {
            m_dialog = dialog;
        }

        /// <summary>1.0 is 100 %.</summary>
        public double Zoom
        {
            get { return m_dialog.PrintPreviewControl.Zoom; }
            set { m_dialog.PrintPreviewControl.Zoom = value; }
        }
    }
}
