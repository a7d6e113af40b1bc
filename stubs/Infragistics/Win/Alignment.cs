// Stand-in for Infragistics.Win.HAlign and VAlign (Infragistics NetAdvantage, not served).
namespace Infragistics.Win
{
    public enum HAlign { Default, Left, Center, Right }

    public enum VAlign { Default, Top, Middle, Bottom }
}
