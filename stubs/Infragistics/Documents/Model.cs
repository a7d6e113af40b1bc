// Stand-in for Infragistics.Documents.Report (Infragistics NetAdvantage's report writer, not served):
// the document model the product builds (sections with footers and page numbers, texts, bulleted
// lists, bordered segments with repeated headers, page breaks), which Report.Publish writes as a PDF
// through PDFsharp, or as plain text for FileFormat.TextWithLayout.
using System;
using System.Collections.Generic;
using Infragistics.Documents.Graphics;
using Infragistics.Documents.Report.List;
using Infragistics.Documents.Report.Section;
using Infragistics.Documents.Report.Segment;
using Infragistics.Documents.Report.Text;

namespace Infragistics.Documents.Graphics
{
    [Flags]
    public enum FontStyle
    {
        Regular = 0,
        Bold = 1,
        Italic = 2,
        Underline = 4,
    }

    public class Font
    {
        public Font(string name, float size) : this(name, size, FontStyle.Regular)
        {
        }

        public Font(string name, float size, FontStyle style)
        {
            Name = name;
            Size = size;
            Style = style;
        }

        public string Name { get; private set; }
        public float Size { get; private set; }
        public FontStyle Style { get; private set; }
    }

    public class Brush
    {
        public Brush(System.Drawing.Color color)
        {
            Color = color;
        }

        public System.Drawing.Color Color { get; private set; }
    }

    public static class Brushes
    {
        public static readonly Brush Black = new Brush(System.Drawing.Color.Black);
        public static readonly Brush Blue = new Brush(System.Drawing.Color.Blue);
        public static readonly Brush LightSkyBlue = new Brush(System.Drawing.Color.LightSkyBlue);
    }

    public class Pen
    {
        public Pen(System.Drawing.Color color, float width = 1)
        {
            Color = color;
            Width = width;
        }

        public System.Drawing.Color Color { get; private set; }
        public float Width { get; private set; }
    }

    public static class Pens
    {
        public static readonly Pen Black = new Pen(System.Drawing.Color.Black);
    }
}

namespace Infragistics.Documents.Report
{
    public enum FileFormat
    {
        PDF,
        XPS,
        TextWithLayout,
    }

    public enum BulletType
    {
        None,
        Digit,
        Decimal,
        Bullet,
    }

    /// <summary>A horizontal alignment.</summary>
    public class Alignment
    {
        public static readonly Alignment Left = new Alignment();
        public static readonly Alignment Center = new Alignment();
        public static readonly Alignment Right = new Alignment();
    }

    public class TextAlignment
    {
        public Alignment Horizontal { get; set; } = Alignment.Left;
    }

    /// <summary>A page size in points.</summary>
    public class PageSize
    {
        public PageSize(float width, float height)
        {
            Width = width;
            Height = height;
        }

        public float Width { get; private set; }
        public float Height { get; private set; }
    }

    public static class PageSizes
    {
        public static readonly PageSize Letter = new PageSize(612, 792);
    }

    public class Width
    {
    }

    public class FixedWidth : Width
    {
        public FixedWidth(float value)
        {
            Value = value;
        }

        public float Value { get; private set; }
    }

    public class RelativeWidth : Width
    {
        public RelativeWidth(float value)
        {
            Value = value;
        }

        public float Value { get; private set; }
    }

    public class Height
    {
    }

    public class FixedHeight : Height
    {
        public FixedHeight(float value)
        {
            Value = value;
        }

        public float Value { get; private set; }
    }

    /// <summary>Space on each side of an element, in points.</summary>
    public class Margins
    {
        public float Left { get; set; }
        public float Right { get; set; }
        public float Top { get; set; }
        public float Bottom { get; set; }

        public float All
        {
            set { Left = Right = Top = Bottom = value; }
        }

        public float Horizontal
        {
            set { Left = Right = value; }
        }

        public float Vertical
        {
            set { Top = Bottom = value; }
        }
    }

    public class Paddings : Margins
    {
    }

    public class Borders
    {
        public Borders(Pen pen, int cornerRadius)
        {
            Pen = pen;
            CornerRadius = cornerRadius;
        }

        public Pen Pen { get; private set; }
        /// <summary>
        /// The writer in this stub ignores the corner radius and draws every border and header box
        /// with square corners, unlike Infragistics, which rounds them.
        /// </summary>
        public int CornerRadius { get; private set; }
    }

    public class Background
    {
        public Background(Brush brush)
        {
            Brush = brush;
        }

        public Brush Brush { get; private set; }
    }

