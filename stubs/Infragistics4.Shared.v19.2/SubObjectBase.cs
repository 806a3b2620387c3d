// Stand-in for Infragistics.Shared.SubObjectBase (Infragistics4.Shared.v19.2): the base of the
// grid's bands, columns, tabs and other sub-objects, which carry a Tag and a key.
namespace Infragistics.Shared
{
    public abstract class SubObjectBase
    {
        public object Tag { get; set; }
        /// <summary>Names the properties the designer reapplies from the form's resources.</summary>
        public string ForceApplyResources { get; set; }
    }

    public abstract class KeyedSubObjectBase : SubObjectBase
    {
        public string Key { get; set; }
    }
}
