// Infragistics.Excel (Infragistics NetAdvantage, not served) is only imported by the product; the
// grid's exporter writes workbooks itself. The placeholder lets the namespace exist.
namespace Infragistics.Excel
{
    public static class NamespacePlaceholder
    {
    }
}
