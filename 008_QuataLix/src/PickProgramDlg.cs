/*
 * Builds a program picker in code. Picking a name in the list copies it into the text box above,
 * and Filter reads or presets that text, which the user may also type freely. OK, Enter and
 * double-click close with DialogResult.OK; Cancel and Esc close with Cancel. The caller should
 * therefore check the result before reading Filter.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace QuataLix
{
	//-------------------------------------------------------------------
	/// <summary>Picks a program from a list (or types one); Filter holds the choice.</summary>
	public class PickProgramDlg : Form
	{
		private ListBox lbPrograms;
		private TextBox tbFilter;

		//-------------------------------------------------------------------
		public PickProgramDlg(List<string> programs)
		{
			Text = "Pick a program";
			StartPosition = FormStartPosition.CenterParent;
			ClientSize = new Size(480, 300);

			lbPrograms = new ListBox { Dock = DockStyle.Fill };
			// Names appear in the given order, duplicates included.
			lbPrograms.Items.AddRange(programs.ToArray());
			lbPrograms.SelectedIndexChanged += new EventHandler(lbPrograms_SelectedIndexChanged);
			lbPrograms.DoubleClick += delegate { DialogResult = DialogResult.OK; };
			tbFilter = new TextBox { Dock = DockStyle.Top };

			Panel pnButtons = new Panel { Dock = DockStyle.Bottom, Height = 32 };
			Button bnOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Bounds = new Rectangle(312, 5, 75, 23) };
			Button bnCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Bounds = new Rectangle(393, 5, 75, 23) };
			pnButtons.Controls.AddRange(new Control[] { bnOK, bnCancel });

			// The Fill list is added first because docking lays out the last-added control first,
			// so the box and the button panel claim their edges before the list takes what is
			// left.
			Controls.Add(lbPrograms);
			Controls.Add(tbFilter);
			Controls.Add(pnButtons);
			AcceptButton = bnOK;
			CancelButton = bnCancel;
		}
		//-------------------------------------------------------------------
		public string Filter
		{
			get { return tbFilter.Text; }
			set { tbFilter.Text = value; }
		}
		//-------------------------------------------------------------------
		private void lbPrograms_SelectedIndexChanged(object sender, EventArgs e)
		{
			// SelectedItem is null when the selection is cleared, and the typed text is then kept.
			if (lbPrograms.SelectedItem != null)
			{
				tbFilter.Text = lbPrograms.SelectedItem.ToString();
			}
		}
	}
}
