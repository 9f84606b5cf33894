/// <summary>
/// Exposes one shared resource customizer, created once at type initialization.
/// </summary>
class ResourceCustomizerLocator
{
	
    
    				
    	internal static readonly Infragistics.Shared.ResourceCustomizer Customizer = new Infragistics.Shared.ResourceCustomizer();

}
