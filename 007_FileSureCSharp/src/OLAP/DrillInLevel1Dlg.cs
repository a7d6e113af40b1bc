/*
 * Shows a DataTable of pivot results in a read-only grid, where an UltraDataSource supplies each
 * cell on demand from the table. The constructor stores the table and a SQLite connection, and the
 * Load handler builds the grid columns, sets the row count, binds the grid and shows the record
 * count. Double-clicking a row builds a parameterized query from that row's values and opens the
 * matching records in DetailsDlg. The buttons export the grid to Excel, print-preview it, or write
 * the underlying table to a CSV, XML, HTML, Excel or Access file.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SQLite;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using FileSureCommon;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.Printing;
using Infragistics.Win.UltraWinDataSource;
using Infragistics.Win.UltraWinGrid;
using TracerX;
using Utility;

using Appearance = Infragistics.Win.Appearance;
using Resources = FileSureCSharp.Properties.Resources;

namespace FileSureCSharp.OLAP
{
    public partial class DrillInLevel1Dlg : Form
    {
        /// <summary>
        /// Source of every grid cell, looked up by row index. The Export Data button also writes
        /// this table directly, so those exports include the PivotGrid columns the grid leaves out.
        /// </summary>
        DataTable? m_dt;
        /// <summary>
        /// Connection on which double-click drill-down queries run; the dialog never opens, closes
        /// or disposes it.
        /// </summary>
        SQLiteConnection m_conn;

        /// <summary>
        /// The components container holds uDataSource and the print objects created in
        /// bnPrintPreview_Click, so disposing it here releases them with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
                if (components != null)
                    components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Lays out the buttons, record label and grid, and subscribes the Click, grid, data source
        /// and Load handlers. The grid is single-band and read-only, and a click selects the whole
        /// row.
        /// </summary>
        private void InitializeComponent()
        {
            components = new Container();
            Appearance appearance65 = new Appearance();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(DrillInLevel1Dlg));
            Appearance appearance66 = new Appearance();
            Appearance appearance64 = new Appearance();
            Appearance appearance37 = new Appearance();
            Appearance appearance38 = new Appearance();
            Appearance appearance39 = new Appearance();
            Appearance appearance15 = new Appearance();
            UltraGridBand band0 = new UltraGridBand("", -1);
            Appearance appearance10 = new Appearance();
            Appearance appearance16 = new Appearance();
            Appearance appearance1 = new Appearance();
            Appearance appearance2 = new Appearance();
            Appearance appearance3 = new Appearance();
            Appearance appearance4 = new Appearance();
            Appearance appearance5 = new Appearance();
            Appearance appearance6 = new Appearance();
            Appearance appearance7 = new Appearance();
            Appearance appearance8 = new Appearance();
            Appearance appearance9 = new Appearance();
            Appearance appearance11 = new Appearance();
            Appearance appearance12 = new Appearance();
            Appearance appearance13 = new Appearance();
            Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook4 = new Infragistics.Win.UltraWinScrollBar.ScrollBarLook();
            Appearance appearance17 = new Appearance();
            Appearance appearance18 = new Appearance();
            Appearance appearance19 = new Appearance();
            Appearance appearance20 = new Appearance();
            Appearance appearance21 = new Appearance();
            panel1 = new Panel();
            bnExport = new UltraButton();
            bnClose = new UltraButton();
            panel2 = new Panel();
            AuditRecordCount = new UltraLabel();
            bnExportToExcel = new UltraButton();
            bnPrintPreview = new UltraButton();
            bnExpandAll = new UltraButton();
            ugLevel1Data = new UltraGrid();
            uDataSource = new UltraDataSource(components);
            panel1.SuspendLayout();
            panel2.SuspendLayout();
            ((ISupportInitialize)ugLevel1Data).BeginInit();
            ((ISupportInitialize)uDataSource).BeginInit();
            SuspendLayout();
            // 
            // panel1
            // 
            panel1.BackColor = SystemColors.Control;
            panel1.Controls.Add(bnExport);
            panel1.Controls.Add(bnClose);
            panel1.Dock = DockStyle.Bottom;
            panel1.Location = new Point(0, 404);
            panel1.Name = "panel1";
            panel1.Size = new Size(875, 39);
            panel1.TabIndex = 2;
            // 
            // bnExport
            // 
            bnExport.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance65.Image = (object)resources.GetObject("Appearance65.Image");
            bnExport.Appearance = (AppearanceBase)appearance65;
            bnExport.ButtonStyle = UIElementButtonStyle.WindowsVistaButton;
            bnExport.Location = new Point(665, 6);
            bnExport.Name = "bnExport";
            bnExport.Size = new Size(96, 27);
            bnExport.TabIndex = 9;
            bnExport.Text = "Export Data";
            bnExport.UseOsThemes = DefaultableBoolean.False;
            bnExport.Click += new EventHandler(bnExport_Click);
            // 
            // bnClose
            // 
            bnClose.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance66.Image = (object)Resources.Close16x16;
            bnClose.Appearance = (AppearanceBase)appearance66;
            bnClose.ButtonStyle = UIElementButtonStyle.WindowsVistaButton;
            bnClose.DialogResult = DialogResult.OK;
            bnClose.Location = new Point(767, 6);
            bnClose.Name = "bnClose";
            bnClose.Size = new Size(96, 27);
            bnClose.TabIndex = 10;
            bnClose.Text = "Close";
            bnClose.UseOsThemes = DefaultableBoolean.False;
            // 
            // panel2
            // 
            panel2.Controls.Add(AuditRecordCount);
            panel2.Controls.Add(bnExportToExcel);
            panel2.Controls.Add(bnPrintPreview);
            panel2.Controls.Add(bnExpandAll);
            panel2.Dock = DockStyle.Top;
            panel2.Location = new Point(0, 0);
            panel2.Name = "panel2";
            panel2.Size = new Size(875, 27);
            panel2.TabIndex = 76;
            // 
            // AuditRecordCount
            // 
            AuditRecordCount.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            AuditRecordCount.AutoSize = true;
            AuditRecordCount.Location = new Point(732, 6);
            AuditRecordCount.Name = "AuditRecordCount";
            AuditRecordCount.Size = new Size(51, 14);
            AuditRecordCount.TabIndex = 12;
            AuditRecordCount.Text = "0 records";
            // 
            // bnExportToExcel
            // 
            bnExportToExcel.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance37.Image = (object)resources.GetObject("Appearance37.Image");
            appearance37.ImageHAlign = HAlign.Center;
            appearance37.ImageVAlign = VAlign.Middle;
            bnExportToExcel.Appearance = (AppearanceBase)appearance37;
            bnExportToExcel.ButtonStyle = UIElementButtonStyle.Borderless;
            bnExportToExcel.Location = new Point(822, 4);
            bnExportToExcel.Name = "bnExportToExcel";
            bnExportToExcel.ShowFocusRect = false;
            bnExportToExcel.ShowOutline = false;
            bnExportToExcel.Size = new Size(19, 18);
            bnExportToExcel.TabIndex = 11;
            bnExportToExcel.UseOsThemes = DefaultableBoolean.False;
            bnExportToExcel.Click += new EventHandler(bnExportToExcel_Click);
            // 
            // bnPrintPreview
            // 
            bnPrintPreview.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance38.Image = (object)resources.GetObject("Appearance38.Image");
            appearance38.ImageHAlign = HAlign.Center;
            appearance38.ImageVAlign = VAlign.Middle;
            bnPrintPreview.Appearance = (AppearanceBase)appearance38;
            bnPrintPreview.ButtonStyle = UIElementButtonStyle.Borderless;
            bnPrintPreview.Location = new Point(845, 4);
            bnPrintPreview.Name = "bnPrintPreview";
            bnPrintPreview.ShowFocusRect = false;
            bnPrintPreview.ShowOutline = false;
            bnPrintPreview.Size = new Size(19, 18);
            bnPrintPreview.TabIndex = 10;
            bnPrintPreview.UseOsThemes = DefaultableBoolean.False;
            bnPrintPreview.Click += new EventHandler(bnPrintPreview_Click);
            // 
            // bnExpandAll
            // 
            bnExpandAll.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            appearance39.Image = (object)resources.GetObject("Appearance39.Image");
            appearance39.ImageHAlign = HAlign.Center;
            appearance39.ImageVAlign = VAlign.Middle;
            bnExpandAll.Appearance = (AppearanceBase)appearance39;
            bnExpandAll.ButtonStyle = UIElementButtonStyle.Borderless;
            bnExpandAll.Location = new Point(797, 4);
            bnExpandAll.Name = "bnExpandAll";
            bnExpandAll.ShowFocusRect = false;
            bnExpandAll.ShowOutline = false;
            bnExpandAll.Size = new Size(19, 18);
            bnExpandAll.TabIndex = 9;
            bnExpandAll.UseOsThemes = DefaultableBoolean.False;
            bnExpandAll.Visible = false;
            // 
            // ugLevel1Data
            // 
            appearance15.BackColor = Color.White;
            appearance15.BackColor2 = Color.FromArgb(221, 221, 221);
            appearance15.BackGradientStyle = GradientStyle.Vertical;
            appearance15.ForeColor = Color.FromArgb(21, 27, 85);
            ugLevel1Data.DisplayLayout.AddNewBox.Appearance = appearance15;
            ugLevel1Data.DisplayLayout.AddNewBox.BorderStyle = UIElementBorderStyle.None;
            appearance10.ForeColor = Color.FromArgb(21, 27, 85);
            appearance10.ImageBackground = (Image)resources.GetObject("appearance15.ImageBackground");
            appearance10.ImageBackgroundAlpha = Alpha.UseAlphaLevel;
            appearance10.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance10.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            ugLevel1Data.DisplayLayout.AddNewBox.ButtonAppearance = appearance10;
            ugLevel1Data.DisplayLayout.AddNewBox.ButtonConnectorColor = Color.FromArgb(21, 27, 85);
            ugLevel1Data.DisplayLayout.AddNewBox.ButtonStyle = UIElementButtonStyle.FlatBorderless;
            appearance16.BackColor = Color.White;
            ugLevel1Data.DisplayLayout.Appearance = appearance16;
            band0.Override.CellClickAction = CellClickAction.RowSelect;
            ugLevel1Data.DisplayLayout.BandsSerializer.Add(band0);
            appearance1.BackColor = Color.FromArgb(21, 27, 85);
            appearance1.FontData.Name = "Trebuchet MS";
            appearance1.FontData.SizeInPoints = 9F;
            appearance1.ForeColor = Color.White;
            appearance1.TextHAlignAsString = "Right";
            ugLevel1Data.DisplayLayout.CaptionAppearance = appearance1;
            ugLevel1Data.DisplayLayout.CaptionVisible = DefaultableBoolean.False;
            ugLevel1Data.DisplayLayout.FixedHeaderOffImage = (Image)resources.GetObject("ugLevel1Data.DisplayLayout.FixedHeaderOffImage");
            ugLevel1Data.DisplayLayout.FixedHeaderOnImage = (Image)resources.GetObject("ugLevel1Data.DisplayLayout.FixedHeaderOnImage");
            ugLevel1Data.DisplayLayout.FixedRowOffImage = (Image)resources.GetObject("ugLevel1Data.DisplayLayout.FixedRowOffImage");
            ugLevel1Data.DisplayLayout.FixedRowOnImage = (Image)resources.GetObject("ugLevel1Data.DisplayLayout.FixedRowOnImage");
            appearance2.FontData.BoldAsString = "True";
            appearance2.FontData.Name = "Trebuchet MS";
            appearance2.FontData.SizeInPoints = 10F;
            appearance2.ForeColor = Color.FromArgb(60, 127, 177);
            appearance2.ImageBackground = (Image)resources.GetObject("appearance16.ImageBackground");
            appearance2.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(0, 2, 0, 3);
            appearance2.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            ugLevel1Data.DisplayLayout.GroupByBox.Appearance = appearance2;
            ugLevel1Data.DisplayLayout.GroupByBox.ButtonBorderStyle = UIElementBorderStyle.None;
            ugLevel1Data.DisplayLayout.Override.AllowAddNew = AllowAddNew.No;
            ugLevel1Data.DisplayLayout.Override.AllowDelete = DefaultableBoolean.False;
            ugLevel1Data.DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False;
            ugLevel1Data.DisplayLayout.Override.BorderStyleCell = UIElementBorderStyle.None;
            ugLevel1Data.DisplayLayout.Override.BorderStyleHeader = UIElementBorderStyle.None;
            ugLevel1Data.DisplayLayout.Override.BorderStyleRow = UIElementBorderStyle.None;
            ugLevel1Data.DisplayLayout.Override.ButtonStyle = UIElementButtonStyle.FlatBorderless;
            appearance3.BackColor = Color.Transparent;
            ugLevel1Data.DisplayLayout.Override.CardAreaAppearance = appearance3;
            appearance4.BorderColor = Color.Transparent;
            appearance4.FontData.Name = "Verdana";
            ugLevel1Data.DisplayLayout.Override.CellAppearance = appearance4;
            appearance5.ForeColor = Color.FromArgb(21, 27, 85);
            appearance5.ImageBackground = (Image)resources.GetObject("appearance3.ImageBackground");
            appearance5.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(6, 3, 6, 3);
            appearance5.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            ugLevel1Data.DisplayLayout.Override.CellButtonAppearance = appearance5;
            ugLevel1Data.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect;
            ugLevel1Data.DisplayLayout.Override.ColumnAutoSizeMode = ColumnAutoSizeMode.AllRowsInBand;
            appearance6.BackColor = Color.FromArgb(240, 248, 251);
            ugLevel1Data.DisplayLayout.Override.FilterCellAppearance = appearance6;
            appearance7.ForeColor = Color.FromArgb(21, 27, 85);
            appearance7.ImageBackground = (Image)resources.GetObject("appearance5.ImageBackground");
            appearance7.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(6, 3, 6, 3);
            ugLevel1Data.DisplayLayout.Override.FilterClearButtonAppearance = appearance7;
            appearance8.BackColor = Color.FromArgb(251, 251, 251);
            appearance8.BackColorAlpha = Alpha.Opaque;
            ugLevel1Data.DisplayLayout.Override.FilterRowPromptAppearance = appearance8;
            appearance9.BackGradientStyle = GradientStyle.None;
            appearance9.FontData.BoldAsString = "True";
            appearance9.FontData.Name = "Trebuchet MS";
            appearance9.FontData.SizeInPoints = 10F;
            appearance9.ForeColor = Color.FromArgb(85, 85, 85);
            appearance9.ImageBackground = (Image)resources.GetObject("appearance7.ImageBackground");
            appearance9.ImageBackgroundStyle = ImageBackgroundStyle.Tiled;
            appearance9.TextHAlignAsString = "Left";
            appearance9.ThemedElementAlpha = Alpha.Transparent;
            ugLevel1Data.DisplayLayout.Override.HeaderAppearance = appearance9;
            ugLevel1Data.DisplayLayout.Override.HeaderClickAction = HeaderClickAction.SortMulti;
            ugLevel1Data.DisplayLayout.Override.HeaderStyle = HeaderStyle.WindowsXPCommand;
            appearance11.BorderColor = Color.Transparent;
            ugLevel1Data.DisplayLayout.Override.RowAppearance = appearance11;
            appearance12.BackColor = Color.White;
            ugLevel1Data.DisplayLayout.Override.RowSelectorAppearance = appearance12;
            appearance13.BorderColor = Color.Transparent;
            appearance13.ForeColor = Color.Black;
            ugLevel1Data.DisplayLayout.Override.SelectedCellAppearance = appearance13;
            appearance17.BorderColor = Color.Transparent;
            appearance17.ForeColor = Color.FromArgb(21, 27, 85);
            appearance17.ImageBackground = (Image)resources.GetObject("appearance11.ImageBackground");
            appearance17.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(1, 1, 1, 4);
            appearance17.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            ugLevel1Data.DisplayLayout.Override.SelectedRowAppearance = appearance17;
            ugLevel1Data.DisplayLayout.Override.SelectTypeCell = SelectType.None;
            ugLevel1Data.DisplayLayout.Override.SelectTypeCol = SelectType.None;
            ugLevel1Data.DisplayLayout.Override.SelectTypeRow = SelectType.Single;
            appearance18.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(2, 4, 2, 4);
            appearance18.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            scrollBarLook4.Appearance = appearance18;
            appearance19.ImageBackground = (Image)resources.GetObject("appearance18.ImageBackground");
            appearance19.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(3, 2, 3, 2);
            scrollBarLook4.AppearanceHorizontal = appearance19;
            appearance20.ImageBackground = (Image)resources.GetObject("appearance19.ImageBackground");
            appearance20.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(2, 3, 2, 3);
            appearance20.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            scrollBarLook4.AppearanceVertical = appearance20;
            appearance21.ImageBackground = (Image)resources.GetObject("appearance20.ImageBackground");
            appearance21.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(0, 2, 0, 1);
            scrollBarLook4.TrackAppearanceHorizontal = appearance21;
            appearance64.ImageBackground = (Image)resources.GetObject("appearance21.ImageBackground");
            appearance64.ImageBackgroundStretchMargins = new ImageBackgroundStretchMargins(2, 0, 1, 0);
            appearance64.ImageBackgroundStyle = ImageBackgroundStyle.Stretched;
            scrollBarLook4.TrackAppearanceVertical = appearance64;
            ugLevel1Data.DisplayLayout.ScrollBarLook = scrollBarLook4;
            ugLevel1Data.DisplayLayout.ScrollBounds = ScrollBounds.ScrollToFill;
            ugLevel1Data.DisplayLayout.ScrollStyle = ScrollStyle.Immediate;
            ugLevel1Data.DisplayLayout.TabNavigation = TabNavigation.NextControl;
            ugLevel1Data.DisplayLayout.ViewStyle = ViewStyle.SingleBand;
            ugLevel1Data.Dock = DockStyle.Fill;
            ugLevel1Data.Font = new Font("Microsoft Sans Serif", 8.25F);
            ugLevel1Data.Location = new Point(0, 27);
            ugLevel1Data.Name = "ugLevel1Data";
            ugLevel1Data.Size = new Size(875, 377);
            ugLevel1Data.TabIndex = 77;
            ugLevel1Data.Text = "Grid Caption Area";
            ugLevel1Data.UseOsThemes = DefaultableBoolean.False;
            ugLevel1Data.InitializeLayout += new InitializeLayoutEventHandler(ugLevel1Data_InitializeLayout);
            ugLevel1Data.DoubleClickRow += new DoubleClickRowEventHandler(ugLevel1Data_DoubleClickRow);
            // 
            // uDataSource
            // 
            uDataSource.AllowAdd = false;
            uDataSource.AllowDelete = false;
            uDataSource.ReadOnly = true;
            uDataSource.InitializeRowsCollection += new InitializeRowsCollectionEventHandler(uDataSource_InitializeRowsCollection);
            uDataSource.CellDataRequested += new CellDataRequestedEventHandler(uDataSource_CellDataRequested);
            // 
            // DrillInLevel1Dlg
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = bnClose;
            ClientSize = new Size(875, 443);
            Controls.Add(ugLevel1Data);
            Controls.Add(panel2);
            Controls.Add(panel1);
            Icon = (Icon)resources.GetObject("$this.Icon");
            Name = "DrillInLevel1Dlg";
            StartPosition = FormStartPosition.CenterParent;
            Text = "Research - Level 2";
            Load += new EventHandler(DrillInLevel1Dlg_Load);
            panel1.ResumeLayout(false);
            panel2.ResumeLayout(false);
            panel2.PerformLayout();
            ((ISupportInitialize)ugLevel1Data).EndInit();
            ((ISupportInitialize)uDataSource).EndInit();
            ResumeLayout(false);
        }

        /// <summary>
        /// These are declared nullable but assigned in InitializeComponent, which is why later code
        /// dereferences them with "!".
        /// </summary>
        private IContainer? components;
        private Panel? panel1;
        internal UltraButton? bnExport;
        internal UltraButton? bnClose;
        private Panel? panel2;
        internal UltraLabel? AuditRecordCount;
        private UltraButton? bnExportToExcel;
        private UltraButton? bnPrintPreview;
        private UltraButton? bnExpandAll;
        private UltraGrid? ugLevel1Data;
        internal UltraDataSource? uDataSource;

        public DrillInLevel1Dlg(DataTable dt, SQLiteConnection conn)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            m_conn = conn;
            m_dt = dt;

            // The fields are set before InitializeComponent, but nothing reads them until the Load
            // event fires.
            InitializeComponent();
        }

        void SetupDataSource()
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            uDataSource!.ReadOnly = true;

            uDataSource.Rows.Clear();

            // Columns are only built while the band is empty, so a repeat call keeps the existing
            // schema and only resets the rows.
            if (uDataSource.Band.Columns.Count == 0)
            {
                uDataSource.Band.Columns.Clear();
                uDataSource.Band.ChildBands.Clear();

                foreach (DataColumn column in m_dt!.Columns)
                {
                    // Columns whose names contain "PivotGrid" are left out of the grid.
                    if (!column.ColumnName.Contains("PivotGrid"))
                        uDataSource.Band.Columns.Add(column.ColumnName, column.DataType);
                }
            }

            // Creates virtual rows only. For example, 250 table rows become 250 grid rows whose
            // values come later from CellDataRequested.
            uDataSource.Rows.SetCount(m_dt!.Rows.Count);
        }

        private void DrillInLevel1Dlg_Load(object sender, EventArgs e)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            SetupDataSource();

            // Binding after SetupDataSource lets the grid pick up the final columns and row count.
            ugLevel1Data!.DataSource = uDataSource;
            ugLevel1Data.DataBind();

            UpdateRecordCount();
        }

        void UpdateRecordCount()
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            // Counts only rows that pass the current filter and are not group-by rows. The format
            // turns 1234567 into "1,234,567" and 0 into "0".
            int count = ugLevel1Data!.Rows.GetFilteredInNonGroupByRows().Length;
            AuditRecordCount!.Text = count.ToString("###,###,##0") + " records";
        }

        string CellToString(UltraGridCell ugc)
        {
            var o = ugc.Value;
            string s = "";

            switch (o.GetType().Name)
            {
                case "Boolean":
                case "Byte":
                case "UInt16":
                case "UInt32":
                case "UInt64":
                case "SByte":
                case "Int16":
                case "Int32":
                case "Int64":
                case "Char":
                case "Single":
                case "Double":
                case "Decimal":
                case "DateTime":
                case "Byte[]":
                case "Char[]":
                    s = o.ToString();
                    break;

                case "String":
                    s = "'" + o.ToString().Replace("'", "''") + "'";
                    break;

                default:
                    s = o.ToString();
                    break;
            }
            return s;
        }

        private void ugLevel1Data_DoubleClickRow(object sender, DoubleClickRowEventArgs e)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            string whereClause = "";
            SQLiteCommand cmd = new SQLiteCommand(m_conn);
            int paramIndex = 0;
            foreach (UltraGridCell cell in e.Row.Cells)
            {
                string key = cell.Column.Key;
                // The Count column and PivotGrid helper columns do not take part in the match.
                if (key == "Count" || key.Contains("PivotGrid"))
                    continue;

                // Bracket-quotes the column name and doubles any "]", so the column a]b becomes
                // [a]]b].
                key = "[" + key.Replace("]", "]]") + "]";
                string value = "@p" + paramIndex++;
                // Values are bound as @p0, @p1 and so on, with null mapped to DBNull. SQLite's
                // "is" compares equal values and also matches NULL to NULL, so a row with Month=3
                // and User=null yields "[Month] is @p0 and [User] is @p1".
                cmd.Parameters.AddWithValue(value, cell.Value ?? DBNull.Value);
                if (whereClause.Length > 0)
                    whereClause = whereClause + " and " + key + " is " + value;
                else
                    whereClause = key + " is " + value;
            }

            string where = " where " + whereClause;
            string query = Resources.DrillDownQueryBase + where;
            cmd.CommandText = query;
            SQLiteDataAdapter da = new SQLiteDataAdapter(cmd);
            DataTable sourceTable = new DataTable();
            try {
                sourceTable.BeginLoadData();
                // Loads at most 1,000,000 records, starting at the first.
                da.Fill(0, 1000000, sourceTable);
                sourceTable.EndLoadData();
                } 
            catch (Exception error) {
                // The error is only traced. The details dialog still opens with whatever rows were
                // loaded, which may be none.
                Trace.WriteLine(error);
                }

            DetailsDlg details = new DetailsDlg(sourceTable);
            details.ShowDialog();
        }

        private void bnExportToExcel_Click(object sender, EventArgs e)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            FileSureUtility.SaveToExcelFile(ugLevel1Data!, "Level2");
        }

        private void bnPrintPreview_Click(object sender, EventArgs e)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            // Both objects are registered in components, so they are disposed with the form; each
            // click adds a new pair.
            UltraGridPrintDocument _document = new UltraGridPrintDocument(components);
            UltraPrintPreviewDialog _previewDialog = new UltraPrintPreviewDialog(components);

            System.Windows.Forms.PrintDialog dialog = new System.Windows.Forms.PrintDialog();
            dialog.UseEXDialog = true;
            // If the user cancels the printer dialog, the handler returns before the document or
            // preview is set up.
            if (dialog.ShowDialog() != System.Windows.Forms.DialogResult.OK)
                return;

            _document.PrinterSettings = dialog.PrinterSettings;

            _document.Grid = ugLevel1Data;

            // Prints in landscape with 50-unit left and right margins.
            _document.DefaultPageSettings.Landscape = true;
            _document.DefaultPageSettings.Margins.Left = 50;
            _document.DefaultPageSettings.Margins.Right = 50;

            _previewDialog.Document = _document;
            _previewDialog.Name = "PrintPreviewDialog";
            _previewDialog.PreviewSettings.Zoom = 1.0;
            _previewDialog.Document.DocumentName = "Level2";
            _previewDialog.Text = "text";

            _previewDialog.ShowDialog(this);
        }

        private void bnExport_Click(object sender, EventArgs e)
        {
            using var logcall = RALRAREXLog.Log.InfoCall();

            // Exports m_dt rather than the grid, so grid sorting and filtering do not affect the
            // file.
            SaveFileDialog saveFileDialog = new SaveFileDialog();
            saveFileDialog.Filter = "Comma Separated files (*.csv)|*.csv|Extended Markup Language files (*.xml)|*.xml|Hypertext Markup Language (*.htm)|*.htm|Microsoft Excel (*.xls)|*.xls|Microsoft Access (*.mdb)|*.mdb";
            saveFileDialog.FilterIndex = 1;
            saveFileDialog.RestoreDirectory = true;
            saveFileDialog.FileName = "Level2";

            if (saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    // FilterIndex is 1-based and follows the order of the Filter string: 1 is CSV,
                    // 2 XML, 3 HTML, 4 Excel and 5 Access.
                    switch (saveFileDialog.FilterIndex)
                    {
                        case 1:
                            DataTableExport.ExportToCSV(m_dt!, saveFileDialog.FileName);
                            break;

                        case 2:
                            DataTableExport.ExportToXML(m_dt!, saveFileDialog.FileName);
                            break;

                        case 3:
                            DataTableExport.ExportToHTML(m_dt!, saveFileDialog.FileName);
                            break;

                        case 4:
                            DataTableExport.ExportToExcel(m_dt!, saveFileDialog.FileName, FileSureConfiguration.ProductName);
                            break;

                        case 5:
                            string rootPath = FileSureConfiguration.GetRootPath();
                            // The Access export is given BlankUFAT.mdb from the configured root
                            // path.
                            rootPath = System.IO.Path.Combine(rootPath, "BlankUFAT.mdb");
                            DataTableExport.ExportToAccess(m_dt!, saveFileDialog.FileName, rootPath);
                            break;

                        default:
                            MessageBox.Show("Unsupported Export option encountered.");
                            break;
                    }
                }
                catch (Exception ex)
                {
                    // Any export failure is shown to the user with the file name and the exception
                    // message.
                    MessageBox.Show("Unable to save file:" + saveFileDialog.FileName + "\nDetails: " + ex.Message, "Problem Saving File");
                }
            }
        }

        private void uDataSource_CellDataRequested(object sender, CellDataRequestedEventArgs e)
        {
            // With caching off, every request re-reads m_dt. Grid row N maps to table row N, and
            // column keys equal the DataColumn names because SetupDataSource created the columns
            // from them.
            e.CacheData = false;

            DataRow row = m_dt!.Rows[e.Row.Index];
            e.Data = row[e.Column.Key];
        }

        private void uDataSource_InitializeRowsCollection(object sender, InitializeRowsCollectionEventArgs e)
        {
            // Starts the collection with one row; SetupDataSource sets the real count from the
            // table on Load.
            e.Rows.SetCount(1);
        }

        private void ugLevel1Data_InitializeLayout(object sender, InitializeLayoutEventArgs e)
        {
            // Expects the table to have a column keyed Month, and gives that column's editor a
            // GridDataFilter for converting its values.
            e.Layout.Bands[0].Columns["Month"].Editor.DataFilter = new GridDataFilter();
        }
    }
}
