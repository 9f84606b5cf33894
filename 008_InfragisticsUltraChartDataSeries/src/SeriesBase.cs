using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Data;

using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data.CommonAppearance;
using Infragistics.Win.UltraWinChart;
using Infragistics.UltraChart.Resources.Appearance;

using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// Provides an association between the coordinates on the graph with a set of attributes.
	/// </summary>
	[
        Editor("Infragistics.UltraChart.Resources.Editor.DataPointCollectionEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		TypeConverter(typeof(Infragistics.UltraChart.Resources.Editor.ChartCollectionObjectConverter))
	]
	public abstract class SeriesBase : ISeries, ICloneable, IProvideChartComponent
	{
		#region Fields

		/// <summary>
		/// The key also serves as the ToString result, so it starts as an empty string rather than
		/// null.
		/// </summary>
		private string _Key = "";

		private string _Label = "";
		private IChartComponent _ChartComponent = null;
		private Infragistics.UltraChart.Resources.Appearance.PaintElementCollection _Palette = null;

		/// <summary>
		/// Holds every handler attached to the source view, so that ClearListChangedEventHandlers
		/// can remove them all.
		/// </summary>
		private ArrayList ListChangedDelegates = new ArrayList();
		private bool _Visible = true;

		#endregion

		/// <summary>
		/// Subclasses return a copy of their own type; ICloneable.Clone forwards here.
		/// </summary>
		protected abstract ISeries OnClone();

		/// <summary>
		/// Returns any class that implements IProvideDataPoints
		/// </summary>
		public abstract IProvideDataPoints 
			ProvidePoints();

		/// <summary>
		/// Supplies the DataSource that GetSourceDataView reads.
		/// </summary>
		protected abstract SeriesDataAppearance GetDataAppearance();

		#region Key
		/// <summary>
		/// Gets/sets the key that identifies this series.
		/// </summary>
		[LocalizedDescription("SR_20053_31")]
		[DefaultValue("")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[PersistenceMode(PersistenceMode.Attribute)]
		[NotifyParentProperty(true)]
		public virtual string Key
		{
			get
			{
				return _Key;
			}
			set
			{
				_Key = value;
			}
		}
		#endregion

		// **************************************************************************
		// ** Constructors
		// **************************************************************************

		protected SeriesBase()
			: this( null as IChartComponent )
		{
		}

		protected SeriesBase( IChartComponent chartComponent )
		{
			_ChartComponent = chartComponent;
			// The palette starts bound to the same chart component as the series.
			_Palette = new Infragistics.UltraChart.Resources.Appearance.PaintElementCollection(chartComponent);
		}

		/// <summary>
		/// added for Grouping
		/// </summary>
		/// <param name="pes"></param>
		protected void SetPEs( Infragistics.UltraChart.Resources.Appearance.PaintElementCollection pes )
		{
			// Replaces the palette and rebinds it to this series' component, so the given
			// collection is changed, not copied.
			this._Palette = pes;
			this._Palette.Component = this.ChartComponent;
		}

		/// <summary>
		/// Gets/sets the ChartComponent associated with this Series.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IChartComponent ChartComponent
		{
			get
			{
				return _ChartComponent;
			}
			set
			{
				_ChartComponent = value;

				// An existing palette component is kept; only a missing one is filled in.
				if (PEs.Component == null)
					PEs.Component = value;

				// Passes the component on to the point provider when it accepts one.
				IProvideChartComponent points = this.ProvidePoints() as IProvideChartComponent;
				if (points != null)
				{
					points.ChartComponent = this.ChartComponent;
				}
			}
		}

		/// <summary>
		/// Gets the collection of paint elements used by this data series, when there are multiple paint elements
		/// being used. A paint element refers to the fill used for a marker, background color for a cell in a dataset, 
		/// or fill used for a pie chart slice or a chart portion.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.PaintElementCollectionEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		PersistenceMode(PersistenceMode.InnerProperty),
		LocalizedDescription("SR_20053_32")]
		public virtual 
			Infragistics.UltraChart.Resources.Appearance.PaintElementCollection 
			PEs
		{
			get
			{
				return this._Palette;
			}
		}
		


		/// <summary>
		/// Returns a string representation of this object. Applications should not rely upon the return string being in a particular format at this time.
		/// </summary>
		public override string ToString()
		{
			// Returns the key, which may be empty.
			return this.Key;
		}
		
		#region ICloneable Members

		object ICloneable.Clone()
		{
			return this.OnClone();
		}
		#endregion

		#region Label
		/// <summary>
		/// Gets/sets the label of this series.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[PersistenceMode(PersistenceMode.Attribute)]
		[LocalizedDescription("SR_20053_33")]
		[DefaultValue("")]
		[Localizable(true)]
		[NotifyParentProperty(true)]
		public virtual string Label
		{
			get
			{
				return _Label;
			}
			set
			{
				_Label = value;
			}
		}
		#endregion

		IProvideDataPoints ISeries.GetPoints()
		{
			return this.ProvidePoints();
		}




		/// <summary>
		/// Removes the data-bound points from the series' point collection.
		/// </summary>
		protected virtual void 
			InitializeData()
		{
			// Removes only the data-bound points, so points that were added by hand survive a
			// rebind.
			IProvideDataPoints dataPointsProvider = this.ProvidePoints();

			DataPointCollection points = dataPointsProvider as DataPointCollection;
			if (points != null)
			{
				for( int i = 0; i < dataPointsProvider.Count; i ++ )
				{
					DataPointBase
						dataPoint = 
						dataPointsProvider[i] as DataPointBase;

					if ( dataPoint != null && dataPoint.DataBound )
					{
						points.Remove(dataPoint);
						// Moves the index back after a removal, so the item that shifted into this
						// slot is not skipped.
						i --;
					}
				}
			}
		}

		/// <summary>
		/// Clears the data-bound points and listens for changes of the data source table.
		/// </summary>
		public virtual void DataBind()
		{
			// Order matters: the old points are removed first, then the old handlers are detached
			// before a new one is attached, so repeated binding never leaves more than one handler
			// on the view.
			this.InitializeData();

			this.ClearListChangedEventHandlers();
			this.ListChanged += new ListChangedEventHandler(BindingListChanged);
		}

		/// <summary>
		/// Returns null unless the DataSource is a DataTable, and in that case DataBind attaches no
		/// handler.
		/// </summary>
		private DataView GetSourceDataView()
		{
			// The data appearance is read on every call, so a DataSource changed after binding
			// affects which view later calls find.
			object dataSource = this.GetDataAppearance().DataSource;
			if (dataSource is DataTable)
			{
				DataTable table = (DataTable)dataSource;
				return table.DefaultView;
			}
			return null;
		}

		private event ListChangedEventHandler ListChanged
		{
			add
			{
				// Handlers are recorded only when there is a view to attach them to.
				DataView view = this.GetSourceDataView();
				if (view != null)
				{
					view.ListChanged += value;
					this.ListChangedDelegates.Add(value);
				}
			}

			remove
			{
				DataView view = this.GetSourceDataView();
				if (view != null)
				{
					view.ListChanged -= value;
					this.ListChangedDelegates.Remove(value);
				}
			}
		}

		internal void ClearListChangedEventHandlers()
		{
			// Handlers are detached from the view the current DataSource gives. If that has
			// changed since binding, the old view keeps its handlers, while the list is still
			// cleared.
			DataView view = this.GetSourceDataView();
			if (view != null)
			{
				foreach(ListChangedEventHandler dlgt in this.ListChangedDelegates)
				{
					view.ListChanged -= dlgt;
				}
			}

			this.ListChangedDelegates.Clear();
		}

		private void BindingListChanged(object sender, ListChangedEventArgs e)
		{
			if (ChartComponent != null)
			{
				// Any row change clears the chart's layer-level cache. Nothing happens when no
				// component is set.
				ChartComponent.Invalidate(CacheLevel.LayerLevelCache);
			}
		}

		/// <summary>
		/// Passes the no-update flag on to the series' data point collection.
		/// </summary>
		/// <param name="noUpdate"></param>
		public virtual void SetNoUpdate( bool noUpdate )
		{
			// Does nothing if the points are not a DataPointCollection.
			DataPointCollection points = this.ProvidePoints() as DataPointCollection;
			
			if ( points != null )
			{
				points.SetNoUpdate( noUpdate );
			}
		}

		/// <summary>
		/// Gets/sets whether this series is visible. Setting it invalidates the chart.
		/// </summary>
		[DefaultValue(true), 
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), 
		PersistenceMode(PersistenceMode.Attribute), 
		NotifyParentProperty(true)]
		[LocalizedDescription("SR_20063_01")]
		public virtual bool Visible
		{
			get
			{
				return this._Visible;
			}
			set
			{
				this._Visible = value;
	
				// Every assignment invalidates, even when the value has not changed.
				this.Invalidate();
			}
		}
	
		protected virtual void Invalidate()
		{
			// Without a chart component, a change is only stored and nothing is redrawn.
			if (this.ChartComponent != null)
				this.ChartComponent.Invalidate(CacheLevel.LayerLevelCache);
		}
	}
}
