using System;

/// <summary>
/// Assembly identity component strings.
/// </summary>
/// <remarks>
/// These values are used by 'AssemblyVersion' and 'AssemblyDescription' assembly attributes
/// as well as for strong naming.
/// </remarks>
internal class AssemblyRef
{
	#region Private

	/// <summary>
	/// Every name built from this prefix (the assembly name, the product name and the design-time
	/// reference) changes with it. The design-time reference must still match the actual name,
	/// version and public key token of that assembly, or it will not resolve.
	/// </summary>
	private const string AssemblyPrefix = "Fensarix";

	#endregion // Private

	#region Public

	/// <summary>
	/// The strong name of the design-time assembly.
	/// </summary>
	public const string Design = AssemblyPrefix + ".Win.v19.2.Design" + ", " + "Version=" + "19.2.20192.134" + ", " + "Culture=neutral" + ", " + "PublicKeyToken=7dd5c3163f2cd0cb";

	#endregion // Public

	#region Internal
	/// <summary>
	/// The strings table name.
	/// </summary>
	internal const string BaseResourceName = "Infragistics.Win.AppStyling.RunTime" + "." + "strings";

	/// <summary>
	/// Assembly name string.
	/// </summary>
	/// <remarks>
	/// This constant is used for product name and to name the executable.
	/// It must not contain spaces.
	/// </remarks>
	internal const string AssemblyName = AssemblyPrefix + "." + "Win" + "." + "AppStylistSupport" + "." + "v19.2";

	/// <summary>
	/// Assembly product name string.
	/// </summary>
	/// <remarks>
	/// This constant is used for the AssemblyInfo ProductName attribute and references the
	/// product name.
	/// </remarks>
	internal const string AssemblyProduct = AssemblyPrefix + "." + "Win" + "." + "AppStylistSupport";

	/// <summary>
	/// The base assembly description.
	/// </summary>
	internal const string AssemblyDescriptionBase = "Infragistics" + " " + "AppStylistSupport" + " " + "Control" + " " + "class library";

	/// <summary>
	/// The build configuration.
	/// </summary>
	internal const string Configuration = "" + "Release" + "";

	/// <summary>
	/// The suffix appended to the product title.
	/// </summary>
	internal const string ProductTitleSuffix = "";

	#endregion // Internal
}
