using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Utility
{
    /// <summary>A combo item: a number shown as its text.</summary>
    public class IntString
    {
        public int m_iValue;
        public string m_string;

        public IntString(int value, string text)
        {
            m_iValue = value;
            m_string = text;
        }

        public override string ToString()
        {
            return m_string;
        }
    }

    public static partial class WinFormFunctions
    {
        /// <summary>Selects the IntString item whose value is value (none when there is no such item).</summary>
        public static void SelectIntString(ComboBox combo, int value)
        {
            for (int i = 0; i < combo.Items.Count; i++)
            {
                if (combo.Items[i] is IntString item && item.m_iValue == value)
                {
                    combo.SelectedIndex = i;
                    return;
                }
            }
            combo.SelectedIndex = -1;
        }

        /// <summary>The selected item, or the item whose text is the combo's text.</summary>
        public static IntString SelectedIntString(ComboBox combo)
        {
            if (combo.SelectedItem is IntString selected)
                return selected;
            foreach (object item in combo.Items)
                if (item is IntString intString && string.Equals(intString.m_string, combo.Text, StringComparison.OrdinalIgnoreCase))
                    return intString;
            return null;
        }
    }

    /// <summary>A list of strings that holds each string once, whatever its case.</summary>
    public class CaseLessList : List<string>
    {
        public void AddString(string s)
        {
            if (!Exists(x => string.Equals(x, s, StringComparison.OrdinalIgnoreCase)))
                Add(s);
        }
    }

}