    public class ReportInfo
    {
        public string Title { get; set; } = "";
        public string Author { get; set; } = "";
        public string Creator { get; set; } = "";
        public string Copyright { get; set; } = "";
    }

    public class PrintingPreferences
    {
        public Preferences.Printing.PaperSize PaperSize { get; set; }
        public Preferences.Printing.PaperOrientation PaperOrientation { get; set; }
        public bool FitToMargins { get; set; }
    }

    public class ReportPreferences
    {
        public PrintingPreferences Printing { get; } = new PrintingPreferences();
    }

    /// <summary>Something a section, segment or list item holds.</summary>
    public abstract class Element
    {
    }

    /// <summary>Holds the elements added to a section, a segment, a header or a list item.</summary>
    public class ElementContainer
    {
        internal readonly List<Element> Elements = new List<Element>();

        public IText AddText()
        {
            var text = new TextElement();
            Elements.Add(text);
            return text;
        }

        public IList AddList()
        {
            var list = new ListElement();
            Elements.Add(list);
            return list;
        }

        public ISegment AddSegment()
        {
            var segment = new SegmentElement();
            Elements.Add(segment);
            return segment;
        }

        public void AddPageBreak()
        {
            Elements.Add(new PageBreakElement());
        }
    }

    internal class PageBreakElement : Element
    {
    }

    public class Report
    {
        internal readonly List<SectionElement> Sections = new List<SectionElement>();

        public ReportInfo Info { get; } = new ReportInfo();
        public ReportPreferences Preferences { get; } = new ReportPreferences();

        public ISection AddSection()
        {
            var section = new SectionElement();
            Sections.Add(section);
            return section;
        }

        /// <summary>Writes the report to the file: a PDF, or plain text for TextWithLayout.</summary>
        public void Publish(string fileName, FileFormat format)
        {
            switch (format)
            {
                case FileFormat.PDF:
                    ReportWriter.WritePdf(this, fileName);
                    break;
                case FileFormat.TextWithLayout:
                    ReportWriter.WriteText(this, fileName);
                    break;
                // This stub throws NotSupportedException for XPS, as for any format but PDF and
                // TextWithLayout, unlike Infragistics, whose Publish also writes XPS.
                default:
                    throw new NotSupportedException("The report writer writes PDF and text only, not " + format);
            }
        }
    }
}

namespace Infragistics.Documents.Report.Preferences.Printing
{
    public enum PaperSize
    {
        Auto,
        Letter,
        A4,
    }

    public enum PaperOrientation
    {
        Auto,
        Portrait,
        Landscape,
    }
}

namespace Infragistics.Documents.Report.Text
{
    public class Style
    {
        public Style(Font font, Brush brush)
        {
            Font = font;
            Brush = brush;
        }

        public Font Font { get; private set; }
        public Brush Brush { get; private set; }
    }

    public class Hyperlink
    {
        public Hyperlink(string url)
        {
            Url = url;
        }

        public string Url { get; private set; }
    }

    public interface IText
    {
        Width Width { get; set; }
        Style Style { get; set; }
        TextAlignment Alignment { get; }
        Margins Margins { get; }
        void AddContent(string text);
        void AddContent(string text, Style style);
        void AddContent(string text, Style style, Hyperlink hyperlink);
    }

    internal class TextRun
    {
        public string Text;
        public Style Style;
        public Hyperlink Hyperlink;
    }

    internal class TextElement : Element, IText
    {
        public readonly List<TextRun> Runs = new List<TextRun>();

        public Width Width { get; set; }
        public Style Style { get; set; }
        public TextAlignment Alignment { get; } = new TextAlignment();
        public Margins Margins { get; } = new Margins();

        public void AddContent(string text)
        {
            AddContent(text, null, null);
        }

        public void AddContent(string text, Style style)
        {
            AddContent(text, style, null);
        }

        public void AddContent(string text, Style style, Hyperlink hyperlink)
        {
            Runs.Add(new TextRun { Text = text ?? "", Style = style, Hyperlink = hyperlink });
        }

        public string PlainText
        {
            get { return string.Concat(Runs.ConvertAll(r => r.Text)); }
        }
    }
}

namespace Infragistics.Documents.Report.List
{
    public class Bullets
    {
        public BulletType Type { get; set; } = BulletType.Bullet;
        public string Template { get; set; } = "{0}";
        public Text.Style Style { get; set; }
        public float Indent { get; set; } = 20;
        public float OffsetX { get; set; }
    }

    public interface IList
    {
        float Interval { get; set; }
        Margins Margins { get; }
        Paddings Paddings { get; }
        Bullets Bullets { get; }
        IListItem AddItem();
    }

