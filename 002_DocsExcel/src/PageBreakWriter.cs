using System;

namespace Docs.Excel
{
	/// <summary>
	///Writes the SHEETHORIZONTALPAGEBREAKS and SHEETVERTICALPAGEBREAKS records into a stream.
	/// </summary>
	internal class PageBreakWriter
	{
		/// <summary>
		/// Record layout: type, a length covering the 2-byte count plus 6 bytes per break, the
		/// count, then one Row/FirstColumn/LastColumn triple per break. With 3 breaks the length is
		/// 3*6 + 2 = 20.
		/// </summary>
		public static void Write(WorkbookWriter writer, HorizontalPageBreakCollection collection)
		{
			
			// Record type
			writer.NotCryptedWrite(Globals.BIFFRECORDTYPE_HORIZONTALPAGEBREAKS);

			// Length of record (always)
			writer.NotCryptedWrite((short) (collection.pageBreaks.Count*6 + 2));

			// Page breaks count
			writer.Write((short) collection.Count);

			// Page breaks
			collection.pageBreaks.Sort();

			// Sorting first means the breaks go out in the collection's sort order, and the list
			// itself stays reordered afterwards.
			for (int iCount0 = 0; iCount0 < collection.pageBreaks.Count; iCount0++)
			{
				// Breaks row
				writer.Write((short) (collection.pageBreaks[iCount0].Row));

				// Column limits
				writer.Write((short) (collection.pageBreaks[iCount0].FirstColumn));
				// Each value is cast to short, so values above 32767 wrap.
				writer.Write((short) (collection.pageBreaks[iCount0].LastColumn));
			}

		}//Write(WorkbookWriter	writer)

		public static void Write(WorkbookWriter writer, VerticalPageBreakCollection collection)
		{
			// Record type
			writer.NotCryptedWrite(Globals.BIFFRECORDTYPE_VERTICALPAGEBREAKS);

			// Length of record (always)
			writer.NotCryptedWrite((short) (collection.pageBreaks.Count*6 + 2));

			// Page breaks count
			writer.Write((short) collection.pageBreaks.Count);

			// Page breaks
			collection.pageBreaks.Sort();

			// Each entry is Column, FirstRow, LastRow, 2 bytes each, giving the 6 counted per
			// break in the length.
			for (int iCount0 = 0; iCount0 < collection.pageBreaks.Count; iCount0++)
			{
				// Breaks column
				writer.Write((short) (collection.pageBreaks[iCount0].Column));

				// Row limits
				writer.Write((short) (collection.pageBreaks[iCount0].FirstRow));
				writer.Write((short) (collection.pageBreaks[iCount0].LastRow));
			}
                    
		}//Write(WorkbookWriter	writer)

	}//class PageBreakWriter
}
