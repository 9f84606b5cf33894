// Stand-in for the control library's shared core (Infragistics.Shared): the types that parts 005-007 name.
namespace Infragistics.Shared
{
	/// <summary>The place for replacement texts of an assembly's resource strings (the export assemblies each hold one; nothing customizes them here).</summary>
	public sealed class ResourceCustomizer
	{
		public ResourceCustomizer()
		{
		}
	}

	/// <summary>An item that a selection strategy can select (named by part 007's trace hooks).</summary>
	public interface ISelectableItem
	{
	}
}
