/// <summary>
/// Holds a single static ResourceCustomizer, created at type initialization and never reassigned.
/// </summary>
internal class ResourceCustomizerLocator
{
    internal static readonly Infragistics.Shared.ResourceCustomizer Customizer = new Infragistics.Shared.ResourceCustomizer();
}
