/// <summary>
/// Gathers string constants that identify this grid document export library: its assembly and
/// product names, description, build configuration, resource base name and the fully qualified
/// design-time assembly name. Being const, they can serve as attribute arguments.
/// </summary>
internal class AssemblyRef
{
    public const string BaseResourceName = "Infragistics.Win.UltraWinGrid.DocumentExport.strings";
    private const string AssemblyPrefix = "Fensarix";
    public const string Design = "Fensarix.Win.v19.2.Design, Version=19.2.20192.134, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
    internal const string AssemblyName = "Fensarix.Win.UltraWinGrid.DocumentExport.v19.2";
    internal const string AssemblyProduct = "Fensarix.Win.UltraWinGrid.DocumentExport";
    internal const string AssemblyDescriptionBase = "Infragistics UltraWinGrid Document Export class library";
    internal const string Configuration = "Release";
    internal const string ProductTitleSuffix = "";
}
