using System;
using System.Data;
using System.IO;
using Microsoft.Reporting.WinForms;

namespace FileSureCommon
{
    public partial class FileSureJob
    {
        /// <summary>No report is sent when the report has no rows.</summary>
        public bool m_bIgnoreNoData;

        /// <summary>The file and folder records a customized report shows (merged into m_sqlOverRide).</summary>
        public DataFilters m_fileFilters = new DataFilters();
        public DataFilters m_folderFilters = new DataFilters();

        /// <summary>Shows the report in the viewer, filled with the rows.</summary>
        public void RunReportRender(DataTable dt, ReportViewer viewer)
        {
            viewer.LocalReport.ReportPath = m_reportPath;
            viewer.LocalReport.DisplayName = m_reportNameOverRide.Length > 0 ? m_reportNameOverRide : Path.GetFileNameWithoutExtension(m_reportPath);
            viewer.LocalReport.DataSources.Clear();
            viewer.LocalReport.DataSources.Add(new ReportDataSource(DataSetName, dt));
            viewer.RefreshReport();
        }
    }
}
