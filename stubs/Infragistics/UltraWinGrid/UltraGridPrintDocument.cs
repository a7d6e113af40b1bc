// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridPrintDocument (Infragistics NetAdvantage, not
// served): prints the grid's shown columns and root rows as a table, the columns sized as on screen
// and shrunk to the page width, as many rows on a page as fit.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridPrintDocument : PrintDocument
    {
        private List<DataGridViewColumn> m_columns;
        private List<object[]> m_rows;
        private int m_nextRow;

        public UltraGridPrintDocument(IContainer container = null)
        {
            container?.Add(this);
        }

        public UltraGrid Grid { get; set; }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            base.OnBeginPrint(e);
            if (!Grid.OnInitializePrint())
            {
                e.Cancel = true;
                return;
            }
            m_columns = Grid.ShownColumns(true);
            m_rows = Grid.RowValues(m_columns, true);
            m_nextRow = 0;
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            Rectangle bounds = e.MarginBounds;
            float totalWidth = Math.Max(1, m_columns.Sum(c => c.Width));
            float scale = Math.Min(1f, bounds.Width / totalWidth);
            using (var font = new Font(FontFamily.GenericSansSerif, 8f))
            using (var bold = new Font(font, FontStyle.Bold))
            {
                float lineHeight = font.GetHeight(e.Graphics) + 2;
                float y = bounds.Top;
                DrawLine(e.Graphics, bold, bounds.Left, y, scale, m_columns.Select(c => (object)c.HeaderText).ToArray());
                y += lineHeight;
                e.Graphics.DrawLine(Pens.Black, bounds.Left, y - 1, bounds.Right, y - 1);
                while (m_nextRow < m_rows.Count && y + lineHeight <= bounds.Bottom)
                {
                    DrawLine(e.Graphics, font, bounds.Left, y, scale, m_rows[m_nextRow]);
                    y += lineHeight;
                    m_nextRow++;
                }
            }
            e.HasMorePages = m_nextRow < m_rows.Count;
        }

        private void DrawLine(Graphics g, Font font, float x, float y, float scale, object[] values)
        {
            for (int c = 0; c < m_columns.Count; c++)
            {
                float width = m_columns[c].Width * scale;
                // Mono's printer graphics draw no text into a layout rectangle, so the text is cut to the cell here.
                string text = Convert.ToString(values[c]);
                while (text.Length > 1 && g.MeasureString(text, font).Width > width - 2)
                    text = text.Substring(0, text.Length - 2) + "…";
                g.DrawString(text, font, Brushes.Black, x, y);
                x += width;
            }
        }
    }
}
