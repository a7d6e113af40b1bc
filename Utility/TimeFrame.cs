/*
 * Edits a weekly schedule as 336 half-hour flags in m_cells, at index day × 48 + slot with Sunday
 * as day 0. CellSize divides the client area left after the day labels and the hour header, and
 * painting and CellAt hit testing both use it, so what is drawn and what is clicked line up. Mouse
 * down picks a value, moves while the button is held write it, and mouse up ends the drag; each
 * change calls Invalidate to repaint. Cells and CellsAsBytes read or replace the whole grid.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>
    /// The week as a grid of half-hours, Sunday to Saturday × 48, that a rule applies in. A click
    /// turns a cell on or off and dragging carries that over the cells passed. CellsAsBytes holds the
    /// grid as 42 bytes, 6 a day, the first half-hour of a byte in its high bit.
    /// </summary>
    public class TimeFrame : UserControl
    {
        private const int Days = 7;
        private const int SlotsPerDay = 48;
        private const int LabelWidth = 34;
        private const int HeaderHeight = 16;
        private static readonly string[] DayNames = { "Sun", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat" };

        private bool[] m_cells = new bool[Days * SlotsPerDay];
        /// <summary>
        /// m_hotCell is the cell under the pointer, -1 for none; m_bDragValue is the value a drag
        /// writes.
        /// </summary>
        private int m_hotCell = -1;
        private bool m_bDragValue;
        private bool m_bDragging;

        public TimeFrame()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.AllPaintingInWmPaint, true);
        }

        public Color GridBack { get; set; } = Color.White;
        public Color HotTrack { get; set; } = Color.Red;
        public Color Selected { get; set; } = SystemColors.Highlight;

        public bool[] Cells
        {
            // Returns a copy, so changing the returned array doesn't change the grid.
            get { return (bool[])m_cells.Clone(); }
            set
            {
                m_cells = new bool[Days * SlotsPerDay];
                if (value != null)
                    Array.Copy(value, m_cells, Math.Min(value.Length, m_cells.Length));
                Invalidate();
            }
        }

        public byte[] CellsAsBytes
        {
            get
            {
                // 336 cells give 42 bytes; cell 49 (Monday 00:30) lands in byte 6 with the mask
                // 0x80 >> 1 = 0x40.
                var bytes = new byte[m_cells.Length / 8];
                for (int i = 0; i < m_cells.Length; i++)
                    if (m_cells[i])
                        bytes[i / 8] |= (byte)(0x80 >> (i % 8));
                return bytes;
            }
            set
            {
                var cells = new bool[Days * SlotsPerDay];
                // Stops at the end of the grid or of the array, whichever comes first; null turns
                // every cell off.
                for (int i = 0; value != null && i < cells.Length && i / 8 < value.Length; i++)
                    cells[i] = (value[i / 8] & (0x80 >> (i % 8))) != 0;
                m_cells = cells;
                Invalidate();
            }
        }

        private SizeF CellSize
        {
            get
            {
                // The 1 leaves room for the last grid line; at a client size of 515 × 157 each
                // cell is 10 × 20. Each side is at least 1 pixel when the control is tiny.
                return new SizeF(Math.Max(1f, (ClientSize.Width - LabelWidth - 1) / (float)SlotsPerDay),
                    Math.Max(1f, (ClientSize.Height - HeaderHeight - 1) / (float)Days));
            }
        }

        private int CellAt(Point p)
        {
            SizeF size = CellSize;
            int slot = (int)((p.X - LabelWidth) / size.Width);
            int day = (int)((p.Y - HeaderHeight) / size.Height);
            // Points left of or above the grid are rejected here because the cast truncates toward
            // zero and would put them in slot or day 0. With 10 × 20 cells, (45, 40) gives slot 1
            // and day 1, so cell 49.
            if (p.X < LabelWidth || p.Y < HeaderHeight || slot >= SlotsPerDay || day >= Days)
                return -1;
            return day * SlotsPerDay + slot;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            SizeF size = CellSize;
            for (int hour = 0; hour < 24; hour += 3)
                e.Graphics.DrawString(hour.ToString(), Font, SystemBrushes.ControlText, LabelWidth + hour * 2 * size.Width, 0);
            using (var back = new SolidBrush(GridBack))
            using (var selected = new SolidBrush(Selected))
            using (var hot = new Pen(HotTrack))
            {
                for (int day = 0; day < Days; day++)
                {
                    float y = HeaderHeight + day * size.Height;
                    e.Graphics.DrawString(DayNames[day], Font, SystemBrushes.ControlText, 0, y);
                    for (int slot = 0; slot < SlotsPerDay; slot++)
                    {
                        int cell = day * SlotsPerDay + slot;
                        var rect = new RectangleF(LabelWidth + slot * size.Width, y, size.Width, size.Height);
                        e.Graphics.FillRectangle(m_cells[cell] ? selected : back, rect);
                        e.Graphics.DrawRectangle(cell == m_hotCell ? hot : SystemPens.ControlDark, rect.X, rect.Y, rect.Width, rect.Height);
                    }
                }
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            int cell = CellAt(e.Location);
            if (cell < 0 || e.Button != MouseButtons.Left)
                return;
            // The drag writes the opposite of the clicked cell's value, so dragging from an off
            // cell turns every cell passed on.
            m_bDragValue = !m_cells[cell];
            m_bDragging = true;
            m_cells[cell] = m_bDragValue;
            Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            int cell = CellAt(e.Location);
            if (m_bDragging && cell >= 0)
                m_cells[cell] = m_bDragValue;
            // While dragging, the control repaints on every move because cells may have changed;
            // otherwise it repaints only when the highlighted cell changes.
            if (cell != m_hotCell || m_bDragging)
            {
                m_hotCell = cell;
                Invalidate();
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            m_bDragging = false;
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            m_hotCell = -1;
            Invalidate();
        }
    }
}
