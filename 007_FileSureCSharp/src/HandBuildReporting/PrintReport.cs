/*
 * Base class for hand-built Infragistics reports. The constructor creates a report, the text
 * styles and a default Letter-size section whose repeating footer shows the generation time and
 * page numbers. Subclasses add content to m_section, then publish and open the file.
 * SetupReportInfo replaces both the report and the section, so it must be called before any
 * content is added. ReportFileName joins m_documentFileNameRoot with an extension chosen from
 * m_exportFileFormat, and the parameterless publish and open calls both use it, so they refer to
 * the same file.
 */
using System;
using System.Collections.Generic;

using Infragistics.Documents.Report;
using Infragistics.Documents.Report.Text;
using Infragistics.Documents.Report.Section;
using Infragistics.Documents.Report.Table;
using System.Drawing;

using Infragistics.Documents.Report.Segment;

namespace FileSureCSharp.HandBuildReporting
{
	public class PrintReport
	{
		protected const string AUTHOR = "DorleMex Software.";
		protected const string CREATOR = "FileSure from DorleMex Software";

		protected const string PAGE_NUMBER_TEMPLATE = "Page [Page #] of [TotalPages]";

		/// <summary>
		/// Formatted once per instance, using the year current at construction.
		/// </summary>
		protected string COPYRIGHT = string.Format("Copyright © 2010-{0} by DorleMex Software LLC.", System.DateTime.Now.Year.ToString());

		protected Infragistics.Documents.Report.Report m_report;
		/// <summary>
		/// Sets both the format passed to Publish and the extension returned by ReportFileName.
		/// </summary>
		protected FileFormat m_exportFileFormat;

		protected Infragistics.Documents.Report.Text.Style m_cellStyle;
		protected Infragistics.Documents.Report.Text.Style m_boldStyle;
		protected Infragistics.Documents.Report.Text.Style m_blackLargeStyle;
		protected Infragistics.Documents.Report.Text.Style m_style;
		/// <summary>
		/// Every SetupDefaultSection call reassigns this field. A reference kept from before
		/// SetupReportInfo therefore points into the discarded report.
		/// </summary>
		protected ISection m_section;
		/// <summary>
		/// A relative root, so the published file lands in the process's current directory.
		/// </summary>
		protected string m_documentFileNameRoot = "Document";

		protected string m_title;

		public PrintReport(string title)
		{
			m_title = title;
			m_report = new Infragistics.Documents.Report.Report();

			SetupStyles();
			SetupDefaultSection();
		}

		public virtual void PublishReport()
		{
			m_report.Publish(ReportFileName, m_exportFileFormat);
		}

		public virtual string PublishReport(string documentRootName)
		{
			// The new root is kept for later calls. With PDF, "Config" publishes and returns
			// "Config.pdf", and a later OpenReport() opens that same file.
			m_documentFileNameRoot = documentRootName;
			m_report.Publish(ReportFileName, m_exportFileFormat);

			return ReportFileName;
		}

		/// <summary>
		/// Ignores both m_exportFileFormat and the name root; the caller's path is used exactly as
		/// given.
		/// </summary>
		public virtual string PublishReportFullPath(string documentPath)
		{
			// always publish a PDF
			m_report.Publish(documentPath, FileFormat.PDF);

			return documentPath;
		}

		public virtual void OpenReport(string documentPath)
		{
			// Process.Start on a file path opens it with the application associated with its
			// extension, and throws if none is registered.
			System.Diagnostics.Process.Start(documentPath);
		}

		public virtual void OpenReport()
		{
			System.Diagnostics.Process.Start(ReportFileName);
		}

		/// <summary>
		/// Body text is 8-point Arial, section titles 12-point bold, and report titles 16-point,
		/// all in black.
		/// </summary>
		protected virtual void SetupStyles()
		{
			m_style = new Infragistics.Documents.Report.Text.Style(new Infragistics.Documents.Graphics.Font("Arial", 8), Infragistics.Documents.Graphics.Brushes.Black);
			m_boldStyle = new Infragistics.Documents.Report.Text.Style(new Infragistics.Documents.Graphics.Font("Arial", 12, Infragistics.Documents.Graphics.FontStyle.Bold), Infragistics.Documents.Graphics.Brushes.Black);
			m_blackLargeStyle = new Infragistics.Documents.Report.Text.Style(new Infragistics.Documents.Graphics.Font("Arial", 16), Infragistics.Documents.Graphics.Brushes.Black);
		}

		/// <summary>
		/// Builds a fresh report with document info and Letter portrait printing preferences, then
		/// a new default section. Anything added to the previous m_report or m_section is dropped.
		/// </summary>
		protected virtual void SetupReportInfo(string title)
		{
			m_report = new Infragistics.Documents.Report.Report();

			m_report.Info.Title = title;
			m_report.Info.Author = AUTHOR;
			m_report.Info.Creator = CREATOR;
			m_report.Info.Copyright = COPYRIGHT;

			//  Set preferences
			m_report.Preferences.Printing.PaperSize = Infragistics.Documents.Report.Preferences.Printing.PaperSize.Letter;
			m_report.Preferences.Printing.PaperOrientation = Infragistics.Documents.Report.Preferences.Printing.PaperOrientation.Portrait;
			m_report.Preferences.Printing.FitToMargins = true;

			SetupDefaultSection();
		}

