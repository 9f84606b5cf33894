using System;
using System.Collections;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Shared.Serialization;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Data.Series
{
    /// <summary>
    /// A TreeMapDataPointCollection is a strongly typed collection of TreeMapDataPoint objects. 
    /// </summary>
    public class TreeMapDataPointCollection : DataPointCollection
    {
        /// <summary>
        /// Converts a TreeMapDataPointCollection into an array of TreeMapDataPoint objects.
        /// </summary>
        /// <returns>An array of TreeMapDataPoint objects.</returns>
        public virtual TreeMapDataPoint[] ToArray()
        {
            // Copies into a fresh array, so reordering or replacing entries in the result leaves
            // the collection unchanged; an empty collection gives an empty array.
            TreeMapDataPoint[] points = new TreeMapDataPoint[this.Count];
            this.CopyTo(points, 0);
	
            return points;
        }

        /// <summary>
        /// Adds the elements of an TreeMapDataPoint object array to the end of the TreeMapDataPointCollection.
        /// </summary>
        /// <param name="points">An array of TreeMapDataPoint objects.</param>
        public virtual void AddRange(TreeMapDataPoint[] points)
        {
            // Each point goes through Add and so through AddPoint, the same as single additions; a
            // null array throws before anything is added.
            foreach(TreeMapDataPoint point in points)
                this.Add(point);
        }

        /// <summary>
        /// Determines whether an element is in the TreeMapDataPointCollection.
        /// </summary>
        /// <param name="point">The TreeMapDataPoint to find in the TreeMapDataPointCollection.</param>
        public virtual bool Contains(TreeMapDataPoint point)
        {
            return this.List.Contains(point);
        }

		// **************************************************************************
		// ** Constructors
		// **************************************************************************

		public TreeMapDataPointCollection()
			: this(null as IChartComponent)
		{
		}

		public TreeMapDataPointCollection( IChartComponent chartComponent )
			: base( chartComponent )
		{
		}

		// **************************************************************************
		// ** Properties
		// **************************************************************************

		public Infragistics.UltraChart.Resources.Appearance.TreeMapDataPoint this[int index]
		{ 
			// The "as" cast returns null, rather than throwing, for an entry that is not a
			// TreeMapDataPoint.
			get{ return this.List[index] as TreeMapDataPoint; }
			set{ this.List[index] = value; }
		}


		// **************************************************************************
		// ** Addition public methods for the collection
		// **************************************************************************
		public int Add( Infragistics.UltraChart.Resources.Appearance.TreeMapDataPoint point )
		{
			return this.AddPoint( point );
		}
    	
    	
		/// <summary>
		/// Lets base-class cloning return a TreeMapDataPointCollection instead of a plain
		/// DataPointCollection.
		/// </summary>
		protected override DataPointCollection OnClone()
		{
			return this.Clone();
		}

		public TreeMapDataPointCollection Clone()
		{
			// The clone is made with the parameterless constructor, so it has no chart component
			// even if this collection has one.
			TreeMapDataPointCollection clone = new TreeMapDataPointCollection();
			for ( int index = 0; index < this.Count; index++ )
				clone.Add( this[index].Clone() );
			return clone;
		}

		protected override object OnAddNew( )
		{
			// Add returns the index of the new point, which is used to read the same point back as
			// the result.
			return this[ this.Add( new Infragistics.UltraChart.Resources.Appearance.TreeMapDataPoint( ) ) ];
		}



        /// <summary>
        /// Sorts the items in the collection
        /// </summary>
        public virtual void Sort()
        {
            // Orders the points by SizeValue, smallest first.
            this.List.Sort(new ValueComparer());
        }

        /// <summary>
        /// Reverse the order of the items in the collection
        /// </summary>
        public virtual void Reverse()
        {
            this.List.Reverse();
        }   

        /// <summary>
        /// Compares two tree-map points by SizeValue for sorting.
        /// </summary>
        internal class ValueComparer : IComparer
        {
            #region IComparer Members

            int IComparer.Compare(object a, object b)
            {
                TreeMapDataPoint one = a as TreeMapDataPoint;
                TreeMapDataPoint two = b as TreeMapDataPoint;

                // Reference equality also covers two nulls, which count as equal.
                if ((object)one == (object)two) return 0;

                if (one != null && two != null)
                    return one.SizeValue.CompareTo(two.SizeValue);

                // A null or a non-tree-map entry compares equal to everything, so where such
                // entries end up after sorting is not defined.
                return 0;
            }

            #endregion
        }

    }

}
