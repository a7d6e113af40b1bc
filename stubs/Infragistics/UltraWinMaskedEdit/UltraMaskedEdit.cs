// Stand-in for Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit: a spin box for an integer between
// MinValue and MaxValue (EditAs Integer); Value is the number, Text its digits.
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

        public new object Value
        {
            get { return (int)base.Value; }
            set { base.Value = Convert.ToDecimal(value); }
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
