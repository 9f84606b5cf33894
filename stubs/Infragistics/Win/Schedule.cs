// Stand-in for the date drop-down (Infragistics.Win.UltraWinSchedule) over a DateTimePicker whose Value may be empty (Nothing or DBNull).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
{
	/// <summary>A button of the drop-down calendar (such as Today); the picker's own calendar has none.</summary>
	public class DateButton
	{
	}
}

namespace Infragistics.Win.UltraWinSchedule
{
	using Infragistics.Win.UltraWinSchedule.CalendarCombo;

	public class DateButtonsCollection : List<DateButton>
	{
	}

	/// <summary>A date picker whose Value is an Object: a Date, or the empty value (Nothing/DBNull) it was given, shown blank.</summary>
	public class UltraCalendarCombo : DateTimePicker, ISupportInitialize
	{
		private readonly DateButtonsCollection dateButtons = new DateButtonsCollection();
		private object emptyValue;
		private bool isEmpty;
		private string format;
		private bool setting;

		public UltraCalendarCombo()
		{
			base.Format = DateTimePickerFormat.Short;
			base.Value = DateTime.Today;
		}

		public DateButtonsCollection DateButtons { get { return dateButtons; } }
		public int NonAutoSizeHeight { get; set; }
		public Appearance Appearance { get; set; } = new Appearance();
		public bool ReadOnly { get; set; }

		/// <summary>The date format (a .NET format string); empty for the short date.</summary>
		public new string Format
		{
			get { return format; }
			set
			{
				format = value;
				ShowFormat();
			}
		}

		public new object Value
		{
			get { return isEmpty ? emptyValue : base.Value; }
			set
			{
				setting = true;
				try
				{
					bool wasEmpty = isEmpty;
					object before = Value;
					if (value == null || value is DBNull || (value is string && ((string)value).Trim().Length == 0))
					{
						isEmpty = true;
						emptyValue = value is string ? null : value;
					}
					else
					{
						DateTime d = Convert.ToDateTime(value);
						if (d < MinDate || d > MaxDate)
						{
							isEmpty = true;
							emptyValue = null;
						}
						else
						{
							isEmpty = false;
							base.Value = d;
						}
					}
					ShowFormat();
					if (wasEmpty != isEmpty || !Equals(before, Value))
						base.OnValueChanged(EventArgs.Empty);
				}
				finally
				{
					setting = false;
				}
			}
		}

		/// <summary>The date as text: text set is read as a date in the current culture, as the control takes it (blank text empties it).</summary>
		public new string Text
		{
			get { return base.Text; }
			set { Value = value; }
		}

		private void ShowFormat()
		{
			if (isEmpty)
			{
				base.Format = DateTimePickerFormat.Custom;
				CustomFormat = " ";
			}
			else if (!string.IsNullOrEmpty(format))
			{
				base.Format = DateTimePickerFormat.Custom;
				CustomFormat = format;
			}
			else
			{
				base.Format = DateTimePickerFormat.Short;
			}
		}

		protected override void OnValueChanged(EventArgs e)
		{
			if (setting)
				return;
			if (ReadOnly)
				return;
			// A date picked by the user fills an empty value.
			isEmpty = false;
			ShowFormat();
			base.OnValueChanged(e);
		}

		public void BeginInit() { }
		public void EndInit() { }
	}
}
