// Stand-in for Infragistics.Win.UIElement: an element of a control's area, which finds the element
// under a point and tells what it shows (a grid row).
using System;
using System.Drawing;

namespace Infragistics.Win
{
    public abstract class UIElement
    {
        public abstract UIElement ElementFromPoint(Point point);

        /// <summary>What the element shows of the given type (such as the grid row), else null.</summary>
        public abstract object GetContext(Type type);
    }
}
