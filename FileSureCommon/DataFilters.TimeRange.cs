/*
 * Holds the data view's time-range, result, program, text-filter and machine fields, and gives
 * DataFilters value equality. Equality uses reflection over every public instance field of the
 * whole partial class, including those declared in the where-clause part. A field added to either
 * part therefore joins the comparison without further change.
 */
using System;
using System.Linq;
using System.Reflection;

namespace FileSureCommon
{
    /// <summary>How a text filter of the data view compares (the grid filter row's operator).</summary>
    public enum TextFilterTypes
    {
        /// <summary>
        /// This is the zero value, so the two text-filter-type fields start as tftLike.
        /// </summary>
        tftLike,
        tftContains,
        tftStartsWith,
        tftEndsWith,
        tftMatch,
        tftEqual,
        tftNotEqual,
    }

    /// <summary>The data view's (006) filters: its time range, results, program, text filters and machine.</summary>
    public partial class DataFilters
    {
        /// <summary>
        /// By default the range is the previous 12 units of m_previousType rather than fixed dates.
        /// </summary>
        public bool m_bPreviousDateRange = true;
        public int m_previousNo = 12;
        public int m_previousType;
        public DateTime m_startDate;
        public DateTime m_startTime;
        public DateTime m_stopDate;
        public DateTime m_stopTime;
        public bool m_bShowAllowedOperations = true;
        public bool m_bShowDeniedOperations = true;
        public string m_programFilter = "";
        /// <summary>
        /// The calculated times are public fields too, so two filters that differ only in them
        /// compare unequal.
        /// </summary>
        public DateTime m_calculatedStartTime;
        public DateTime m_calculatedEndTime;
        public TextFilterTypes m_fileNameFilterType;
        public TextFilterTypes m_userNameFilterType;
        public string m_fileNameFilter = "";
        public string m_userNameFilter = "";
        public bool m_bLocalComputer = true;
        public string m_RemoteComputerName = "";

        /// <summary>Two filters are equal when every filter setting is.</summary>
        public static bool operator ==(DataFilters a, DataFilters b)
        {
            if (ReferenceEquals(a, b))
                return true;
            if (a is null || b is null)
                return false;
            // Object.Equals on the boxed values compares strings by content and DateTime and enum
            // fields by value.
            return typeof(DataFilters).GetFields(BindingFlags.Public | BindingFlags.Instance).All(f => Equals(f.GetValue(a), f.GetValue(b)));
        }

        public static bool operator !=(DataFilters a, DataFilters b)
        {
            return !(a == b);
        }

        public override bool Equals(object obj)
        {
            // Anything that isn't a DataFilters becomes null here, which gives false because this
            // is never null.
            return this == obj as DataFilters;
        }

        public override int GetHashCode()
        {
            // The hash uses only fields that equality also compares, so equal filters hash alike;
            // a null program filter hashes as an empty string.
            return m_previousNo ^ m_previousType ^ (m_programFilter ?? "").GetHashCode();
        }
    }
}
