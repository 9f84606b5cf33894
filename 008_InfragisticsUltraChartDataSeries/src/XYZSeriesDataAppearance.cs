/*
 * Stores the names of the data columns that supply the X, Y and Z values of a series, on top of
 * the appearance settings inherited from SeriesDataAppearance. The names are plain strings, set
 * and read through properties, with no check that a column exists.
 */
using System; 
using System.Xml.Serialization;

using Infragistics.UltraChart.Core.Primitives; 
using Infragistics.UltraChart.Shared.Serializers; 
using Infragistics.UltraChart.Shared.Styles; 
using Infragistics.UltraChart.Shared.Serializer; 
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Core.Serializers;
using Infragistics.UltraChart.Resources.Appearance;

namespace Infragistics.UltraChart.Data.Series 
{ 
	/// <summary>
	/// Summary description for XYZSeriesDataAppearance.
	/// </summary>
	public class XYZSeriesDataAppearance : SeriesDataAppearance 
	{ 
		/// <summary>
		/// Chains to the other constructor with a null chart component, so the base receives null
		/// when no component is given.
		/// </summary>
		public XYZSeriesDataAppearance() : this(null)
		{ 
		}
		public XYZSeriesDataAppearance( IChartComponent chartComponent ) : base( chartComponent ) 
		{ 
		}

		#region Column Properties

		/// <summary>
		/// Each column name is null until set, and the setters accept any string, including null or
		/// empty.
		/// </summary>
		private string				_ValueXColumn = null;
		private string				_ValueYColumn = null;
		private string				_ValueZColumn = null;


		/// <summary>
		/// The Editor attribute only shapes design-time editing; run-time reads and writes ignore
		/// it.
		/// </summary>
		[System.ComponentModel.Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( System.Drawing.Design.UITypeEditor ) )]
		public string ValueXColumn
		{
			get{ return _ValueXColumn; }
			set{ _ValueXColumn = value; }
		}


		[System.ComponentModel.Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( System.Drawing.Design.UITypeEditor ) )]
		public string ValueYColumn
		{
			get{ return _ValueYColumn; }
			set{ _ValueYColumn = value; }
		}


		[System.ComponentModel.Editor("Infragistics.UltraChart.Resources.Editor.SeriesNumericDataColumnEditor, Infragistics.Win.UltraChart.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof( System.Drawing.Design.UITypeEditor ) )]
		public string ValueZColumn
		{
			get{ return _ValueZColumn; }
			set{ _ValueZColumn = value; }
		}		
		
		#endregion // Column Properties 

	}
} 
