// Stand-in for Microsoft.Reporting.WinForms.LocalReport and ReportDataSource: the report definition
// (an RDLC file) and the data it is shown with.
using System;
using System.Collections.ObjectModel;
using System.IO;

namespace Microsoft.Reporting.WinForms
{
    public class ReportDataSource
    {
        public ReportDataSource()
        {
        }

        public ReportDataSource(string name, object value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; set; }

        /// <summary>The data: a DataTable.</summary>
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }

    public class LocalReport
    {
        private string m_displayName;

        public string ReportPath { get; set; }

        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();

        /// <summary>The name shown for the report: the report file's name unless set.</summary>
        public string DisplayName
        {
            get { return m_displayName ?? (string.IsNullOrEmpty(ReportPath) ? "" : Path.GetFileNameWithoutExtension(ReportPath)); }
            set { m_displayName = value; }
        }
    }
}
