// Stand-in for the control library's shared core (Infragistics.Shared): the types that parts 005-007 name.
namespace Infragistics.Shared
{
	/// <summary>Holds replacement texts for the library's resource strings, by resource name.</summary>
	public sealed class ResourceCustomizer
	{
		private readonly System.Collections.Generic.Dictionary<string, string> customized = new System.Collections.Generic.Dictionary<string, string>();

		public ResourceCustomizer()
		{
		}

		public void SetCustomizedString(string name, string customizedText)
		{
			if (customizedText == null)
				customized.Remove(name);
			else
				customized[name] = customizedText;
		}

		public string GetCustomizedString(string name)
		{
			string text;
			return customized.TryGetValue(name, out text) ? text : null;
		}

		public void ResetAllCustomizedStrings()
		{
			customized.Clear();
		}
	}

	/// <summary>An item that a selection strategy can select (named by part 007's trace hooks).</summary>
	public interface ISelectableItem
	{
	}
}
