// Stand-in for Infragistics.Win.UltraWinEditors (UltraTextEditor, UltraCheckEditor,
// UltraNumericEditor, UltraPictureBox; Infragistics NetAdvantage, not served), built on TextBox,
// CheckBox, NumericUpDown and PictureBox. The numeric editor's Value is a boxed int.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        public event EventHandler ValueChanged;

        public bool AlwaysInEditMode { get; set; }
        public Appearance Appearance { get; set; } = new Appearance();

        public object Value
        {
            get { return Text; }
            set { Text = Convert.ToString(value); }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            ValueChanged?.Invoke(this, e);
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        /// <summary>The back colour the editor draws with.</summary>
        public Color BackColorInternal
        {
            get { return BackColor; }
            set { BackColor = value; }
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class UltraNumericEditor : NumericUpDown, ISupportInitialize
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

        /// <summary>The input mask, e.g. "nnn": at most as many digits as it has n's.</summary>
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

    public class UltraPictureBox : PictureBox, ISupportInitialize
    {
        /// <summary>The picture: an Image (anything else shows none).</summary>
        public new object Image
        {
            get { return base.Image; }
            set { base.Image = value as Image; }
        }

        public Color BorderShadowColor { get; set; }

        public UltraPictureBox()
        {
            SizeMode = PictureBoxSizeMode.Zoom;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }
}
