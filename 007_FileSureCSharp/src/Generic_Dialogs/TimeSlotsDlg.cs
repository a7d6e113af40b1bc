/*
 * Shows a week of half-hour slots as a 7 × 48 grid that the user toggles by clicking, and converts
 * between a bit-packed byte list and a bool array. The constructor unpacks the bytes into m_cells,
 * builds the columns and rows, and paints each cell. Clicks and Clear all change m_cells and
 * repaint. Slots packs m_cells again each time it is read.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using Utility;

namespace FileSureCSharp.Generic_Dialogs
{
    /// <summary>
    /// The half-hour slots of a week (7 days × 48, Sunday first): a cell a slot, coloured when it is
    /// set; a click toggles it. Slots holds them as 42 bytes, slot day × 48 + half-hour in the bit
    /// 0x80 >> (index % 8) of byte index / 8 (as the rules' time cells).
    /// </summary>
    public partial class TimeSlotsDlg : Form
    {
        public const int SlotsPerDay = 48;
        public const int SlotCount = 7 * SlotsPerDay;

        private readonly bool[] m_cells = new bool[SlotCount];

        public TimeSlotsDlg(List<byte> slots)
        {
            using (RALRAREXLog.Log.InfoCall())
            {
                InitializeComponent();
                // A null list, or one shorter than 42 bytes, leaves the uncovered slots unset, and
                // bytes past 42 are ignored. For example, Monday 09:30 is day 1, slot 19, index
                // 67, so it is byte 8, bit 0x80 >> 3 = 0x10.
                for (int i = 0; i < SlotCount; i++)
                    m_cells[i] = slots != null && i / 8 < slots.Count && (slots[i / 8] & (0x80 >> (i % 8))) != 0;

                for (int slot = 0; slot < SlotsPerDay; slot++)
                {
                    // Every fourth column (each two hours) gets the hour as its header: slot 0
                    // shows 0, slot 4 shows 2 and slot 44 shows 22.
                    var column = new DataGridViewTextBoxColumn { Width = 14, SortMode = DataGridViewColumnSortMode.NotSortable, HeaderText = slot % 4 == 0 ? (slot / 2).ToString() : "" };
                    dgvSlots.Columns.Add(column);
                }
                for (int day = 0; day < 7; day++)
                {
                    dgvSlots.Rows.Add();
                    // AbbreviatedDayNames starts at Sunday, which matches day 0 of the slot
                    // layout.
                    dgvSlots.Rows[day].HeaderCell.Value = CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames[day];
                    for (int slot = 0; slot < SlotsPerDay; slot++)
                        ShowCell(day, slot);
                }
            }
        }

        /// <summary>The slots as 42 bytes.</summary>
        public List<byte> Slots
        {
            get
            {
                var bytes = new byte[SlotCount / 8];
                for (int i = 0; i < SlotCount; i++)
                    if (m_cells[i])
                        bytes[i / 8] |= (byte)(0x80 >> (i % 8));
                return new List<byte>(bytes);
            }
        }

        private void ShowCell(int day, int slot)
        {
            DataGridViewCell cell = dgvSlots.Rows[day].Cells[slot];
            bool set = m_cells[day * SlotsPerDay + slot];
            cell.Style.BackColor = set ? Color.SteelBlue : Color.White;
            // The selection colour matches the back colour, so a clicked cell keeps showing its
            // state instead of the highlight.
            cell.Style.SelectionBackColor = set ? Color.SteelBlue : Color.White;
            // For example, slot 19 gives 09:30 after the row's day name.
            cell.ToolTipText = string.Format("{0} {1:00}:{2:00}", dgvSlots.Rows[day].HeaderCell.Value, slot / 2, (slot % 2) * 30);
        }

        private void dgvSlots_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // Header clicks report -1 for the row or column, which would index outside m_cells.
            if (e.RowIndex < 0 || e.ColumnIndex < 0)
                return;
            int index = e.RowIndex * SlotsPerDay + e.ColumnIndex;
            m_cells[index] = !m_cells[index];
            ShowCell(e.RowIndex, e.ColumnIndex);
        }

        private void bnClear_Click(object sender, EventArgs e)
        {
            for (int i = 0; i < SlotCount; i++)
                m_cells[i] = false;
            for (int day = 0; day < 7; day++)
                for (int slot = 0; slot < SlotsPerDay; slot++)
                    ShowCell(day, slot);
        }
    }
}
