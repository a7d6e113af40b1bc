// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridPrintDocument: prints the grid's visible columns
// as a table, its header then a line a row, as many pages as it takes.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridPrintDocument : PrintDocument
    {
        private int m_nextRow;

        public UltraGridPrintDocument(IContainer container)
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
            DataGridViewColumn[] columns = Grid.View.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToArray();
            Rectangle area = e.MarginBounds;
            float width = (float)area.Width / Math.Max(1, columns.Length);
            float lineHeight = Grid.Font.GetHeight(e.Graphics) + 2;
            float y = area.Top;

            for (int i = 0; i < columns.Length; i++)
                e.Graphics.DrawString(columns[i].HeaderText, new Font(Grid.Font, FontStyle.Bold), Brushes.Black, new RectangleF(area.Left + i * width, y, width, lineHeight));
            y += lineHeight;

            while (m_nextRow < Grid.RowCount && y + lineHeight <= area.Bottom)
            {
                for (int i = 0; i < columns.Length; i++)
                {
                    string text = Convert.ToString(Grid.View.Rows[m_nextRow].Cells[columns[i].Index].FormattedValue);
                    e.Graphics.DrawString(text, Grid.Font, Brushes.Black, new RectangleF(area.Left + i * width, y, width, lineHeight));
                }
                y += lineHeight;
                m_nextRow++;
            }
            e.HasMorePages = m_nextRow < Grid.RowCount;
        }
    }
}
