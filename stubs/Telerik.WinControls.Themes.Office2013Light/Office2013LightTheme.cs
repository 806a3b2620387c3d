// Stand-in for the Telerik theme component Office2013LightTheme (assembly
// Telerik.WinControls.Themes.Office2013Light), which no registry serves. FrmNewSmallDepth places one so
// that the theme name "Office2013Light" can be used; the stand-in forms draw in plain WinForms style.
namespace Telerik.WinControls.Themes
{
    public class Office2013LightTheme : System.ComponentModel.Component
    {
    }
}
