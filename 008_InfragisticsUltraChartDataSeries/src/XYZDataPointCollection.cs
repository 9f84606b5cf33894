/*
 * A typed collection of XYZDataPoint objects built on DataPointCollection. The indexer casts
 * stored items, Add goes through the base AddPoint, and Clone copies each point into a new
 * collection. Cloning goes through ICloneable on each point.
 */
using System;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Shared.Serialization;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// The base clone and add-new hooks are overridden so that they produce XYZDataPoint items.
	/// </summary>
	public class XYZDataPointCollection : DataPointCollection
	{
	
		// **************************************************************************
		// ** Constructors
		// **************************************************************************

		public XYZDataPointCollection()
			: this(null as IChartComponent)
		{
		}

		/// <summary>
		/// The component goes to the base collection; a clone made by Clone does not receive it.
		/// </summary>
		public XYZDataPointCollection( IChartComponent component )
			: base( component )
		{
		}

		// **************************************************************************
		// ** Properties
		// **************************************************************************

		public Infragistics.UltraChart.Resources.Appearance.XYZDataPoint this[int index]
		{ 
			// Returns null, not an exception, when the stored item is not an XYZDataPoint.
			get{ return this.List[index] as XYZDataPoint; }
			// Writes directly into List, bypassing AddPoint.
			set{ this.List[index] = value; }
		}


		// **************************************************************************
		// ** Addition public methods for the collection
		// **************************************************************************
		public int Add( Infragistics.UltraChart.Resources.Appearance.XYZDataPoint point )
		{
			// The returned index is what OnAddNew uses to fetch the added point.
			return this.AddPoint( point );
		}
    	
    	
		protected override DataPointCollection OnClone()
		{
			// Maps the base clone hook to the typed Clone.
			return this.Clone();
		}

		public XYZDataPointCollection Clone()
		{
			// Created through the parameterless constructor, so its chart component is null.
			XYZDataPointCollection clone = new XYZDataPointCollection();
			for ( int index = 0; index < this.Count; index++ )
				clone.Add( ((ICloneable)this[index]).Clone() as XYZDataPoint );
			return clone;
		}

		protected override object OnAddNew( )
		{
			// Adds a default XYZDataPoint and returns it, read back at the index that Add
			// returned.
			return this[ this.Add( new Infragistics.UltraChart.Resources.Appearance.XYZDataPoint( ) ) ];
		}
	}
}
