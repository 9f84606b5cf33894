/*
 * Stores two column names for a series: one numeric value column and one date-time column. Each is
 * edited at design time through the column editor that its Editor attribute names. Both are plain
 * string properties without validation.
 */
using System;
using System.ComponentModel;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data.CommonAppearance;


namespace Infragistics.UltraChart.Data.Series
{

	/// An SeriesDataAppearance that supports a numeric ValueColumn and a date-time TimeValueColumn.
	public class NumericTimeSeriesDataAppearance : SeriesDataAppearance
	{
		/// <summary>
		/// Both fields start as null, and unlike NumericSeriesDataAppearance.ValueColumn neither
		/// property declares a DefaultValue.
		/// </summary>
		private string _ValueColumn;
		private string _TimeValueColumn;

	/// <summary>
	/// Passes a null chart component on to the other constructor.
	/// </summary>
	public NumericTimeSeriesDataAppearance()
		: this(null as IChartComponent)
	{
	}

	/// <summary>
	/// The component is handed only to the base constructor.
	/// </summary>
	public NumericTimeSeriesDataAppearance( IChartComponent chartComponent )
		: base( chartComponent )
	{
	}

	
	#region ValueColumn

		/// <summary>
		/// Gets/sets the SeriesNumericDataColumn that provides values.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public string ValueColumn
		{
			get
			{
				return _ValueColumn;
			}
			set
			{
				_ValueColumn = value;
			}
		}


		#endregion //ValueColumn
		#region TimeValueColumn

		/// <summary>
		/// Gets/sets the date-time data column that provides time values.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesDateTimeDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		public string TimeValueColumn
		{
			get
			{
				return _TimeValueColumn;
			}
			set
			{
				// Setting a name does not check that the column exists or holds date-time values.
				_TimeValueColumn = value;
			}
		}


		#endregion //TimeValueColumn

	}

}
