/*
 * Runs a wizard that builds one file-protection rule from the user's choices and commits it
 * through the service passed to the constructor. Button handlers record a file choice and a
 * location choice in two fields, then push the current page onto the wizard history before
 * jumping, so Back retraces the path taken. AllDone, reached from the Finish button or the
 * all-drives button, turns the selected grid rows, checked drives or folder text into path filters
 * via BuildTypesList, BuildLocationList and BuildFileFilters, fills in the rule and closes with
 * OK. HandleGreyItems enables each page's Next or Finish button only while that page has a usable
 * selection.
 */
#define TRACING
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

using Utility;
using TracerX;
using Infragistics.Win;
using Infragistics.Win.UltraWinGrid;
using FileSureInterface;

namespace FileSureCSharp.Wizards
{
	public partial class AfterHoursWizardDlg : Form
	{
		#region Private or Protected Instance Fields
		private FileSureInterface.IFileSureService m_iService;
		private string m_ruleName;
		/// <summary>
		/// Set to the id of the committed rule; if AllDone creates no rule, it keeps whatever value
		/// it had before.
		/// </summary>
		public ulong m_ruleID;

		private FileChoice m_fileChoice;

		private LocationChoiceEnum m_locationChoice;
		#endregion Private or Protected Instance Fields
		#region Private or Protected Methods
		/// <summary>
		/// Returns the trimmed, non-blank pieces of the Extensions cell of every selected row,
		/// split on ';'.
		/// </summary>
		private List<string> BuildTypesList(UltraGrid ug)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				// A row that only has focus is selected first, so it still counts when nothing
				// else is selected.
				if (ug.Selected.Rows.Count == 0 && ug.ActiveRow != null)
					ug.ActiveRow.Selected = true;
				List<string> sl = new List<string>();
				foreach (UltraGridRow ugr in ug.Selected.Rows)
				{
					foreach (string ext in ((string)ugr.Cells["Extensions"].Value).Split(';'))
						if (ext.Trim().Length > 0)
							sl.Add(ext.Trim());
				}
				return sl;
			}
			finally		{ }
		}

		/// <summary>
		/// Turns the location choice into path prefixes ending in a backslash: "*\" for all drives,
		/// each checked drive, or the trimmed folder text, so "C:\Data" becomes "C:\Data\".
		/// </summary>
		private List<string> BuildLocationList()
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				List<string> files = new List<string>();
				switch (m_locationChoice)
				{
					case LocationChoiceEnum.AllDrives:
						files.Add(@"*\");
						break;
					case LocationChoiceEnum.CertainDrives:
						foreach (object dr in this.clbItems.CheckedItems)
						{
							string drv = (string)dr;
							if (!drv.EndsWith(@"\"))
								drv += @"\";
							files.Add(drv);
						}
						break;
					case LocationChoiceEnum.CertainFolder:
						// Indexing the last character needs non-empty text; the folder page
						// enables Finish only when the trimmed text is non-empty.
						string loc = this.uteFolder.Text.Trim();
						if (loc[loc.Length - 1] != '\\')
							loc += @"\";
						files.Add(loc);
						break;
				}
				return files;
			}
			finally		{ }
		}

		/// <summary>
		/// Joins each location with "*", or for certain files with "*" plus each entry, so
		/// locations "C:\" and "D:\" with entry x give "C:\*x" and "D:\*x", and all files gives
		/// "C:\*" and "D:\*". An empty locations list always yields no filters; an empty entries
		/// list does so only for certain files.
		/// </summary>
		private List<string> BuildFileFilters(List<string> files, List<string> locations)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				List<string> filters = new List<string>();
				switch (m_fileChoice)
				{
					case FileChoice.AllFiles:
						foreach (string l in locations)
						{
							filters.Add(l + "*");
						}
						break;
					case FileChoice.CertainFiles:
						foreach (string f in files)
						{
							foreach (string l in locations)
							{
								filters.Add(l + "*" + f);
							}
						}
						break;
				}
				return filters;
			}
			finally		{ }
		}

		private void AllDone()
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				// The type list is built even for all files, where BuildFileFilters ignores it.
				List<string> extensions = BuildTypesList(this.ugTypes);
				List<string> locations = BuildLocationList();
				List<string> fileFilters = BuildFileFilters(extensions, locations);
				// With no filters no rule is created, yet the dialog still closes with OK below.
				if (fileFilters.Count > 0)
				{
					IFileSureRule rule = m_iService.CreateRule();
					rule.RuleName = m_ruleName;
					rule.ResponseType = 2;
					rule.Operations = 38;
					rule.DriveType = 2;
					rule.IsFilteringAuditStorms = false;
					rule.IsApplyingToFiles = true;
					rule.IsApplyingToFolders = false;
					rule.RuleLocation = 1;
					rule.Active = true;

					// Every filter goes onto the same single rule, one call per filter.
					foreach (string fileFilter in fileFilters)
					{
						rule.AddFileNameFilter(fileFilter, true);
					}

					// Set up the "time filters".
					byte[] timeFiltersByDay = new byte[42];
					// All 42 bytes start at 0xFF and only the indexes listed next are overwritten;
					// SetTimeCells receives them in this order.
					for (int i = 0; i < 42; ++i)
						timeFiltersByDay[i] = 0xFF;
					timeFiltersByDay[8] = 0;
					timeFiltersByDay[9] = 0;
					timeFiltersByDay[14] = 0;
					timeFiltersByDay[15] = 0;
					timeFiltersByDay[20] = 0;
					timeFiltersByDay[21] = 0;
					timeFiltersByDay[26] = 0;
					timeFiltersByDay[27] = 0;
					timeFiltersByDay[32] = 0;
					timeFiltersByDay[33] = 0;

					timeFiltersByDay[10] = 0x3F;
					timeFiltersByDay[16] = 0x3F;
					timeFiltersByDay[22] = 0x3F;
					timeFiltersByDay[28] = 0x3F;
					timeFiltersByDay[34] = 0x3F;

					List<byte> lb = new List<byte>(timeFiltersByDay);
					rule.SetTimeCells(lb);
					rule.AddUserFilter("*", true);
					// The id is stored before committing so the caller can read m_ruleID once the
					// dialog returns OK.
					m_ruleID = rule.NearlyUniqueId;
					m_iService.CommitRule(rule.NearlyUniqueId);
				}
				DialogResult = DialogResult.OK;
				Close();
			}
			finally		{ }
		}

		/// <summary>
		/// Fills the type grid from registered file types and the drive list with fixed drives
		/// only, then sets the initial button states.
		/// </summary>
		private void AfterHoursWizardDlg_Load(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				List<ThreeStrings> threeStrings = UsefulFunctions.EnumRegisteredFileTypes();

				// Consolidate identical descriptions.
				Dictionary<string, string> dict = new Dictionary<string, string>();
				foreach (ThreeStrings w in threeStrings)
				{
					// Types sharing a description share one row, e.g. values "A" and "B" give "A;
					// B", which BuildTypesList later splits back into separate entries.
					if (dict.ContainsKey(w.m_str2))
						dict[w.m_str2] = dict[w.m_str2] + "; " + w.m_str1;
					else
						dict[w.m_str2] = w.m_str1;
				}

				// Build data source.
				DataTable jt = new DataTable("Types");
				// These column names must match the grid band's columns and the "Extensions"
				// lookup in BuildTypesList.
				DataColumn dc = new DataColumn("Description", typeof(string));
				jt.Columns.Add(dc);
				dc = new DataColumn("Extensions", typeof(string));
				jt.Columns.Add(dc);

				foreach (KeyValuePair<string, string> kv in dict)
				{
					DataRow dr = jt.NewRow();
					dr["Description"] = kv.Key;
					dr["Extensions"] = kv.Value;
					jt.Rows.Add(dr);
				}
				this.ugTypes.DataSource = jt;

				// Build list of drives.
				System.IO.DriveInfo[] drives = System.IO.DriveInfo.GetDrives();
				// Cleared first so the list holds only the drives found by this call.
				clbItems.Items.Clear();
				foreach (System.IO.DriveInfo d in drives)
				{
					if (d.DriveType == System.IO.DriveType.Fixed)
					{
						this.clbItems.Items.Add(d.Name);
					}
				}

				HandleGreyItems();
			}
			finally		{ }
		}

		private void bnAllFiles_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				// All files skips the location question and goes straight to the folder page, so
				// the location choice is fixed to a folder here.
				m_fileChoice = FileChoice.AllFiles;
				m_locationChoice = LocationChoiceEnum.CertainFolder;
				// Pushing the current page lets the wizard's Back button return to it; each page
				// jump in this class does the same.
				this.wizard1.PagesHistory.Push(this.wizard1.SelectedPage);
				this.wizard1.SelectedPage = this.WhatFolder;
			}
			finally		{ }
		}

		private void bnCertainFileTypes_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				this.bnAllDrives.Enabled = true;
				m_fileChoice = FileChoice.CertainFiles;
				this.wizard1.PagesHistory.Push(wizard1.SelectedPage);
				this.wizard1.SelectedPage = this.SelectFileTypes;
			}
			finally		{ }
		}

		private void bnAllDrives_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				// Choosing every drive finishes at once without showing another page.
				m_locationChoice = LocationChoiceEnum.AllDrives;
				AllDone();
			}
			finally		{ }
		}

		private void bnSomeDrives_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				m_locationChoice = LocationChoiceEnum.CertainDrives;
				this.wizard1.PagesHistory.Push(wizard1.SelectedPage);
				this.wizard1.SelectedPage = this.SelectWhatDrives;
				// Hides Next on the drives page so Finish is its only way forward, and refreshes
				// that Finish state for the current checks.
				this.SelectWhatDrives.NextButtonVisible = DevComponents.DotNetBar.eWizardButtonState.False;
				HandleGreyItems();
			}
			finally		{ }
		}

		private void bnCertainFolder_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				m_locationChoice = LocationChoiceEnum.CertainFolder;
				this.wizard1.PagesHistory.Push(wizard1.SelectedPage);
				this.wizard1.SelectedPage = this.WhatFolder;
			}
			finally		{ }
		}

		private void bnBrowseForFolder_Click(object sender, EventArgs e)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			try
			{
				this.Cursor = Cursors.WaitCursor;
				// The browser opens at the current text; only OK copies the chosen path back,
				// which raises uteFolder_ValueChanged and refreshes the Finish state.
				FolderBrowserDialog fbd = new FolderBrowserDialog();
				fbd.Description = "Select the folder containing the files you wish to protect.";
				fbd.SelectedPath = this.uteFolder.Text;

				this.Cursor = Cursors.Default;

				if (fbd.ShowDialog() == DialogResult.OK)
				{
					this.uteFolder.Text = fbd.SelectedPath;
				}
			}
			finally		{ }
		}

		private void wizard1_FinishButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Finish on the drives or folder page builds and commits the rule.
			AllDone();
		}
		private void wizard1_NextButtonClick(object sender, System.ComponentModel.CancelEventArgs e)
		{
		}

		/// <summary>
		/// Recomputes all three button states from the grid selection, folder text and checked
		/// drives, so any one change can call it without knowing which page is shown.
		/// </summary>
		private void HandleGreyItems()
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			{
				if (this.ugTypes.Selected != null &&
					this.ugTypes.Selected.Rows != null &&
					this.ugTypes.Selected.Rows.Count > 0)
				{
					this.SelectFileTypes.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
				}
				else
				{
					this.SelectFileTypes.NextButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
				}


				if (this.uteFolder.Text.Trim().Length > 0)
				{
					this.WhatFolder.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
				}
				else
				{
					this.WhatFolder.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
				}


				if (this.clbItems.CheckedItems.Count > 0)
				{
					this.SelectWhatDrives.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.True;
				}
				else
				{
					this.SelectWhatDrives.FinishButtonEnabled = DevComponents.DotNetBar.eWizardButtonState.False;
				}
			}
		}
		private void ugTypes_AfterSelectChange(object sender, AfterSelectChangeEventArgs e)
		{
			HandleGreyItems();
		}
		private void clbItems_MouseClick(object sender, MouseEventArgs e)
		{
		}
		private void uteFolder_ValueChanged(object sender, EventArgs e)
		{
			HandleGreyItems();
		}
		private void clbItems_MouseUp(object sender, MouseEventArgs e)
		{
			// Re-checks after the mouse is released on the list, so the drives page's Finish state
			// follows the checked items.
			HandleGreyItems();
		}
		private void WhatFolder_AfterPageDisplayed(object sender, DevComponents.DotNetBar.WizardPageChangeEventArgs e)
		{
			// Puts the caret in the folder box as soon as that page appears.
			this.uteFolder.Focus();
		}
		#endregion Private or Protected Methods
		#region Construction and Destruction
		/// <summary>
		/// The service and rule name are only stored here; AllDone uses both.
		/// </summary>
		public AfterHoursWizardDlg(FileSureInterface.IFileSureService iService, string ruleName)
		{
			using (Utility.RALRAREXLog.Log.InfoCall())
			{
				InitializeComponent();
				m_iService = iService;
				m_ruleName = ruleName;
			}
		}
		#endregion Construction and Destruction

		#region Nested Types
		/// <summary>
		/// Which files the rule covers; BuildFileFilters switches on it.
		/// </summary>
		enum FileChoice
		{
			AllFiles,
			CertainFiles
		}
		#endregion Nested Types
	}
}
