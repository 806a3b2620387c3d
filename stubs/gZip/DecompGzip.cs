// Stand-in for the DecompGzip control of the gZip control library (namespace gZip), which is not to be
// had. 015's frmbrow6 makes one in its designer code and sets only its place, size and name; nothing
// calls it further, so this is a plain control.
using System.Windows.Forms;

namespace gZip
{
    public class DecompGzip : UserControl
    {
    }
}
