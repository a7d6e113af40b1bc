// Stand-in for Infragistics.Win.UltraWinScrollBar.ScrollBarLook (Infragistics NetAdvantage, not
// served): the look of a grid's scroll bars, held as set.
namespace Infragistics.Win.UltraWinScrollBar
{
    public class ScrollBarLook
    {
        public Appearance Appearance { get; set; }
        public Appearance AppearanceHorizontal { get; set; }
        public Appearance AppearanceVertical { get; set; }
        public Appearance TrackAppearanceHorizontal { get; set; }
        public Appearance TrackAppearanceVertical { get; set; }
    }
}
