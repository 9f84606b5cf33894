// Stand-in for the chart library's component interfaces that part 008's series talk to.
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Shared.Styles
{
	/// <summary>
	/// Which of the chart's caches a change clears.
	/// </summary>
	public enum CacheLevel
	{
		LayerLevelCache
	}
}

namespace Infragistics.UltraChart.Resources
{
	/// <summary>
	/// The chart that owns a series, a collection or an appearance; told to redraw when they change.
	/// </summary>
	public interface IChartComponent
	{
		void Invalidate(CacheLevel level);
	}
}

namespace Infragistics.UltraChart.Data
{
	using Infragistics.UltraChart.Resources;

	/// <summary>
	/// An object that can be attached to a chart component.
	/// </summary>
	public interface IProvideChartComponent
	{
		IChartComponent ChartComponent { get; set; }
	}

	/// <summary>
	/// The points of a series, read by index.
	/// </summary>
	public interface IProvideDataPoints
	{
		int Count { get; }
		object this[int index] { get; }
	}

	/// <summary>
	/// A data series of the chart.
	/// </summary>
	public interface ISeries
	{
		IProvideDataPoints GetPoints();
	}
}
