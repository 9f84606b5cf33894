/*
 * Stores the name of the single numeric data column that a series reads its values from. It adds
 * this to the settings shared through SeriesDataAppearance.
 */
using System;
using System.ComponentModel;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data.CommonAppearance;
using Infragistics.Win.UltraWinChart;


namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// An SeriesDataAppearance that supports a numeric ValueColumn. See SeriesNumericDataColumn.
	/// </summary>
	public class NumericSeriesDataAppearance : SeriesDataAppearance
	{
		/// <summary>
		/// Starts as null, which matches DefaultValue(null), so the designer treats an unset column
		/// as the default and does not persist it.
		/// </summary>
		private string _ValueColumn;

		/// <summary>
		/// Chains to the other constructor with a null chart component.
		/// </summary>
		public NumericSeriesDataAppearance()
			: this(null as IChartComponent)
		{
		}

		/// <param name="chartComponent"></param>
		public NumericSeriesDataAppearance(IChartComponent chartComponent)
			: base( chartComponent )
		{
		}

		#region ValueColumn

		/// <summary>
		/// Gets/sets the SeriesNumericDataColumn that provides values.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[PersistenceMode(PersistenceMode.Attribute)]
		[NotifyParentProperty(true), DefaultValue(null)]
		public string ValueColumn
		{
			get
			{
				return _ValueColumn;
			}
			set
			{
				// Plain assignment with no check and no change notification; null is allowed.
				_ValueColumn = value;
			}
		}
		#endregion //ValueColumn


}

}
