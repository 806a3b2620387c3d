// Stand-in for Infragistics.Win.LinkedAppearance (Infragistics4.Win.v19.2): a reference, by its key,
// to an appearance held in a component's Appearances collection (the designer writes it for the
// dock manager's splitter bar, tab area and unpinned tab area).
namespace Infragistics.Win
{
    public class LinkedAppearance
    {
        public LinkedAppearance(int key) { Key = key; }
        public int Key { get; private set; }
    }
}
