// Stand-in for Microsoft.Reporting.WinForms.ReportViewer (no build for Mono): shows the rows of its
// local report's first data source in a grid, with the report's name as a caption.
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly Label m_caption;
        private readonly DataGridView m_grid;

        public ReportViewer()
        {
            LocalReport = new LocalReport();
            m_grid = new DataGridView
            {
                Dock = DockStyle.Fill,
                ReadOnly = true,
                AllowUserToAddRows = false,
                AllowUserToDeleteRows = false,
                AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
            };
            m_caption = new Label { Dock = DockStyle.Top, Height = 22, Font = new Font(Font, FontStyle.Bold) };
            Controls.Add(m_grid);
            Controls.Add(m_caption);
        }

        public LocalReport LocalReport { get; private set; }

        /// <summary>The rows shown.</summary>
        public DataGridView Grid
        {
            get { return m_grid; }
        }

        /// <summary>Shows the local report: its display name and the rows of its first data source.</summary>
        public void RefreshReport()
        {
            m_caption.Text = LocalReport.DisplayName;
            m_grid.DataSource = LocalReport.DataSources.Count > 0 ? LocalReport.DataSources[0].Value : null;
        }

        /// <summary>Shows nothing until the next RefreshReport.</summary>
        public void Clear()
        {
            m_caption.Text = "";
            m_grid.DataSource = null;
        }
    }
}
