/*
 * A typed collection of XYDataPoint objects built on DataPointCollection. The indexer casts stored
 * items, Add routes through the base AddPoint, and Clone builds a new collection from each point's
 * own Clone result.
 */
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Shared.Serialization;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Data.Series
{
	public class XYDataPointCollection : DataPointCollection
	{
		// **************************************************************************
		// ** Constructors
		// **************************************************************************

		public XYDataPointCollection()
			: this(null as IChartComponent)
		{
		}

		/// <summary>
		/// The component goes to the base collection; Clone does not pass it on.
		/// </summary>
		public XYDataPointCollection( IChartComponent component )
			: base( component )
		{
		}

		// **************************************************************************
		// ** Properties
		// **************************************************************************
		
		public Infragistics.UltraChart.Resources.Appearance.XYDataPoint this[int index]
		{ 
			// The as cast yields null for a stored item that is not an XYDataPoint, instead of
			// throwing.
			get{ return this.List[index] as XYDataPoint; }
			// Writes straight into List rather than going through AddPoint.
			set{ this.List[index] = value; }
		}


		// **************************************************************************
		// ** Addition public methods for the collection
		// **************************************************************************
        public int Add( Infragistics.UltraChart.Resources.Appearance.XYDataPoint point )
		{
			// Returns the index that AddPoint gives, which OnAddNew uses to read the new point
			// back.
			return this.AddPoint( point );
		}
    	
    	
		protected override DataPointCollection OnClone()
		{
			// Routes the base clone hook to the typed Clone below.
			return this.Clone();
		}

		public XYDataPointCollection Clone()
		{
			// Built with the parameterless constructor, so the copy is created with a null chart
			// component.
			XYDataPointCollection clone = new XYDataPointCollection();
			// Adds each point's Clone result in order; an empty collection yields an empty clone.
			for ( int index = 0; index < this.Count; index++ )
				clone.Add( this[index].Clone() );
			return clone;
		}

		protected override object OnAddNew( )
		{
			// Adds a default point and returns the item stored at the index that Add reported.
			return this[ this.Add( new Infragistics.UltraChart.Resources.Appearance.XYDataPoint( ) ) ];
		}

	}
}
