/*
 * Holds string constants that name this assembly, its product, description, build configuration,
 * resource base name and a design-time assembly reference, shared across the assembly.
 */
using System;
using Infragistics.Shared;

internal class AssemblyRef
{
    internal const string AssemblyPrefix = "Fensarix";
    internal const string DesignAssemblyPrefix = "Fensarix";
    /// <summary>
    /// A full assembly-qualified name (name, version, culture, public key token), so a string-based
    /// lookup can bind to one exact strongly named assembly.
    /// </summary>
    public const string Design = "Fensarix.Win.v19.2.Design, Version=19.2.20192.134, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
    public const string BaseResourceName = "Infragistics.Win.UltraWinGrid.ExcelExport.strings";
    internal const string AssemblyName = "Fensarix.Win.UltraWinGrid.ExcelExport.v19.2";
    internal const string AssemblyProduct = "Fensarix.Win.UltraWinGrid.ExcelExport";
    internal const string AssemblyDescriptionBase = "Infragistics UltraWinGrid Excel Export class library";
    internal const string Configuration = "Release";
    internal const string ProductTitleSuffix = "";
}
