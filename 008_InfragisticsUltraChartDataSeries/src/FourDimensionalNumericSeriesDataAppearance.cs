using System;
using System.ComponentModel;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data.CommonAppearance;


namespace Infragistics.UltraChart.Data.Series
{
	/// An SeriesDataAppearance that supports four numeric value columns: W, X, Y and Z.
	public class FourDimensionalNumericSeriesDataAppearance : SeriesDataAppearance
	{
		public FourDimensionalNumericSeriesDataAppearance()
			: this(null as IChartComponent)
		{
		}

		/// <summary>
		/// An empty string is the default, which matches the DefaultValue attribute, so an unset
		/// column is not written out.
		/// </summary>
		private string _ValueWColumn = "";

		private string _ValueXColumn = "";

		private string _ValueYColumn = "";

		private string _ValueZColumn = "";

		/// <summary>
		/// The chart component is passed to the base appearance unchanged, and may be null when the
		/// parameterless constructor is used.
		/// </summary>
		public FourDimensionalNumericSeriesDataAppearance( IChartComponent chartComponent )
			: base( chartComponent )
		{
		}

		
		/// <summary>
		/// Gets/sets the numeric data column for the W value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("")]
		public string ValueWColumn
		{
			// May return null if a caller set null, because the setter does no check.
			get
			{
				return _ValueWColumn;
			}
			set
			{
				// The name is stored without any check that the column exists or is numeric.
				_ValueWColumn = value;
			}
		}

		/// <summary>
		/// Returns true when a column name is set, so that the property is serialized.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeValueWColumn()
		{
			// Null and empty both count as unset, so neither is serialized.
			return this.ValueWColumn != null && this.ValueWColumn.Length > 0;
		}

		/// <summary>
		/// resets this property to it's default value (an empty string).
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void 
			ResetValueWColumn()
		{
			this.ValueWColumn = "";
		}
		
		
		
		/// <summary>
		/// Gets/sets the numeric data column for the X value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("")]
		public string ValueXColumn
		{
			// May return null if a caller set null, because the setter does no check.
			get
			{
				return _ValueXColumn;
			}
			set
			{
				// The name is stored without any check that the column exists or is numeric.
				_ValueXColumn = value;
			}
		}

		/// <summary>
		/// Returns true when a column name is set, so that the property is serialized.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeValueXColumn()
		{
			// Null and empty both count as unset, so neither is serialized.
			return this.ValueXColumn != null && this.ValueXColumn.Length > 0;
		}

		/// <summary>
		/// resets this property to it's default value (an empty string).
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void 
			ResetValueXColumn()
		{
			this.ValueXColumn = "";
		}
		
		
		
		/// <summary>
		/// Gets/sets the numeric data column for the Y value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("")]
		public string ValueYColumn
		{
			// May return null if a caller set null, because the setter does no check.
			get
			{
				return _ValueYColumn;
			}
			set
			{
				// The name is stored without any check that the column exists or is numeric.
				_ValueYColumn = value;
			}
		}

		/// <summary>
		/// Returns true when a column name is set, so that the property is serialized.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeValueYColumn()
		{
			// Null and empty both count as unset, so neither is serialized.
			return this.ValueYColumn != null && this.ValueYColumn.Length > 0;
		}

		/// <summary>
		/// resets this property to it's default value (an empty string).
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void 
			ResetValueYColumn()
		{
			this.ValueYColumn = "";
		}
		
		
		
		/// <summary>
		/// Gets/sets the numeric data column for the Z value.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DefaultValue("")]
		public string ValueZColumn
		{
			// May return null if a caller set null, because the setter does no check.
			get
			{
				return _ValueZColumn;
			}
			set
			{
				// The name is stored without any check that the column exists or is numeric.
				_ValueZColumn = value;
			}
		}

		/// <summary>
		/// Returns true when a column name is set, so that the property is serialized.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeValueZColumn()
		{
			// Null and empty both count as unset, so neither is serialized.
			return this.ValueZColumn != null && this.ValueZColumn.Length > 0;
		}

		/// <summary>
		/// resets this property to it's default value (an empty string).
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void 
			ResetValueZColumn()
		{
			this.ValueZColumn = "";
		}
		
		
	}

}
