// Stand-in for the parts of Infragistics.Win.UltraWinEditors (Infragistics NetAdvantage, not served)
// that the dialog library (007) uses: UltraNumericEditor, built on NumericUpDown, whose Value is a
// boxed int; the text editor's multi-line and selection members and its ValueChanged; the check
// editor's back colour; the picture box's Image.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public partial class UltraTextEditor
    {
        public event EventHandler ValueChanged;

        public bool AlwaysInEditMode { get; set; }

        public bool Multiline
        {
            get { return m_textBox.Multiline; }
            set { m_textBox.Multiline = value; m_textBox.ScrollBars = value ? ScrollBars.Vertical : ScrollBars.None; }
        }

        public bool AcceptsReturn
        {
            get { return m_textBox.AcceptsReturn; }
            set { m_textBox.AcceptsReturn = value; }
        }

        public bool AcceptsTab
        {
            get { return m_textBox.AcceptsTab; }
            set { m_textBox.AcceptsTab = value; }
        }

        /// <summary>The selected text; setting it replaces the selection (at the caret when nothing is selected).</summary>
        public string SelectedText
        {
            get { return m_textBox.SelectedText; }
            set { m_textBox.SelectedText = value; }
        }

        public override ContextMenuStrip ContextMenuStrip
        {
            get { return m_textBox.ContextMenuStrip; }
            set { m_textBox.ContextMenuStrip = value; }
        }

        private void TextBox_TextChanged(object sender, EventArgs e)
        {
            OnTextChanged(e);
            ValueChanged?.Invoke(this, e);
        }
    }

    public partial class UltraCheckEditor
    {
        /// <summary>The back colour the editor draws with.</summary>
        public Color BackColorInternal
        {
            get { return BackColor; }
            set { BackColor = value; }
        }
    }

    public partial class UltraPictureBox
    {
        /// <summary>The picture shown: an Image (anything else shows none).</summary>
        public object Image
        {
            get { return DefaultImage; }
            set { DefaultImage = value as Image; }
        }
    }

    public partial class UltraNumericEditor : NumericUpDown, ISupportInitialize
    {
        public UltraNumericEditor()
        {
            Minimum = int.MinValue;
            Maximum = int.MaxValue;
        }

        /// <summary>The value, a boxed int.</summary>
        public new object Value
        {
            get { return decimal.ToInt32(base.Value); }
            set { base.Value = Math.Max(Minimum, Math.Min(Maximum, Convert.ToDecimal(value))); }
        }

        /// <summary>The text; text set in code is the value.</summary>
        public override string Text
        {
            get { return base.Text; }
            set { Value = value; base.Text = value; }
        }

        public object MinValue
        {
            get { return decimal.ToInt32(Minimum); }
            set { Minimum = Convert.ToDecimal(value); }
        }

        public object MaxValue
        {
            get { return decimal.ToInt32(Maximum); }
            set { Maximum = Convert.ToDecimal(value); }
        }

        /// <summary>The input mask, e.g. "nnn".</summary>
        public string MaskInput { get; set; } = "";
        public char PromptChar { get; set; } = '_';
        public ButtonDisplayStyle SpinButtonDisplayStyle { get; set; }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public partial class UltraMaskedEdit
    {
        /// <summary>Whether the editor may be left empty.</summary>
        public bool Nullable { get; set; }
    }
}
