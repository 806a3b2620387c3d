// Stand-in for Infragistics.Win.UltraWinScrollBar.ScrollBarLook (Infragistics4.Win.v19.2): the
// appearances of a scroll bar, kept as set.
namespace Infragistics.Win.UltraWinScrollBar
{
    public class ScrollBarLook
    {
        public Appearance Appearance { get; set; }
        public Appearance AppearanceHorizontal { get; set; }
        public Appearance AppearanceVertical { get; set; }
        public Appearance TrackAppearanceHorizontal { get; set; }
        public Appearance TrackAppearanceVertical { get; set; }
    }
}
