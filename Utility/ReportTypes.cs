using System;

namespace Utility
{
    /// <summary>Output formats of a report; the dialogs spell some members two ways (Pdf/PDF, None/NoOutput).</summary>
    [Flags]
    public enum ReportDataType
    {
        None = 0,
        NoOutput = None,
        PDF = 1,
        Pdf = PDF,
        Excel = 2,
        XML = 4,
        CSV = 8,
        HTML = 16
    }

    /// <summary>The weekdays a job runs on.</summary>
    [Flags]
    public enum Days
    {
        None = 0,
        Monday = 1,
        Tuesday = 2,
        Wednesday = 4,
        Thursday = 8,
        Friday = 16,
        Saturday = 32,
        Sunday = 64
    }

    public enum ReportDateRangeType
    {
        Quick = 0,
        Previous = 1,
        Custom = 2,
        Since = 3
    }

    /// <summary>Quick date ranges; the "since" ranges have two names each.</summary>
    public enum ReportDateRange
    {
        PreviousHour = 0,
        PreviousDay = 1,
        Previous7Days = 2,
        Previous30Days = 3,
        BeginningOfDay = 4,
        SinceBOD = BeginningOfDay,
        BeginningOfWeek = 5,
        SinceBOW = BeginningOfWeek,
        BeginningOfMonth = 6,
        SinceBOM = BeginningOfMonth,
        BeginningOfQuarter = 7,
        SinceBOQ = BeginningOfQuarter,
        BeginningOfYear = 8,
        SinceBOY = BeginningOfYear,
        Custom = 9
    }

    /// <summary>Units of a "previous N" date range; two names each.</summary>
    public enum PreviousType
    {
        Hours = 0,
        PreviousHours = Hours,
        Days = 1,
        PreviousDays = Days,
        Weeks = 2,
        PreviousWeeks = Weeks,
        Months = 3,
        PreviousMonths = Months,
        Years = 4,
        PreviousYears = Years
    }
}
