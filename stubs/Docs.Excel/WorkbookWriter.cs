// Stand-in for the Docs.Excel library's BIFF record writer, with the members that PageBreakWriter
// calls. The stand-in writes no encrypted workbooks, so record bodies (Write) and record headers
// (NotCryptedWrite) both go out as they are, little-endian.
using System.IO;

namespace Docs.Excel
{
    internal class WorkbookWriter
    {
        private readonly BinaryWriter writer;

        internal WorkbookWriter(Stream stream)
        {
            writer = new BinaryWriter(stream);
        }

        internal void NotCryptedWrite(short value)
        {
            writer.Write(value);
        }

        internal void Write(short value)
        {
            writer.Write(value);
        }
    }
}
