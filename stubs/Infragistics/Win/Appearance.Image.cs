// Stand-in for the image members of Infragistics.Win.Appearance (Infragistics NetAdvantage, not served).
namespace Infragistics.Win
{
    public partial class Appearance
    {
        /// <summary>An index into the owner's image list, or an Image.</summary>
        public object Image { get; set; }
        public HAlign ImageHAlign { get; set; }
        public VAlign ImageVAlign { get; set; }
    }
}