		protected virtual void SetupDefaultSection()
		{
			Infragistics.Documents.Report.Text.Style stylePageNumbers;

			stylePageNumbers = new Infragistics.Documents.Report.Text.Style(new Infragistics.Documents.Graphics.Font("Arial", 8), Infragistics.Documents.Graphics.Brushes.Black);
			Infragistics.Documents.Report.Text.Style styleLink = new Infragistics.Documents.Report.Text.Style(new Infragistics.Documents.Graphics.Font("Arial", 8), Infragistics.Documents.Graphics.Brushes.Blue);

			m_section = m_report.AddSection();
			m_section.PageSize = Infragistics.Documents.Report.PageSizes.Letter;

			// Section Margins
			m_section.PageMargins.All = 10;

			// Section Footer
			ISectionFooter iFooter = m_section.AddFooter();

			// The footer is 10 points high and repeats on every page. Its text sits at 0,0, is 600
			// points wide and is centred.
			iFooter.Height = 10;
			iFooter.Repeat = true;

			IText iText = iFooter.AddText(0, 0);

			iText.Width = new Infragistics.Documents.Report.FixedWidth(600);
			iText.Style = stylePageNumbers;
			iText.Alignment.Horizontal = Alignment.Center;
			// The timestamp is taken when the section is built, not when the report is published,
			// and uses the current culture's date format.
			iText.AddContent("Generated on " + DateTime.Now.ToString() + " by FileSure from DorleMex Software - ");
			iText.AddContent("www.vendor.example", styleLink, new Infragistics.Documents.Report.Text.Hyperlink("http://www.vendor.example"));
			iText.AddContent(" - 555-0100");

			// Page Numbers
			m_section.PageNumbering = new PageNumbering();
			// Continue keeps counting across sections, and SkipFirst false numbers the first page
			// too. OffsetX -10 pulls the number in from the right edge.
			m_section.PageNumbering.Style = stylePageNumbers;
			m_section.PageNumbering.Template = PAGE_NUMBER_TEMPLATE;
			m_section.PageNumbering.Continue = true;
			m_section.PageNumbering.SkipFirst = false;
			m_section.PageNumbering.Alignment = PageNumberAlignment.Right;
            m_section.PageNumbering.OffsetX = -10;
		}

		/// <summary>
		/// For example, root "Document" with XPS gives "Document.xps". Any format other than PDF,
		/// TextWithLayout or XPS throws NotImplementedException. That also makes PublishReport and
		/// OpenReport() throw.
		/// </summary>
		public virtual string ReportFileName
		{
			get
			{
				switch (m_exportFileFormat)
				{
					case FileFormat.PDF:
						return m_documentFileNameRoot + ".pdf";

					case FileFormat.TextWithLayout:
						return m_documentFileNameRoot + ".txt";

					case FileFormat.XPS:
						return m_documentFileNameRoot + ".xps";

					default:
						throw new NotImplementedException("New Infragistics.Documents.Report.FileFormat not implemented for property ReportFileName");
				}
			}
		}

		/// <summary>
		/// Resets the report, then builds a fixed sample: a caption and a decimal-numbered list of
		/// five items, where the third item holds a digit-bulleted sublist of three. It then
		/// publishes to ReportFileName and opens that file.
		/// </summary>
		public void PrintList(List<string> l)
		{
			SetupReportInfo("Report with a List");

			Infragistics.Documents.Report.Text.IText content = m_section.AddText();
			content.Style = m_style;
			content.Margins.Bottom = 5;
			content.AddContent("List");

			Infragistics.Documents.Report.List.IList list = m_section.AddList();

			list.Interval = 5;
			list.Paddings.Vertical = 5;
			list.Bullets.Type = Infragistics.Documents.Report.BulletType.Decimal;
			list.Bullets.Template = "{0}.";
			list.Bullets.Style = m_style;
			list.Bullets.Indent = 40;
			list.Bullets.OffsetX = 25;

			Infragistics.Documents.Report.List.IListItem item = list.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("List item");

			item = list.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("List item");

			item = list.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("List item");
			Infragistics.Documents.Report.List.IList additionalIList = item.AddList();
			additionalIList.Interval = 5;
			additionalIList.Paddings.Vertical = 5;
			additionalIList.Bullets.Type = Infragistics.Documents.Report.BulletType.Digit;
			additionalIList.Bullets.Style = m_style;
			additionalIList.Bullets.Indent = 40;
			additionalIList.Bullets.OffsetX = 25;

			item = additionalIList.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("Sublist item");

			item = additionalIList.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("Sublist item");

			item = additionalIList.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("Sublist item");

			item = list.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("List item");

			item = list.AddItem();
			content = item.AddText();
			content.Style = m_style;
			content.AddContent("List item");

			PublishReport();
			OpenReport();
		}
	}
}
