// Stand-in for Microsoft.Reporting.WinForms.ReportDataSource and ReportDataSourceCollection (Microsoft
// ReportViewer, not served): the data handed to a report under the name of one of its data sets.
using System.Collections.ObjectModel;

namespace Microsoft.Reporting.WinForms
{
    public class ReportDataSource
    {
        public ReportDataSource(string name, object value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; set; }

        /// <summary>The data: a System.Data.DataTable.</summary>
        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }
}
