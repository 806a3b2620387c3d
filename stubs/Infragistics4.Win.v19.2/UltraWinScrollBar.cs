// Stand-in for Infragistics.Win.UltraWinScrollBar.ScrollBarLook (Infragistics4.Win.v19.2): the
// appearances, view and arrow styles of a scroll bar, kept as set.
namespace Infragistics.Win.UltraWinScrollBar
{
    public class ScrollBarLook
    {
        public Appearance Appearance { get; set; }
        public Appearance AppearanceHorizontal { get; set; }
        public Appearance AppearanceVertical { get; set; }
        public Appearance TrackAppearanceHorizontal { get; set; }
        public Appearance TrackAppearanceVertical { get; set; }
        public ScrollBarViewStyle ViewStyle { get; set; }
        public ScrollBarArrowStyle ScrollBarArrowStyle { get; set; }
        public int MinimumThumbWidth { get; set; }
        public bool MinMaxButtonsVisible { get; set; }
        public DefaultableBoolean ShowMinMaxButtons { get; set; }
    }

    public enum ScrollBarViewStyle { Default }
    public enum ScrollBarArrowStyle { Default, BothAtLeftTop, WindowsVista }
}
