// Stand-in for MRG.Controls.UI.LoadingCircleToolStripMenuItem: a tool strip item that hosts a
// LoadingCircle, reached through LoadingCircleControl.
using System.Windows.Forms;

namespace MRG.Controls.UI
{
    public class LoadingCircleToolStripMenuItem : ToolStripControlHost
    {
        public LoadingCircleToolStripMenuItem() : base(new LoadingCircle()) { }

        public LoadingCircle LoadingCircleControl { get { return (LoadingCircle)Control; } }
    }
}
