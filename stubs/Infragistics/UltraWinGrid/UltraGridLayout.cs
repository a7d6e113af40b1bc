// Stand-in for Infragistics.Win.UltraWinGrid.UltraGridLayout (Infragistics NetAdvantage, not served):
// a grid's DisplayLayout. The bands given to BandsSerializer name, place and size the columns of the
// bound data source's bands with the same key; the other settings are held as set.
using System.Collections.ObjectModel;
using System.Drawing;
using Infragistics.Win.UltraWinScrollBar;

namespace Infragistics.Win.UltraWinGrid
{
    public partial class UltraGridLayout
    {
        public Appearance Appearance { get; set; }
        public AutoFitStyle AutoFitStyle { get; set; }
        public BandsSerializer BandsSerializer { get; } = new BandsSerializer();
        public UIElementBorderStyle BorderStyle { get; set; }
        public Appearance CaptionAppearance { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public AddNewBox AddNewBox { get; } = new AddNewBox();
        public LoadStyle LoadStyle { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public ScrollBarLook ScrollBarLook { get; set; }
        public TabNavigation TabNavigation { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public Image FixedHeaderOffImage { get; set; }
        public Image FixedHeaderOnImage { get; set; }
        public Image FixedRowOffImage { get; set; }
        public Image FixedRowOnImage { get; set; }
        public UltraGridOverride Override { get; } = new UltraGridOverride();

        /// <summary>The layout band for a data band's key, or null.</summary>
        internal UltraGridBand FindBand(string key)
        {
            foreach (UltraGridBand band in BandsSerializer)
                if (band.Key == key)
                    return band;
            return null;
        }
    }

    public class BandsSerializer : Collection<UltraGridBand>
    {
    }

    public partial class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public UIElementBorderStyle ButtonBorderStyle { get; set; }
        public Appearance PromptAppearance { get; set; }
    }

    public class AddNewBox
    {
        public Appearance Appearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public Appearance ButtonAppearance { get; set; }
        public Color ButtonConnectorColor { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
    }
}
