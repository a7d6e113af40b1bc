namespace EnterpriseMonitor
{
	public partial class Form2 : System.Windows.Forms.Form
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;

		private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar uebGroups;
		private System.Windows.Forms.ContextMenuStrip cmsExplorerBar;
		private System.Windows.Forms.ToolStripMenuItem configureToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem deleteToolStripMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
		private Infragistics.Win.Misc.UltraSplitter ultraSplitter1;
		private System.Windows.Forms.Timer tmUpdateCounts;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource udsDorleMexActivity;
		private Infragistics.Win.UltraWinGrid.UltraGrid ugSysLog;
		private Infragistics.Win.UltraWinGrid.UltraGrid ugFSActivity;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource udsUserActivity;
		private Infragistics.Win.UltraWinGrid.UltraGrid ugUserActivity;
		private System.Windows.Forms.Panel panel1;
		private Infragistics.Win.Misc.UltraButton bnPrint;
		private Infragistics.Win.Misc.UltraButton bnExportToExcel;
		private System.Windows.Forms.ToolTip toolTips;
		private System.Windows.Forms.Panel pnActivity;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource udsSysLog;
		private Infragistics.Win.UltraWinGrid.UltraGrid ugFilesureEvents;
		private Infragistics.Win.UltraWinDataSource.UltraDataSource udsFileSureEvents;
		private Infragistics.Win.Misc.UltraButton bnCustomizeView;
		private System.Windows.Forms.ImageList ilExplorerBarSmall;
		private System.Windows.Forms.OpenFileDialog ofdImportView;
		private System.Windows.Forms.SaveFileDialog sfdExportView;

		private FilteredMessageStore m_dh;
		private string m_defaultFileGridLayoutXML;
		private string m_defaultSysLogGridLayoutXML;
		private string m_defaultUserActivityXML;
		private string m_defaultFileEventGridLayoutXML;
		private FilteredMessages m_currentFM;
		private bool m_bShowNewItemPrompt;
		private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup m_rightClickGroup;
		private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem m_rightClickItem;
		private FilteredMessages m_fmItemAdded;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose( bool disposing )
		{
			if( disposing && ( components != null ) )
			{
				components.Dispose();
			}
			base.Dispose( disposing );
		}
	}
}
