// Part of the Infragistics.Documents.Report stand-in: lays the report out on pages and writes it,
// as a PDF through PDFsharp (with the fonts this machine has: Arial on Windows, DejaVu Sans
// elsewhere) or as plain text. Texts wrap within their width; a segment draws its border and
// background, and its header again on each page it runs onto when the header repeats; each section
// page gets the section's footer and page number ("[Page #]" of "[TotalPages]").
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using Infragistics.Documents.Report.List;
using Infragistics.Documents.Report.Section;
using Infragistics.Documents.Report.Segment;
using Infragistics.Documents.Report.Text;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace Infragistics.Documents.Report
{
    internal static class ReportWriter
    {
        private static readonly Style s_defaultStyle = new Style(new Graphics.Font("Arial", 10), Graphics.Brushes.Black);

        static ReportWriter()
        {
            if (GlobalFontSettings.FontResolver == null)
                GlobalFontSettings.FontResolver = new SystemFontResolver();
        }

        public static void WritePdf(Report report, string fileName)
        {
            // The first pass counts the pages, so that the second can print "of [TotalPages]".
            int pages = new PdfLayout(report, null).Run();
            var document = new PdfDocument();
            document.Info.Title = report.Info.Title;
            document.Info.Author = report.Info.Author;
            document.Info.Creator = report.Info.Creator;
            new PdfLayout(report, document) { TotalPages = pages }.Run();
            document.Save(fileName);
        }

        public static void WriteText(Report report, string fileName)
        {
            var text = new StringBuilder();
            foreach (SectionElement section in report.Sections)
                WriteText(section.Elements, text, "");
            File.WriteAllText(fileName, text.ToString());
        }

        private static void WriteText(List<Element> elements, StringBuilder text, string indent)
        {
            foreach (Element element in elements)
            {
                if (element is TextElement t)
                {
                    text.Append(indent).AppendLine(t.PlainText);
                }
                else if (element is ListElement list)
                {
                    for (int i = 0; i < list.Items.Count; i++)
                    {
                        string bullet = list.BulletText(i);
                        WriteText(list.Items[i].Elements, text, indent + (bullet.Length > 0 ? bullet + " " : "  "));
                    }
                }
                else if (element is SegmentElement segment)
                {
                    if (segment.Header != null)
                        WriteText(segment.Header.Elements, text, indent);
                    WriteText(segment.Content.Elements, text, indent + "  ");
                }
                else if (element is PageBreakElement)
                {
                    text.AppendLine().Append('\f').AppendLine();
                }
            }
        }

        internal static XFont ToXFont(Style style)
        {
            Graphics.Font font = (style ?? s_defaultStyle).Font;
            XFontStyleEx xstyle = XFontStyleEx.Regular;
            if ((font.Style & Graphics.FontStyle.Bold) != 0)
                xstyle |= XFontStyleEx.Bold;
            if ((font.Style & Graphics.FontStyle.Italic) != 0)
                xstyle |= XFontStyleEx.Italic;
            // Underline is dropped in this stub, which carries only Bold and Italic over to the
            // PDF font, unlike Infragistics, which underlines the text.
            return new XFont(font.Name, font.Size, xstyle);
        }

        internal static XBrush ToXBrush(Style style)
        {
            return new XSolidBrush(XColor.FromArgb((style ?? s_defaultStyle).Brush.Color.ToArgb()));
        }

        internal static XPen ToXPen(Graphics.Pen pen)
        {
            return new XPen(XColor.FromArgb(pen.Color.ToArgb()), pen.Width);
        }

        /// <summary>The text's style, else that of its first run that has one.</summary>
        private static Style StyleOf(TextElement text)
        {
            return text.Style ?? text.Runs.Select(r => r.Style).FirstOrDefault(s => s != null);
        }

        /// <summary>Lays out and (with a document) draws the report; returns how many pages it takes.</summary>
        private class PdfLayout
        {
            private readonly Report m_report;
            private readonly PdfDocument m_document;
            private SectionElement m_section;
            private XGraphics m_graphics;
            private readonly XGraphics m_measure;
            private double m_y;
            private int m_pageCount;
            private readonly List<SegmentElement> m_openSegments = new List<SegmentElement>();

            public int TotalPages;

            public PdfLayout(Report report, PdfDocument document)
            {
                m_report = report;
                m_document = document;
                m_measure = XGraphics.CreateMeasureContext(new XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards);
            }

            private double PageHeight { get { return m_section.PageSize.Height; } }
            private double Bottom { get { return PageHeight - m_section.PageMargins.Bottom - (m_section.Footer?.Height ?? 0) - 14; } }

            public int Run()
            {
                foreach (SectionElement section in m_report.Sections)
                {
                    m_section = section;
                    if (!(section.PageNumbering?.Continue ?? false) && m_pageCount > 0)
                        m_pageCount = 0;
                    NewPage();
                    double left = section.PageMargins.Left;
                    double right = section.PageSize.Width - section.PageMargins.Right;
                    Layout(section.Elements, left, right);
                    m_graphics?.Dispose();
                    m_graphics = null;
                }
                return m_pageCount;
            }

            private void NewPage()
            {
                m_graphics?.Dispose();
                m_pageCount++;
                m_y = m_section.PageMargins.Top;
                if (m_document != null)
                {
                    PdfPage page = m_document.AddPage();
                    page.Width = XUnit.FromPoint(m_section.PageSize.Width);
                    page.Height = XUnit.FromPoint(m_section.PageSize.Height);
                    m_graphics = XGraphics.FromPdfPage(page);
                    DrawFooter();
                }
                foreach (SegmentElement segment in m_openSegments.ToList())
                    if (segment.Header != null && segment.Header.Repeat)
                        DrawHeader(segment.Header, m_section.PageMargins.Left, m_section.PageSize.Width - m_section.PageMargins.Right);
            }

            private void DrawFooter()
            {
                double width = m_section.PageSize.Width - m_section.PageMargins.Left - m_section.PageMargins.Right;
                double top = PageHeight - m_section.PageMargins.Bottom - (m_section.Footer?.Height ?? 0) - 12;
                if (m_section.Footer != null)
                {
                    foreach (TextElement text in m_section.Footer.Texts)
                    {
                        double left = m_section.PageMargins.Left + text.Margins.Left;
                        double textWidth = text.Width is FixedWidth fixedWidth ? Math.Min(fixedWidth.Value, width) : width;
                        DrawLines(text, Wrap(text, textWidth), left, left + textWidth, top + text.Margins.Top);
                    }
                }
                PageNumbering numbering = m_section.PageNumbering;
                if (numbering != null && !(numbering.SkipFirst && m_pageCount == 1))
                {
                    string number = numbering.Template.Replace("[Page #]", m_pageCount.ToString()).Replace("[TotalPages]", TotalPages.ToString());
                    XFont font = ToXFont(numbering.Style);
                    double textWidth = m_measure.MeasureString(number, font).Width;
                    double x = numbering.Alignment == PageNumberAlignment.Left ? m_section.PageMargins.Left
                        : numbering.Alignment == PageNumberAlignment.Center ? (m_section.PageSize.Width - textWidth) / 2
                        : m_section.PageSize.Width - m_section.PageMargins.Right - textWidth;
                    m_graphics.DrawString(number, font, ToXBrush(numbering.Style), x + numbering.OffsetX, PageHeight - m_section.PageMargins.Bottom - 2, XStringFormats.BottomLeft);
                }
            }

            private void Layout(List<Element> elements, double left, double right)
            {
                foreach (Element element in elements)
                {
                    if (element is TextElement text)
                        LayoutText(text, left, right);
                    else if (element is ListElement list)
                        LayoutList(list, left, right);
                    else if (element is SegmentElement segment)
                        LayoutSegment(segment, left, right);
                    else if (element is PageBreakElement)
                        NewPage();
                }
            }

            private List<string> Wrap(TextElement text, double width)
            {
                XFont font = ToXFont(StyleOf(text));
                var lines = new List<string>();
                foreach (string paragraph in text.PlainText.Replace("\r", "").Split('\n'))
                {
                    string line = "";
                    foreach (string word in paragraph.Split(' '))
                    {
                        string candidate = line.Length == 0 ? word : line + " " + word;
                        if (line.Length > 0 && m_measure.MeasureString(candidate, font).Width > width)
                        {
                            lines.Add(line);
                            line = word;
                        }
                        else
                        {
                            line = candidate;
                        }
                    }
                    lines.Add(line);
                }
                return lines;
            }

            private double LineHeight(TextElement text)
            {
                return ToXFont(StyleOf(text)).Size * 1.25;
            }

            private void DrawLines(TextElement text, List<string> lines, double left, double right, double top)
            {
                if (m_graphics == null)
                    return;
                // In this stub every run of a text is drawn in one style, the text's own or else
                // that of its first run that has one, and a run's hyperlink is never made a link.
                // Infragistics, unlike this stub, draws each run in its own style and makes
                // hyperlinked runs clickable in the PDF.
                Style style = StyleOf(text);
                XFont font = ToXFont(style);
                double height = LineHeight(text);
                foreach (string line in lines)
                {
                    double width = m_measure.MeasureString(line, font).Width;
                    double x = text.Alignment.Horizontal == Alignment.Center ? left + (right - left - width) / 2
                        : text.Alignment.Horizontal == Alignment.Right ? right - width : left;
                    m_graphics.DrawString(line, font, ToXBrush(style), x, top, XStringFormats.TopLeft);
                    top += height;
                }
            }

            private void LayoutText(TextElement text, double left, double right)
            {
                left += text.Margins.Left;
                right -= text.Margins.Right;
                if (text.Width is FixedWidth fixedWidth)
                    right = Math.Min(right, left + fixedWidth.Value);
                m_y += text.Margins.Top;
                double height = LineHeight(text);
                foreach (string line in Wrap(text, right - left))
                {
                    if (m_y + height > Bottom)
                        NewPage();
                    DrawLines(text, new List<string> { line }, left, right, m_y);
                    m_y += height;
                }
                m_y += text.Margins.Bottom;
            }

            private void LayoutList(ListElement list, double left, double right)
            {
                left += list.Margins.Left;
                right -= list.Margins.Right;
                m_y += list.Margins.Top + list.Paddings.Top;
                for (int i = 0; i < list.Items.Count; i++)
                {
                    string bullet = list.BulletText(i);
                    if (bullet.Length > 0 && m_graphics != null)
                    {
                        if (m_y + 12 > Bottom)
                            NewPage();
                        m_graphics.DrawString(bullet, ToXFont(list.Bullets.Style), ToXBrush(list.Bullets.Style), left + list.Bullets.OffsetX, m_y, XStringFormats.TopLeft);
                    }
                    Layout(list.Items[i].Elements, left + list.Bullets.Indent, right);
                    m_y += list.Interval;
                }
                m_y += list.Margins.Bottom + list.Paddings.Bottom;
            }

            private void DrawHeader(SegmentHeaderElement header, double left, double right)
            {
                double height = header.Height is FixedHeight fixedHeight ? fixedHeight.Value : 20;
                left += header.Margins.Left;
                right -= header.Margins.Right;
                m_y += header.Margins.Top;
                if (m_graphics != null)
                {
                    var rect = new XRect(left, m_y, right - left, height);
                    if (header.Background != null)
                        m_graphics.DrawRectangle(new XSolidBrush(XColor.FromArgb(header.Background.Brush.Color.ToArgb())), rect);
                    if (header.Borders != null)
                        m_graphics.DrawRectangle(ToXPen(header.Borders.Pen), rect);
                }
                double y = m_y;
                m_y += header.Paddings.Top;
                Layout(header.Elements, left + header.Paddings.Left, right - header.Paddings.Right);
                m_y = Math.Max(m_y, y + height) + header.Margins.Bottom;
            }

            private void LayoutSegment(SegmentElement segment, double left, double right)
            {
                left += segment.Margins.Left;
                right -= segment.Margins.Right;
                m_y += segment.Margins.Top;
                int startPage = m_pageCount;
                double startY = m_y;
                if (segment.Header != null)
                    DrawHeader(segment.Header, left, right);
                m_openSegments.Add(segment);
                m_y += segment.Paddings.Top;
                Layout(segment.Content.Elements, left + segment.Paddings.Left, right - segment.Paddings.Right);
                m_y += segment.Paddings.Bottom;
                m_openSegments.Remove(segment);
                // In this stub a segment that runs onto another page gets no border at all,
                // because the border is drawn only when the segment ends on the page where it
                // began, unlike Infragistics, which borders the segment's part on each page.
                if (segment.Borders != null && m_graphics != null && m_pageCount == startPage)
                    m_graphics.DrawRectangle(ToXPen(segment.Borders.Pen), new XRect(left, startY, right - left, m_y - startY));
                m_y += segment.Margins.Bottom;
            }
        }

        /// <summary>Every face asked for is served from a TrueType file of the system's fonts, bold from its bold file.</summary>
        private class SystemFontResolver : IFontResolver
        {
            private static string[] Candidates(bool bold)
            {
                string fonts = Environment.GetFolderPath(Environment.SpecialFolder.Fonts);
                return new[]
                {
                    Path.Combine(fonts, bold ? "arialbd.ttf" : "arial.ttf"),
                    bold ? "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf" : "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
                    "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
                };
            }

            public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
            {
                return new FontResolverInfo(bold ? "ReportFaceBold" : "ReportFace", false, italic);
            }

            public byte[] GetFont(string faceName)
            {
                string file = Candidates(faceName == "ReportFaceBold").FirstOrDefault(f => f.Length > 0 && File.Exists(f));
                if (file == null)
                    throw new FileNotFoundException("No TrueType font found for PDF reports");
                return File.ReadAllBytes(file);
            }
        }
    }
}
