// Stand-in for the Infragistics.Win types that the dialog library (007) uses besides the other
// parts': the spin-button display enum, the appearance base type and members, the editor data filter
// that converts a cell's value for display, and namespaces the dialogs name in their usings.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
    public enum ButtonDisplayStyle { Always, Never, OnMouseEnter, OnMouseEnterOrFocus, OnFocus }

    /// <summary>The base of the appearance types.</summary>
    public abstract class AppearanceBase
    {
        private object m_image;

        /// <summary>An index into the owner's image list, or an Image.</summary>
        public object Image
        {
            get { return m_image; }
            set
            {
                m_image = value;
                ImageChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        internal event EventHandler ImageChanged;
    }

    public partial class Appearance : AppearanceBase
    {
        public int AlphaLevel { get; set; }
        public string TextVAlignAsString { get; set; }
    }

    public enum ConversionDirection
    {
        EditorToOwner,
        OwnerToEditor,
        DisplayToEditor,
        EditorToDisplay,
    }

    public class EditorDataFilterConvertArgs
    {
        public EditorDataFilterConvertArgs(object value, ConversionDirection direction, object context)
        {
            Value = value;
            Direction = direction;
            Context = context;
        }

        public object Value { get; set; }
        public ConversionDirection Direction { get; private set; }

        /// <summary>What the value belongs to: the grid cell.</summary>
        public object Context { get; private set; }

        /// <summary>Set by the filter when it converted the value.</summary>
        public bool Handled { get; set; }
    }

    /// <summary>Converts values between an owner (a grid cell) and its editor.</summary>
    public interface IEditorDataFilter
    {
        object Convert(EditorDataFilterConvertArgs args);
    }

    /// <summary>The editor that shows a column's values; its data filter converts them.</summary>
    public class EmbeddableEditorBase
    {
        public IEditorDataFilter DataFilter { get; set; }
    }
}

namespace Infragistics.Shared
{
    /// <summary>The base of the Infragistics objects that can tell about their changes.</summary>
    public class SubObjectBase
    {
    }
}

namespace Infragistics.Win.AppStyling
{
    /// <summary>The application styling library: the stand-in draws with the WinForms look.</summary>
    public static class StyleManager
    {
    }
}

namespace Infragistics.Win.AppStyling.Runtime
{
    public class InboxControlStyler
    {
    }
}

