// Stand-in for Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit: a spin box for an integer between
// MinValue and MaxValue (EditAs Integer); Value is the number the box shows (typed or spun), Text its
// digits. As in the control, a value the code sets outside MinValue and MaxValue is held and shown until
// the user edits it; only what the user enters is kept within them.
using System;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
    public enum EditAsType { UseSpecifiedMask, Integer, UnsignedInt, UnsignedInteger, Int16, Double, Decimal }

    public partial class UltraMaskedEdit : NumericUpDown
    {
        public EditAsType EditAs { get; set; }
        public string InputMask { get; set; }
        public char PromptChar { get; set; }
        public Appearance MaskLiteralsAppearance { get; set; }
        public SpinButtonDisplayStyle SpinButtonDisplayStyle { get; set; }

        public new object MinValue
        {
            get { return Minimum; }
            set { Minimum = Convert.ToDecimal(value); }
        }

        public new object MaxValue
        {
            get { return Maximum; }
            set { Maximum = Convert.ToDecimal(value); }
        }

        private decimal? m_heldValue;

        public new object Value
        {
            get
            {
                if (!m_heldValue.HasValue)
                    ValidateEditText();
                return (int)(m_heldValue ?? base.Value);
            }
            set
            {
                decimal number = Convert.ToDecimal(value);
                m_heldValue = number < Minimum || number > Maximum ? number : (decimal?)null;
                if (m_heldValue.HasValue)
                    base.Text = number.ToString();
                else
                {
                    base.Value = number;
                    UpdateEditText();
                }
            }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            if (m_heldValue.HasValue && base.Text != m_heldValue.Value.ToString())
                m_heldValue = null;
            base.OnTextChanged(e);
        }

        public override string Text
        {
            get { return base.Text; }
            set
            {
                base.Text = value;
                if (decimal.TryParse(value, out decimal number) && number >= Minimum && number <= Maximum)
                    base.Value = number;
            }
        }
    }
}
