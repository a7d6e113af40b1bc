// Stand-in for more enums of Infragistics.Win (Infragistics NetAdvantage, not served): those QuataLix's
// Designer files name.
namespace Infragistics.Win
{
    public enum SpinButtonDisplayStyle { None, OnRight, OnLeft }
}
