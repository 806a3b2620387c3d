using Infragistics.Shared;

/// <summary>
/// ResourceCustomizer singleton instance resolver.
/// </summary>
internal class ResourceCustomizerLocator
{
	/// <summary>
	/// Created once when the type initializes, so every caller shares this one customizer and its
	/// text overrides.
	/// </summary>
	internal static	readonly	ResourceCustomizer	Customizer  = new ResourceCustomizer();
}
