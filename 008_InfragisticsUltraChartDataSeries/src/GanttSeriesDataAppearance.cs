/*
 * Holds the names of the data columns that a Gantt-style series reads: start and end times, a time
 * entry ID, a link-to ID, a percent-complete value and an owner. Each property only stores and
 * returns a string. Nothing here checks that a column exists or has the right type, and setting
 * one does not notify the chart. The columns differ only in the design-time editor that their
 * Editor attribute names.
 */
using System;
using System.ComponentModel;

using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Data.CommonAppearance;
using Infragistics.UltraChart.Data;

namespace Infragistics.UltraChart.Data.Series
{
	/// <summary>
	/// Both constructors hand their setup to the base SeriesDataAppearance and add no state of
	/// their own.
	/// </summary>
	public class GanttSeriesDataAppearance : SeriesDataAppearance
	{		
		// **************************************************************************
		// ** Members
		// **************************************************************************
		private string _StartTimeColumn;
		/// <summary>
		/// None of these fields has an initializer, so every column name starts as null rather than
		/// an empty string, and readers must handle null.
		/// </summary>
		private string _EndTimeColumn;
		private string _TimeEntryIDColumn;
		private string _LinkToIDColumn;
		private string _PercentCompleteColumn;
		private string _OwnerColumn;
		
		/// <summary>
		/// Passes a null chart component to the other constructor, so both paths share the same
		/// base setup.
		/// </summary>
		public GanttSeriesDataAppearance()
			: this(null as IChartComponent)
		{
		}
		
		/// <summary>
		/// The component goes only to the base constructor; this class keeps no reference to it.
		/// </summary>
		public GanttSeriesDataAppearance( IChartComponent chartComponent )
			: base( chartComponent )
		{
		}

		// **************************************************************************
		// ** Properties
		// **************************************************************************
        [Editor("Infragistics.UltraChart.Resources.Editor.SeriesDateTimeDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string StartTimeColumn
        {
			get
			{
				return _StartTimeColumn;
			}
			set
			{
				// A plain assignment: null or an unknown column name is accepted, and the chart is
				// not invalidated.
				_StartTimeColumn = value;
			}
        }
        
        /// <summary>
        /// Uses the same date-time column editor as StartTimeColumn; nothing here checks that end
        /// times follow start times.
        /// </summary>
        [Editor("Infragistics.UltraChart.Resources.Editor.SeriesDateTimeDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string EndTimeColumn
        {
			get
			{
				return _EndTimeColumn;
			}
			set
			{
				_EndTimeColumn = value;
			}
        }
        
		/// <summary>
		/// Both ID columns use the Int32 column editor.
		/// </summary>
		[Editor("Infragistics.UltraChart.Resources.Editor.SeriesInt32DataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string TimeEntryIDColumn
        {
			get
			{
				return _TimeEntryIDColumn;
			}
			set
			{
				_TimeEntryIDColumn = value;
			}
        }
        
        [Editor("Infragistics.UltraChart.Resources.Editor.SeriesInt32DataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string LinkToIDColumn
        {
			get
			{
				return _LinkToIDColumn;
			}
			set
			{
				_LinkToIDColumn = value;
			}
        }
        
        /// <summary>
        /// Uses the numeric column editor; the range of the percent values is not checked here.
        /// </summary>
        [Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string PercentCompleteColumn
        {
			get
			{
				return _PercentCompleteColumn;
			}
			set
			{
				_PercentCompleteColumn = value;
			}
        }
        
        /// <summary>
        /// The owner column uses the string column editor.
        /// </summary>
        [Editor("Infragistics.UltraChart.Resources.Editor.SeriesStringDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
        public string OwnerColumn
        {
			get
			{
				return _OwnerColumn;
			}
			set
			{
				_OwnerColumn = value;
			}
        }
		
	}

}