    public interface IListItem
    {
        Text.IText AddText();
        IList AddList();
    }

    internal class ListItemElement : ElementContainer, IListItem
    {
    }

    internal class ListElement : Element, IList
    {
        public readonly List<ListItemElement> Items = new List<ListItemElement>();

        public float Interval { get; set; }
        public Margins Margins { get; } = new Margins();
        public Paddings Paddings { get; } = new Paddings();
        public Bullets Bullets { get; } = new Bullets();

        public IListItem AddItem()
        {
            var item = new ListItemElement();
            Items.Add(item);
            return item;
        }

        /// <summary>The bullet of the item at the index: its number or mark, through the template.</summary>
        public string BulletText(int index)
        {
            switch (Bullets.Type)
            {
                case BulletType.None:
                    return "";
                case BulletType.Bullet:
                    return "\u2022";
                default:
                    return string.Format(Bullets.Template ?? "{0}", index + 1);
            }
        }
    }
}

namespace Infragistics.Documents.Report.Segment
{
    public interface ISegmentHeader
    {
        Height Height { get; set; }
        bool Repeat { get; set; }
        Borders Borders { get; set; }
        Paddings Paddings { get; }
        Margins Margins { get; }
        Background Background { get; set; }
        Text.IText AddText();
    }

    public interface ISegment
    {
        Borders Borders { get; set; }
        Margins Margins { get; }
        Paddings Paddings { get; }
        bool Stretch { get; set; }
        ISegmentHeader AddHeader();
        Text.IText AddText();
        IList AddList();
        ISegment AddSegment();
        void AddPageBreak();
    }

    internal class SegmentHeaderElement : ElementContainer, ISegmentHeader
    {
        public Height Height { get; set; }
        public bool Repeat { get; set; }
        public Borders Borders { get; set; }
        public Paddings Paddings { get; } = new Paddings();
        public Margins Margins { get; } = new Margins();
        public Background Background { get; set; }
    }

    internal class SegmentElement : Element, ISegment
    {
        public readonly ElementContainer Content = new ElementContainer();
        public SegmentHeaderElement Header;

        public Borders Borders { get; set; }
        public Margins Margins { get; } = new Margins();
        public Paddings Paddings { get; } = new Paddings();
        public bool Stretch { get; set; }

        public ISegmentHeader AddHeader()
        {
            Header = new SegmentHeaderElement();
            return Header;
        }

        public Text.IText AddText() { return Content.AddText(); }
        public IList AddList() { return Content.AddList(); }
        public ISegment AddSegment() { return Content.AddSegment(); }
        public void AddPageBreak() { Content.AddPageBreak(); }
    }
}

namespace Infragistics.Documents.Report.Section
{
    public enum PageNumberAlignment
    {
        Left,
        Center,
        Right,
    }

    public class PageNumbering
    {
        public Text.Style Style { get; set; }

        /// <summary>The text of a page number: "[Page #]" is the page, "[TotalPages]" their count.</summary>
        public string Template { get; set; } = "[Page #]";
        public bool Continue { get; set; }
        public bool SkipFirst { get; set; }
        public PageNumberAlignment Alignment { get; set; }
        public float OffsetX { get; set; }
    }

    public interface ISectionFooter
    {
        float Height { get; set; }
        bool Repeat { get; set; }
        Text.IText AddText(float x, float y);
    }

    public interface ISection
    {
        PageSize PageSize { get; set; }
        Margins PageMargins { get; }
        PageNumbering PageNumbering { get; set; }
        ISectionFooter AddFooter();
        Text.IText AddText();
        IList AddList();
        ISegment AddSegment();
    }

    internal class SectionFooterElement : ISectionFooter
    {
        public readonly List<Text.TextElement> Texts = new List<Text.TextElement>();

        public float Height { get; set; }
        public bool Repeat { get; set; }

        public Text.IText AddText(float x, float y)
        {
            var text = new Text.TextElement();
            text.Margins.Left = x;
            text.Margins.Top = y;
            Texts.Add(text);
            return text;
        }
    }

    internal class SectionElement : ElementContainer, ISection
    {
        public SectionFooterElement Footer;

        public PageSize PageSize { get; set; } = PageSizes.Letter;
        public Margins PageMargins { get; } = new Margins();
        public PageNumbering PageNumbering { get; set; }

        public ISectionFooter AddFooter()
        {
            Footer = new SectionFooterElement();
            return Footer;
        }
    }
}

namespace Infragistics.Documents.Report.Table
{
    public interface ITableCell
    {
        Width Width { get; set; }
        Text.IText AddText();
    }

    public interface ITableRow
    {
        ITableCell AddCell();
    }
}
