// Stand-in for Infragistics.Win.Printing.UltraPrintPreviewDialog (Infragistics NetAdvantage, not
// served): the WinForms print preview dialog, whose zoom PreviewSettings sets and whose Print button
// prints the document to its printer.
using System.ComponentModel;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.Printing
{
    public class UltraPrintPreviewDialog : PrintPreviewDialog
    {
        public UltraPrintPreviewDialog(IContainer container = null)
        {
            container?.Add(this);
            PreviewSettings = new PreviewSettings(this);
            // Mono's preview (a ToolBar) prints nothing from its Print button, so it prints here; WinForms'
            // own (a ToolStrip) prints itself.
            foreach (ToolBar toolBar in Controls.OfType<ToolBar>())
                toolBar.ButtonClick += (sender, e) =>
                {
                    if (e.Button.ToolTipText != "Print")
                        return;
                    PrintController preview = Document.PrintController;
                    Document.PrintController = new StandardPrintController();
                    Document.Print();
                    Document.PrintController = preview;
                };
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
