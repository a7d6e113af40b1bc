// Stand-in for Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit (Infragistics NetAdvantage, not
// served), built on TextBox: a number edited as text, taking only digits (and a leading minus for
// EditAs Integer), at most as many as its input mask has n's, kept between MinValue and MaxValue.
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum EditAsType
    {
        UseSpecifiedMask,
        Integer,
        UnsignedInt,
        Double,
        String,
    }

    public class UltraMaskedEdit : TextBox
    {
        private string m_inputMask = "";

        public event EventHandler ValueChanged;

        public EditAsType EditAs { get; set; }
        public char PromptChar { get; set; } = '_';
        public bool Nullable { get; set; } = true;
        public object MinValue { get; set; }
        public object MaxValue { get; set; }

        public string InputMask
        {
            get { return m_inputMask; }
            set
            {
                m_inputMask = value ?? "";
                int digits = m_inputMask.Split('n').Length - 1;
                MaxLength = digits > 0 ? digits + (EditAs == EditAsType.Integer ? 1 : 0) : 32767;
            }
        }

        /// <summary>The number shown, or DBNull when the text is empty.</summary>
        public object Value
        {
            get
            {
                if (long.TryParse(Text.Trim(), out long number))
                    return (int)Math.Max(int.MinValue, Math.Min(int.MaxValue, number));
                return DBNull.Value;
            }
            set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); }
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            bool allowed = char.IsControl(e.KeyChar) || char.IsDigit(e.KeyChar)
                || (e.KeyChar == '-' && EditAs == EditAsType.Integer && SelectionStart == 0);
            e.Handled = !allowed;
            base.OnKeyPress(e);
        }

        /// <summary>On leaving, a number outside MinValue and MaxValue is brought inside.</summary>
        protected override void OnValidating(System.ComponentModel.CancelEventArgs e)
        {
            if (Value is int number)
            {
                if (MinValue != null && number < Convert.ToInt32(MinValue))
                    Text = Convert.ToString(MinValue);
                else if (MaxValue != null && number > Convert.ToInt32(MaxValue))
                    Text = Convert.ToString(MaxValue);
            }
            base.OnValidating(e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            ValueChanged?.Invoke(this, e);
        }
    }
}
