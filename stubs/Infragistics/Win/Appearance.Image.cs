// Stand-in for the image members of Infragistics.Win.Appearance (Infragistics NetAdvantage, not served).
namespace Infragistics.Win
{
    public partial class Appearance
    {
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
    }
}
