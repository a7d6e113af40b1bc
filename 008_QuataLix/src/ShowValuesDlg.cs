/*
 * Shows a read-only two-column list, one row per TwoStrings pair in list order, with Name in the
 * first column and Value in the second.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace QuataLix
{
	//-------------------------------------------------------------------
	public class TwoStrings
	{
		public string Name;
		public string Value;

		public TwoStrings(string name, string value)
		{
			Name = name;
			Value = value;
		}
	}

	//-------------------------------------------------------------------
	/// <summary>Lists name and value pairs, such as the details of a blocked operation.</summary>
	public class ShowValuesDlg : Form
	{
		//-------------------------------------------------------------------
		public ShowValuesDlg(List<TwoStrings> values)
		{
			Text = "Details";
			StartPosition = FormStartPosition.CenterParent;
			ClientSize = new Size(520, 200);

			ListView lvValues = new ListView { View = View.Details, FullRowSelect = true, Dock = DockStyle.Fill };
			lvValues.Columns.Add("Name", 100);
			lvValues.Columns.Add("Value", 400);
			foreach (TwoStrings value in values)
			{
				lvValues.Items.Add(new ListViewItem(new string[] { value.Name, value.Value }));
			}

			Button bnClose = new Button { Text = "&Close", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
			Controls.Add(lvValues);
			Controls.Add(bnClose);
			// One button is both accept and cancel, so Enter, Esc and a click all close the dialog
			// with DialogResult.OK.
			AcceptButton = CancelButton = bnClose;
		}
	}
}
