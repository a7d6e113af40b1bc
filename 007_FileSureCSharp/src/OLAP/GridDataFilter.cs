/*
 * Turns stored numbers into display text as grid values pass to the cell editor, for the Hour, Day
 * of Week, Month and Drive Type columns, through FileSureConfiguration lookups; any other column,
 * and the editor-to-owner direction, gets the raw value back unhandled.
 */
using System;
using System.Text;

using Infragistics.Win.UltraWinGrid;
using Infragistics.Win;

using FileSureCommon;

namespace FileSureCSharp.OLAP
{
    class GridDataFilter : IEditorDataFilter
    {
        object IEditorDataFilter.Convert(EditorDataFilterConvertArgs args)
        {
            if (args.Direction == ConversionDirection.OwnerToEditor)
            {
                int ct = 0;
                UltraGridCell x = args.Context as UltraGridCell;
                if (x.Column.Key == "Hour")
                {
                    // Marking the conversion handled makes the editor show the returned text
                    // instead of running its own conversion.
                    args.Handled = true;
                    // A null value converts to 0 before the lookup.
                    ct = Convert.ToInt32(args.Value);
                    return FileSureConfiguration.NumToHour(ct);
                }
                else if (x.Column.Key == "Day of Week")
                {
                    args.Handled = true;
                    ct = Convert.ToInt32(args.Value);
                    return FileSureConfiguration.NumToDOW(ct);
                }
                else if (x.Column.Key == "Month")
                {
                    args.Handled = true;
                    ct = Convert.ToInt32(args.Value);
                    return FileSureConfiguration.NumToMonth(ct);
                }
                else if (x.Column.Key == "Drive Type")
                {
                    args.Handled = true;
                    ct = Convert.ToInt32(args.Value);
                    return FileSureConfiguration.NumToDriveType(ct);
                }
            }
            {
                // Unhandled values keep the editor's default conversion.
                args.Handled = false;
                return args.Value;
            }
        }
    }
}
