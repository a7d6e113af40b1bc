// Stand-in for Infragistics.Win.Printing (UltraGridPrintDocument and UltraPrintPreviewDialog;
// Infragistics NetAdvantage, not served), built on PrintDocument and PrintPreviewDialog: the document
// prints the grid's rows as a table, page after page, with the column captions at the top of each.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace Infragistics.Win.Printing
{
    public class UltraGridPrintDocument : PrintDocument
    {
        private int m_nextRow;

        public UltraGridPrintDocument()
        {
        }

        public UltraGridPrintDocument(IContainer container) : this()
        {
            container?.Add(this);
        }

        public UltraGrid Grid { get; set; }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            m_nextRow = 0;
            base.OnBeginPrint(e);
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            DataGridView view = Grid?.View;
            var columns = view == null ? new DataGridViewColumn[0] : view.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).ToArray();
            if (columns.Length == 0)
                return;
            Rectangle bounds = e.MarginBounds;
            Font font = view.Font;
            float width = bounds.Width / (float)columns.Length;
            float lineHeight = font.GetHeight(e.Graphics) + 4;
            float y = bounds.Top;
            using (var bold = new Font(font, FontStyle.Bold))
            {
                for (int c = 0; c < columns.Length; c++)
                    e.Graphics.DrawString(columns[c].HeaderText, bold, Brushes.Black, new RectangleF(bounds.Left + c * width, y, width, lineHeight));
            }
            y += lineHeight;
            e.Graphics.DrawLine(Pens.Black, bounds.Left, y - 2, bounds.Right, y - 2);
            for (; m_nextRow < view.RowCount && y + lineHeight <= bounds.Bottom; m_nextRow++, y += lineHeight)
            {
                for (int c = 0; c < columns.Length; c++)
                {
                    DataGridViewCell cell = view.Rows[m_nextRow].Cells[columns[c].Index];
                    e.Graphics.DrawString(Convert.ToString(cell.FormattedValue), font, Brushes.Black, new RectangleF(bounds.Left + c * width, y, width, lineHeight));
                }
            }
            e.HasMorePages = m_nextRow < view.RowCount;
        }
    }

    public class PreviewSettings
    {
        /// <summary>The zoom, 1 being 100 percent.</summary>
        public double Zoom { get; set; } = 1;
    }

    public class UltraPrintPreviewDialog : Component
    {
        public UltraPrintPreviewDialog()
        {
        }

        public UltraPrintPreviewDialog(IContainer container) : this()
        {
            container?.Add(this);
        }

        public PrintDocument Document { get; set; }
        public string Name { get; set; } = "";
        public string Text { get; set; } = "";
        public PreviewSettings PreviewSettings { get; } = new PreviewSettings();

        public DialogResult ShowDialog(IWin32Window owner)
        {
            using (var dialog = new PrintPreviewDialog { Document = Document, Text = Text, Name = Name })
            {
                dialog.PrintPreviewControl.Zoom = PreviewSettings.Zoom;
                return dialog.ShowDialog(owner);
            }
        }

        public DialogResult ShowDialog()
        {
            return ShowDialog(null);
        }
    }
}
