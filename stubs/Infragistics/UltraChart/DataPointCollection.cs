// Stand-in for the chart library's base collection of data points, which part 008's typed collections extend.
using System;
using System.Collections;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Data
{
	/// <summary>
	/// The points of a series. Adding, replacing or removing a point invalidates the chart component,
	/// unless SetNoUpdate(true) holds updates back.
	/// </summary>
	public abstract class DataPointCollection : CollectionBase, IProvideDataPoints, IProvideChartComponent, ICloneable
	{
		private IChartComponent _ChartComponent;
		private bool _NoUpdate = false;

		protected DataPointCollection(IChartComponent chartComponent)
		{
			_ChartComponent = chartComponent;
		}

		/// <summary>
		/// Subclasses return a deep copy of their own type.
		/// </summary>
		protected abstract DataPointCollection OnClone();

		/// <summary>
		/// Subclasses add a new point of their own type and return it.
		/// </summary>
		protected abstract object OnAddNew();

		public IChartComponent ChartComponent
		{
			get { return _ChartComponent; }
			set { _ChartComponent = value; }
		}

		/// <summary>
		/// The stored points, for the subclasses' indexers, Sort and Reverse.
		/// </summary>
		protected new ArrayList List
		{
			get { return this.InnerList; }
		}

		object IProvideDataPoints.this[int index]
		{
			get { return this.InnerList[index]; }
		}

		protected int AddPoint(object point)
		{
			return base.List.Add(point);
		}

		public void Remove(DataPointBase point)
		{
			base.List.Remove(point);
		}

		public void CopyTo(Array array, int index)
		{
			this.InnerList.CopyTo(array, index);
		}

		public void SetNoUpdate(bool noUpdate)
		{
			_NoUpdate = noUpdate;
		}

		object ICloneable.Clone()
		{
			return this.OnClone();
		}

		protected override void OnInsertComplete(int index, object value)
		{
			this.Invalidate();
		}

		protected override void OnRemoveComplete(int index, object value)
		{
			this.Invalidate();
		}

		protected override void OnSetComplete(int index, object oldValue, object newValue)
		{
			this.Invalidate();
		}

		protected override void OnClearComplete()
		{
			this.Invalidate();
		}

		private void Invalidate()
		{
			if (!_NoUpdate && _ChartComponent != null)
				_ChartComponent.Invalidate(CacheLevel.LayerLevelCache);
		}
	}

	/// <summary>
	/// Names the data source that a series reads its points from.
	/// </summary>
	public class SeriesDataAppearance : IProvideChartComponent
	{
		private IChartComponent _ChartComponent;
		private object _DataSource = null;

		public SeriesDataAppearance(IChartComponent chartComponent)
		{
			_ChartComponent = chartComponent;
		}

		public IChartComponent ChartComponent
		{
			get { return _ChartComponent; }
			set { _ChartComponent = value; }
		}

		public object DataSource
		{
			get { return _DataSource; }
			set { _DataSource = value; }
		}
	}
}
