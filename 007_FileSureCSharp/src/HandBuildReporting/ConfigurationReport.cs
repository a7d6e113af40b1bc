/*
 * Builds a printable report of the service's configuration on top of PrintReport. Render resets
 * the base report, adds one bordered outer segment with a repeating title header, and fills it
 * with titled, unmarked lists of settings. The settings come from the IFileSureService, the
 * Windows environment and the registry key from FileSureConfiguration.GetFileSureKey. Render then
 * appends one block per local rule. Each block is opened by AddListSectionTitle, which returns the
 * list that AddItem fills with "label: value" lines. Styles and m_section come from the base
 * class, so Render must run before the base class publishes the report.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

using Microsoft.Win32;

using Utility;

using Infragistics.Documents.Report;
using Infragistics.Documents.Report.Text;
using Infragistics.Documents.Report.Section;
using Infragistics.Documents.Report.Table;
using System.Drawing;

using Infragistics.Documents.Report.Segment;
using Infragistics.Documents.Report.List;

using FileSureInterface;
using FileSureCommon;

namespace FileSureCSharp.HandBuildReporting
{
    public class ConfigurationReport : PrintReport
    {
		/// <summary>
		/// Source of the service-side settings and of the local rules; it is assigned only in the
		/// constructor.
		/// </summary>
		private IFileSureService m_iService = null;

		public ConfigurationReport(IFileSureService iService)
			: base("FileSure Configuration")
		{
			m_iService = iService;
		}

		public void Render()
		{
			// SetupReportInfo replaces the report built by the base constructor with a fresh one
			// and a new m_section. It has to run before any segment is added, or that content
			// would go into the discarded report.
			SetupReportInfo("FileSure Configuration");

			ISegment isegment = m_section.AddSegment();

			isegment.Borders = new Borders(Infragistics.Documents.Graphics.Pens.Black, 5);
			isegment.Margins.Vertical = 5;
			isegment.Paddings.All = 5;
			isegment.Stretch = true;

			// Segment header
			ISegmentHeader iHeader = isegment.AddHeader();

			iHeader.Height = new Infragistics.Documents.Report.FixedHeight(30);
			// Repeat reprints this header on each page the segment spans, so continuation pages
			// still carry the title.
			iHeader.Repeat = true;
			iHeader.Borders = new Borders(Infragistics.Documents.Graphics.Pens.Black, 5);
			iHeader.Paddings.All = 5;
			iHeader.Margins.Bottom = 10;
			iHeader.Background = new Background(Infragistics.Documents.Graphics.Brushes.LightSkyBlue);
			IText iTitle = iHeader.AddText();

			iTitle.Style = m_blackLargeStyle;
			iTitle.AddContent("FileSure Configuration");

			BuildSystemConfigurationSegment(isegment);

			// Rules are fetched by index from 0 to count minus one, so a count of zero leaves only
			// the settings sections. Each rule is given the outer segment, so its lists follow the
			// settings inside the same bordered block.
			int iCount = m_iService.GetLocalRuleCount();

			for (int i = 0; i < iCount; i++)
			{
				IFileSureRule iRule = m_iService.GetLocalRule(i);

				BuildRuleSegment(isegment, iRule);
			}
		}

		/// <summary>
		/// Calls run in a fixed order: each block calls AddListSectionTitle, then AddItem once per
		/// line. The order of the calls here is therefore the order on the page.
		/// </summary>
		private void BuildSystemConfigurationSegment(Infragistics.Documents.Report.Segment.ISegment segment)
		{
			IList list;

			list = AddListSectionTitle(segment, "General settings");

			AddItem(list, "Computer name: " + System.Environment.MachineName);
			AddItem(list, "Operating System: " + System.Environment.OSVersion);
			AddItem(list, "Domain: " + System.Environment.UserDomainName);
			AddItem(list, "Username: " + System.Environment.UserName);
			string sDomain = "";
			string sUsername = "";
			string sPassword = "";
			string sNetBiosName = "";

			bool bDontLoadUsergroups = false;
			int iMembershipRefreshRate = 0;

			// All six values are filled by ref. sPassword is needed by the call's signature but is
			// never written to the report.
			m_iService.GetLoginInformation(ref sDomain,
							ref sUsername,
							ref sPassword,
							ref iMembershipRefreshRate,
							ref bDontLoadUsergroups,
							ref sNetBiosName);

			// Integer division by 60 turns the value into the whole number shown with the label
			// "minutes". For example, 3600 becomes 60, 90 becomes 1, and anything from 0 to 59
			// becomes 0.
			iMembershipRefreshRate = iMembershipRefreshRate / 60;

			// Only a negative result is replaced. For example, -120 gives -2, which is shown as 1;
			// zero is left as is.
			if (iMembershipRefreshRate < 0)
				iMembershipRefreshRate = 1;


			list = AddListSectionTitle(segment, "Group membership");
			// The service returns a "don't load" flag, so it is inverted to answer "Load group
			// membership".
			AddItem(list, "Load group membership: " + (!bDontLoadUsergroups ? "True" : "False"));
			AddItem(list, "Domain: " + sDomain);
			AddItem(list, "User name: " + sUsername);
			AddItem(list, string.Format("Membership refresh rate: {0} minutes", iMembershipRefreshRate));
			AddItem(list, "NetBIOS name: " + sNetBiosName);


			// The key is closed right after these reads, so no handle is held while the rest of
			// the report is built.
			RegistryKey k = FileSureConfiguration.GetFileSureKey();

			// Flags are stored as the exact strings "True" or "False", so any other text,
			// including "true", reads as false. A missing value falls back to the default given in
			// each call.
			bool bShowRuleStateWarning = (string)k.GetValue("ShowRuleStateWarning", "True") == "True";
			bool bHideSplashScreen = (string)k.GetValue("HideSplashScreen", "False") == "True";
			bool bHideDomainInRealtime = (string)k.GetValue("HideDomainInRealtime", "False") == "True";
			bool UseProxy = (string)k.GetValue("ProxyEnabled", "True") == "True";
			string ProxyAddress = ((string)k.GetValue("ProxyAddress", ""));
			// A missing ProxyPort value gives port 0.
			int ProxyPort = (int)k.GetValue("ProxyPort", 0);

			k.Close();

			list = AddListSectionTitle(segment, "Proxy configuration");
			AddItem(list, "Enabled: " + UsefulFunctions.YesOrNo(UseProxy));
			AddItem(list, "Address: " + ProxyAddress);
			AddItem(list, "Port: " + ProxyPort.ToString());

			string sAdminGroup = "";
			string sAnalystsGroup = "";
			bool bUseGroupAccessRestriction = false;

			m_iService.GetAccessGroups(ref sAdminGroup, ref sAnalystsGroup, ref bUseGroupAccessRestriction);

			list = AddListSectionTitle(segment, "Console restrictions");
			AddItem(list, "Enabled: " + UsefulFunctions.YesOrNo(bUseGroupAccessRestriction));
			AddItem(list, "Full access: " + sAdminGroup);
			AddItem(list, "Viewing only: " + sAnalystsGroup);

			bool bSendPulse = false;
			int iPulseRate = 0;
			int iConsolidationRate = 0;

			m_iService.GetServerSettings(ref bSendPulse, ref iPulseRate, ref iConsolidationRate);

			// Rates under 30 are shown as 30. For example, a stored 10 prints "Consolidation rate:
			// 30".
			if (iConsolidationRate < 30)
				iConsolidationRate = 30;

			list = AddListSectionTitle(segment, "Consolidation Settings");
			AddItem(list, "Heartbeat Enabled: " + UsefulFunctions.YesOrNo(bSendPulse));
			AddItem(list, "Pulse rate: " + iPulseRate);
			AddItem(list, "Consolidation rate: " + iConsolidationRate);

			int iPullRate = m_iService.PullRate;

			// A pull rate of 0 is shown as 90 and a push rate of 0 as 60. Every other value,
			// including a negative one, prints unchanged.
			if (iPullRate == 0)
				iPullRate = 90;

			int iPushRate = m_iService.PushRate;

			if (iPushRate == 0)
				iPushRate = 60;


			list = AddListSectionTitle(segment, "Master/Slave settings");
			AddItem(list, "Master name: " + m_iService.MasterMachineName);
			AddItem(list, "Pull rules and configuration: " + UsefulFunctions.YesOrNo(m_iService.PullFromMaster));
			AddItem(list, "Pull rate: " + iPullRate.ToString());
			AddItem(list, "Push logs: " + UsefulFunctions.YesOrNo(m_iService.PushToFolder));
			AddItem(list, "Push rate: " + iPushRate.ToString());
			AddItem(list, "Push folder: " + m_iService.PushFolder);

			list = AddListSectionTitle(segment, "Publishing settings");
			AddItem(list, "Enabled: " + UsefulFunctions.YesOrNo(m_iService.AutoExportEnabled));
			AddItem(list, "Rate: " + m_iService.ExportRate.ToString());
			AddItem(list, "Age: " + m_iService.ExportRecordAge.ToString());
			AddItem(list, "Folder: " + m_iService.ExportPath);
			AddItem(list, "Include workstations: " + UsefulFunctions.YesOrNo(m_iService.AutoExportForAllMachines));

			list = AddListSectionTitle(segment, "System settings");
			AddItem(list, "Collaspe duplicate events age: " + m_iService.CollaspeTime.ToString());

			string sFilterType = "Ignore";

			// This flag sets the wording of both filter lines: true gives "Only applies to files
			// matching: ...", false gives "Ignore files matching: ...".
			if (m_iService.IncludeOrExclude == true)
				sFilterType = "Only applies to";

			AddItem(list, sFilterType + " files matching: " + m_iService.FileFilters);
			AddItem(list, sFilterType + " processes matching: " + m_iService.ProcessFilters);
			AddItem(list, "Ignore Local System: " + UsefulFunctions.YesOrNo(m_iService.IgnoreSystem));
			AddItem(list, "Ignore directories: " + UsefulFunctions.YesOrNo(m_iService.IgnoreDirectories));
			AddItem(list, "Audit backups: " + UsefulFunctions.YesOrNo(m_iService.AuditBackupIntent));
			AddItem(list, "Broadcast to Syslog address: " + m_iService.SyslogAddress);
			AddItem(list, "Allow web events to be sent: " + UsefulFunctions.YesOrNo(m_iService.AllowWebEventsToBeSent));
			AddItem(list, "Allow the service to be stopped: " + UsefulFunctions.YesOrNo(m_iService.AllowServiceToStopped));
			AddItem(list, "Write events to the security log: " + UsefulFunctions.YesOrNo(m_iService.WriteEventsToSecurityLog));
			AddItem(list, "Disable print job auditing: " + UsefulFunctions.YesOrNo(m_iService.DisablePrintAuditing));

			// Starts the datastore section on a new page.
			segment.AddPageBreak();

			list = AddListSectionTitle(segment, "Datastore settings");
			AddItem(list, "Summary 'Preload' enabled: " + UsefulFunctions.YesOrNo(m_iService.SummaryPreLoadEnabled));
			AddItem(list, "Summary Preload Age: " + m_iService.SummaryPreLoadDays.ToString());
			AddItem(list, "Persist Summary Preload: " + UsefulFunctions.YesOrNo(m_iService.PersistSummaryDatabase));
			AddItem(list, "Database compression level: " + m_iService.DatabaseCompessionLevel.ToString());
			AddItem(list, "Database intra-consolidation delay: " + m_iService.DatabaseCompressionDelay.ToString());
			AddItem(list, "Runtime database integrity check: " + UsefulFunctions.YesOrNo(m_iService.RuntimeDatabaseIntegritryCheck));
		}

		/// <summary>
		/// Adds a nested segment with its own repeating "Rules" header, then turns the rule's
		/// DescribeToString text into a titled list. The title and the list go to the segment
		/// passed in. The page break at the end makes the next rule start on a fresh page.
		/// </summary>
		private void BuildRuleSegment(ISegment segment, IFileSureRule iRule)
		{
			ISegment iRuleSegment = segment.AddSegment();

			ISegmentHeader iHeader = iRuleSegment.AddHeader();

			iHeader.Height = new Infragistics.Documents.Report.FixedHeight(30);
			iHeader.Repeat = true;
			iHeader.Borders = new Borders(Infragistics.Documents.Graphics.Pens.Black, 5);
			iHeader.Paddings.All = 5;
			iHeader.Margins.Bottom = 10;
			iHeader.Background = new Background(Infragistics.Documents.Graphics.Brushes.LightSkyBlue);
			IText iTitle = iHeader.AddText();

			iTitle.Style = m_blackLargeStyle;
			iTitle.AddContent("Rules");

			string sRuleDetail = iRule.DescribeToString();
			// Field 1 is the title, and from field 2 on the fields are read as label/value pairs.
			// Trim removes the '\n' left after each '\r', plus surrounding spaces. For example,
			// "x|Rule A|Mode|Audit|Scope|All" gives the title "Rule A" and the items "Mode: Audit"
			// and "Scope: All".
			string[] sRuleLines = sRuleDetail.Split(new Char[] { '|', '\r' });

			IList list = AddListSectionTitle(segment, sRuleLines[1].Trim());

			for (int i = 2; i < sRuleLines.Length; i++)
			{
				// The i++ inside the body reads the label and moves to its value, and the loop's
				// i++ then steps past the value. So i takes 2, 4, 6…, pairing fields (2,3), (4,5)
				// and so on.
				AddItem(list, sRuleLines[i++].Trim() + ": " + sRuleLines[i].Trim());
			}

			segment.AddPageBreak();
		}

		/// <summary>
		/// Adds a cell with relative width 100 and right-aligned text in m_cellStyle. Because each
		/// helper below uses the same relative width, cells built with them share a row evenly.
		/// </summary>
		private Infragistics.Documents.Report.Table.ITableCell AddCell(Infragistics.Documents.Report.Table.ITableRow iRow, string value)
		{
			Infragistics.Documents.Report.Table.ITableCell iCell = iRow.AddCell();

			iCell.Width = new Infragistics.Documents.Report.RelativeWidth(100);

			IText iCellText = iCell.AddText();

			iCellText.Style = m_cellStyle;
			iCellText.AddContent(value);
			iCellText.Alignment.Horizontal = Alignment.Right;

			return iCell;
		}

		private Infragistics.Documents.Report.Table.ITableCell AddCell(Infragistics.Documents.Report.Table.ITableRow iRow, double value)
		{
			Infragistics.Documents.Report.Table.ITableCell iCell = iRow.AddCell();

			iCell.Width = new Infragistics.Documents.Report.RelativeWidth(100);

			IText iCellText = iCell.AddText();

			iCellText.Style = m_cellStyle;
			// "{0:n}" adds group separators and two decimals in the current culture. For example,
			// 1234.5 becomes "1,234.50" under en-US.
			iCellText.AddContent(string.Format("{0:n}", value));
			iCellText.Alignment.Horizontal = Alignment.Right;

			return iCell;
		}

		/// <summary>
		/// Same as AddCell for strings, but left-aligned.
		/// </summary>
		private Infragistics.Documents.Report.Table.ITableCell AddCellLeft(Infragistics.Documents.Report.Table.ITableRow iRow, string value)
		{
			Infragistics.Documents.Report.Table.ITableCell iCell = iRow.AddCell();

			iCell.Width = new Infragistics.Documents.Report.RelativeWidth(100);

			IText iCellText = iCell.AddText();

			iCellText.Style = m_cellStyle;
			iCellText.AddContent(value);
			iCellText.Alignment.Horizontal = Alignment.Left;

			return iCell;
		}

		/// <summary>
		/// Same as AddCell for strings, but centred.
		/// </summary>
		private Infragistics.Documents.Report.Table.ITableCell AddCellCenter(Infragistics.Documents.Report.Table.ITableRow iRow, string value)
		{
			Infragistics.Documents.Report.Table.ITableCell iCell = iRow.AddCell();

			iCell.Width = new Infragistics.Documents.Report.RelativeWidth(100);

			IText iCellText = iCell.AddText();

			iCellText.Style = m_cellStyle;
			iCellText.AddContent(value);
			iCellText.Alignment.Horizontal = Alignment.Center;

			return iCell;
		}

		/// <summary>
		/// Writes the title in bold with a 5-point left and bottom margin. It then adds an empty
		/// list directly after the title in the same segment and returns it, for AddItem to fill.
		/// </summary>
		private Infragistics.Documents.Report.List.IList AddListSectionTitle(Infragistics.Documents.Report.Segment.ISegment iSegment, string title)
		{
			IText isText = iSegment.AddText();

			isText.Style = m_boldStyle;
			isText.Margins.Left = 5;
			isText.Margins.Bottom = 5;
			isText.AddContent(title);

			IList list = iSegment.AddList();

			list.Interval = 5;
			list.Margins.Left = 5;
			list.Paddings.Vertical = 5;
			// With this bullet type the items carry no visible marker.
			list.Bullets.Type = Infragistics.Documents.Report.BulletType.None; // none = 0
			list.Bullets.Template = "{0}.";
			list.Bullets.Style = m_style;
			list.Bullets.Indent = 40;
			list.Bullets.OffsetX = 25;

			return list;
		}

		/// <summary>
		/// Appends one item holding a single text run in the 8-point body style.
		/// </summary>
		private void AddItem(IList list, string txt)
		{
			Infragistics.Documents.Report.List.IListItem item = list.AddItem();

			IText content = item.AddText();
			content.Style = m_style;
			content.AddContent(txt);
		}
	}
}
