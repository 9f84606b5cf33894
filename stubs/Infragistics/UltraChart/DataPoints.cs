// Stand-in for the chart library's data point and paint element types that part 008 holds.
using System;
using System.Collections;
using Infragistics.UltraChart.Resources;

namespace Infragistics.UltraChart.Resources.Appearance
{
	/// <summary>
	/// A point of a series. DataBound marks a point made from the data source rather than by hand.
	/// </summary>
	public abstract class DataPointBase : ICloneable
	{
		private bool _DataBound = false;

		public bool DataBound
		{
			get { return _DataBound; }
			set { _DataBound = value; }
		}

		object ICloneable.Clone()
		{
			return this.MemberwiseClone();
		}
	}

	public class XYDataPoint : DataPointBase
	{
		public XYDataPoint Clone()
		{
			return (XYDataPoint)this.MemberwiseClone();
		}
	}

	public class XYZDataPoint : DataPointBase
	{
	}

	public class TreeMapDataPoint : DataPointBase
	{
		private double _SizeValue = 0.0;

		public double SizeValue
		{
			get { return _SizeValue; }
			set { _SizeValue = value; }
		}

		public TreeMapDataPoint Clone()
		{
			return (TreeMapDataPoint)this.MemberwiseClone();
		}
	}

	/// <summary>
	/// The fills a series paints with, bound to a chart component.
	/// </summary>
	public class PaintElementCollection : CollectionBase
	{
		private IChartComponent _Component;

		public PaintElementCollection(IChartComponent component)
		{
			_Component = component;
		}

		public IChartComponent Component
		{
			get { return _Component; }
			set { _Component = value; }
		}
	}
}
