// Stand-in for the chart library's design-time attributes and type converter named by part 008.
using System;
using System.ComponentModel;

namespace Infragistics.UltraChart.Resources
{
	/// <summary>
	/// A description given by its resource key; with no resource strings here the key is the text.
	/// </summary>
	[AttributeUsage(AttributeTargets.All)]
	public class LocalizedDescriptionAttribute : DescriptionAttribute
	{
		public LocalizedDescriptionAttribute(string key)
			: base(key)
		{
		}
	}
}

namespace Infragistics.UltraChart.Resources.Editor
{
	/// <summary>
	/// Shows a chart collection object in the property grid with its members expandable.
	/// </summary>
	public class ChartCollectionObjectConverter : ExpandableObjectConverter
	{
	}
}

namespace Infragistics.Win.UltraWinChart
{
	public enum PersistenceMode
	{
		Attribute,
		InnerProperty
	}

	/// <summary>
	/// How a property is written out: as an attribute or as inner content.
	/// </summary>
	[AttributeUsage(AttributeTargets.All)]
	public sealed class PersistenceModeAttribute : Attribute
	{
		private readonly PersistenceMode _Mode;

		public PersistenceModeAttribute(PersistenceMode mode)
		{
			_Mode = mode;
		}

		public PersistenceMode Mode
		{
			get { return _Mode; }
		}
	}
}

// Namespaces of the chart library that part 008's files import without using a type from them.
namespace Infragistics.UltraChart.Data.CommonAppearance { }
namespace Infragistics.UltraChart.Shared.Serialization { }
namespace Infragistics.UltraChart.Shared.Serializers { }
namespace Infragistics.UltraChart.Shared.Serializer { }
namespace Infragistics.UltraChart.Core.Primitives { }
namespace Infragistics.UltraChart.Core.Serializers { }
