/*
 * Provides one static ResourceCustomizer instance, created at type initialization and shared by
 * every caller.
 */
using Infragistics.Shared;

internal class ResourceCustomizerLocator
{
    internal static readonly ResourceCustomizer Customizer = new ResourceCustomizer();
}
