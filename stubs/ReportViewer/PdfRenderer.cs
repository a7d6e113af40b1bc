// Part of the Microsoft ReportViewer stand-in: the PDF rendering of a report's table, through PDFsharp,
// with the fonts this machine has (Arial on Windows, DejaVu Sans elsewhere).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace Microsoft.Reporting.WinForms
{
    internal static class PdfRenderer
    {
        private const double Margin = 36;
        private const double LineHeight = 14;

        static PdfRenderer()
        {
            if (GlobalFontSettings.FontResolver == null)
                GlobalFontSettings.FontResolver = new SystemFontResolver();
        }

        /// <summary>
        /// ReportViewer's PDF follows the report's page layout; this stub draws landscape pages
        /// with equal column widths, cuts each cell one character at a time until it fits, and
        /// repeats the header row on every page with the title on the first only.
        /// </summary>
        public static byte[] Render(string title, string[] headers, List<string[]> rows)
        {
            var document = new PdfDocument();
            document.Info.Title = title;
            var titleFont = new XFont("Report", 14, XFontStyleEx.Bold);
            var headerFont = new XFont("Report", 8, XFontStyleEx.Bold);
            var font = new XFont("Report", 8, XFontStyleEx.Regular);

            XGraphics graphics = null;
            double y = 0, columnWidth = 0;
            Action newPage = () =>
            {
                graphics?.Dispose();
                PdfPage page = document.AddPage();
                page.Orientation = PdfSharp.PageOrientation.Landscape;
                graphics = XGraphics.FromPdfPage(page);
                columnWidth = (page.Width.Point - 2 * Margin) / Math.Max(1, headers.Length);
                y = Margin;
                if (document.PageCount == 1)
                {
                    graphics.DrawString(title, titleFont, XBrushes.Black, new XRect(Margin, y, page.Width.Point - 2 * Margin, 20), XStringFormats.TopLeft);
                    y += 28;
                }
                DrawRow(graphics, headers, headerFont, y, columnWidth);
                y += LineHeight;
            };
            newPage();
            foreach (string[] row in rows)
            {
                if (y + LineHeight > document.Pages[document.PageCount - 1].Height.Point - Margin)
                    newPage();
                DrawRow(graphics, row, font, y, columnWidth);
                y += LineHeight;
            }
            graphics.Dispose();

            using (var stream = new MemoryStream())
            {
                document.Save(stream, false);
                return stream.ToArray();
            }
        }

        private static void DrawRow(XGraphics graphics, string[] values, XFont font, double y, double columnWidth)
        {
            for (int i = 0; i < values.Length; i++)
            {
                string text = values[i];
                while (text.Length > 1 && graphics.MeasureString(text, font).Width > columnWidth - 4)
                    text = text.Substring(0, text.Length - 1);
                graphics.DrawString(text, font, XBrushes.Black, new XRect(Margin + i * columnWidth, y, columnWidth - 4, LineHeight), XStringFormats.TopLeft);
            }
        }

        /// <summary>Every face asked for is served from one TrueType file of the system's fonts.</summary>
        private class SystemFontResolver : IFontResolver
        {
            private static readonly string[] s_candidates =
            {
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "arial.ttf"),
                Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Windows), "Fonts", "arial.ttf"),
                "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf",
                "/usr/share/fonts/dejavu/DejaVuSans.ttf",
            };

            public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
            {
                return new FontResolverInfo("ReportFace", bold, italic);
            }

            public byte[] GetFont(string faceName)
            {
                string file = s_candidates.FirstOrDefault(f => f.Length > 0 && File.Exists(f));
                if (file == null)
                    throw new FileNotFoundException("No TrueType font found for PDF reports (looked for " + string.Join(", ", s_candidates) + ")");
                return File.ReadAllBytes(file);
            }
        }
    }
}
