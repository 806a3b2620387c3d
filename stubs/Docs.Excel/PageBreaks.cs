// Stand-in for the Docs.Excel library's page-break collections and the BIFF record numbers
// (Globals) that PageBreakWriter writes; record numbers as the BIFF8 file format defines them.
using System;
using System.Collections.Generic;

namespace Docs.Excel
{
    internal static class Globals
    {
        internal const short BIFFRECORDTYPE_VERTICALPAGEBREAKS = 0x001A;
        internal const short BIFFRECORDTYPE_HORIZONTALPAGEBREAKS = 0x001B;
    }

    /// <summary>A break above Row, from FirstColumn to LastColumn; breaks sort by row.</summary>
    public class HorizontalPageBreak : IComparable<HorizontalPageBreak>
    {
        public int Row;
        public int FirstColumn;
        public int LastColumn;

        public int CompareTo(HorizontalPageBreak other)
        {
            return Row.CompareTo(other.Row);
        }
    }

    /// <summary>A break left of Column, from FirstRow to LastRow; breaks sort by column.</summary>
    public class VerticalPageBreak : IComparable<VerticalPageBreak>
    {
        public int Column;
        public int FirstRow;
        public int LastRow;

        public int CompareTo(VerticalPageBreak other)
        {
            return Column.CompareTo(other.Column);
        }
    }

    public class HorizontalPageBreakCollection
    {
        internal List<HorizontalPageBreak> pageBreaks = new List<HorizontalPageBreak>();

        public int Count
        {
            get { return pageBreaks.Count; }
        }
    }

    public class VerticalPageBreakCollection
    {
        internal List<VerticalPageBreak> pageBreaks = new List<VerticalPageBreak>();
    }
}
