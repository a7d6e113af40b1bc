// Stand-in for the saving and loading of Infragistics.Win.UltraWinGrid.UltraGridLayout (Infragistics
// NetAdvantage, not served): SaveAsXml writes the layout bands' columns (caption, place, width,
// format, hidden; the place, width and hidden state as the grid shows them) and whether the group-by
// box is hidden; LoadFromXml reads them back and the grid shows its columns again.
using System;
using System.IO;
using System.Linq;
using System.Xml;

namespace Infragistics.Win.UltraWinGrid
{
    public enum PropertyCategories { All }

    public partial class GroupByBox
    {
        public bool Hidden { get; set; }
    }

    public partial class UltraGridLayout
    {
        /// <summary>The grid that shows this layout.</summary>
        internal UltraGrid Grid;

        public void SaveAsXml(Stream stream, PropertyCategories categories)
        {
            Grid?.TakeColumnLayout();
            // The XML written here has this stub's own elements and attributes, not the form the
            // Infragistics control writes, so a layout file saved by one can't be loaded by the
            // other.
            using (XmlWriter writer = XmlWriter.Create(stream, new XmlWriterSettings { Indent = true, CloseOutput = false }))
            {
                writer.WriteStartElement("Layout");
                writer.WriteAttributeString("GroupByBoxHidden", XmlConvert.ToString(GroupByBox.Hidden));
                foreach (UltraGridBand band in BandsSerializer)
                {
                    writer.WriteStartElement("Band");
                    writer.WriteAttributeString("Key", band.Key);
                    writer.WriteAttributeString("ParentIndex", XmlConvert.ToString(band.ParentIndex));
                    foreach (UltraGridColumn column in band.Columns)
                    {
                        writer.WriteStartElement("Column");
                        writer.WriteAttributeString("Key", column.Key);
                        if (column.Header.Caption != null)
                            writer.WriteAttributeString("Caption", column.Header.Caption);
                        writer.WriteAttributeString("VisiblePosition", XmlConvert.ToString(column.Header.VisiblePosition));
                        writer.WriteAttributeString("Width", XmlConvert.ToString(column.Width));
                        writer.WriteAttributeString("Hidden", XmlConvert.ToString(column.Hidden));
                        if (column.Format != null)
                            writer.WriteAttributeString("Format", column.Format);
                        writer.WriteEndElement();
                    }
                    writer.WriteEndElement();
                }
                writer.WriteEndElement();
            }
        }

        public void LoadFromXml(Stream stream)
        {
            if (stream.Length == 0)
                return;
            var doc = new XmlDocument();
            doc.Load(stream);
            XmlElement layout = doc.DocumentElement;
            GroupByBox.Hidden = XmlConvert.ToBoolean(layout.GetAttribute("GroupByBoxHidden"));
            foreach (XmlElement bandElement in layout.GetElementsByTagName("Band"))
            {
                string key = bandElement.GetAttribute("Key");
                UltraGridBand band = FindBand(key);
                if (band == null)
                {
                    band = new UltraGridBand(key, XmlConvert.ToInt32(bandElement.GetAttribute("ParentIndex")));
                    BandsSerializer.Add(band);
                }
                foreach (XmlElement columnElement in bandElement.GetElementsByTagName("Column"))
                {
                    string columnKey = columnElement.GetAttribute("Key");
                    UltraGridColumn column = band.Columns[columnKey];
                    if (column == null)
                    {
                        column = new UltraGridColumn(columnKey);
                        band.Columns.AddRange(new object[] { column });
                    }
                    if (columnElement.HasAttribute("Caption"))
                        column.Header.Caption = columnElement.GetAttribute("Caption");
                    column.Header.VisiblePosition = XmlConvert.ToInt32(columnElement.GetAttribute("VisiblePosition"));
                    column.Width = XmlConvert.ToInt32(columnElement.GetAttribute("Width"));
                    column.Hidden = XmlConvert.ToBoolean(columnElement.GetAttribute("Hidden"));
                    if (columnElement.HasAttribute("Format"))
                        column.Format = columnElement.GetAttribute("Format");
                }
            }
            Grid?.ShowColumnLayout();
        }
    }

    public partial class UltraGrid
    {
        /// <summary>Copies the columns' places, widths and hidden state as shown into the layout band.</summary>
        internal void TakeColumnLayout()
        {
            if (m_dataSource == null)
                return;
            UltraGridBand band = DisplayLayout.FindBand(m_dataSource.Band.Key);
            if (band == null)
                return;
            foreach (UltraGridColumn column in band.Columns)
            {
                if (!m_view.Columns.Contains(column.Key))
                    continue;
                var shown = m_view.Columns[column.Key];
                column.Header.VisiblePosition = shown.DisplayIndex - (m_bHasChildren ? 1 : 0);
                column.Width = shown.Width;
                column.Hidden = !shown.Visible;
            }
        }

        /// <summary>Builds the columns again from the layout.</summary>
        internal void ShowColumnLayout()
        {
            m_schema = null;
            ShowData();
        }
    }
}
