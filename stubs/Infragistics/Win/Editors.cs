// Stand-in for the library's editors (Infragistics.Win.UltraWinEditors): text, check, option set, currency, numeric, combo and picture editors over WinForms controls.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
	/// <summary>A text box whose Value is its text; ValueChanged follows the text.</summary>
	public class UltraTextEditor : TextBox, ISupportInitialize
	{
		public event EventHandler ValueChanged;

		/// <summary>
		/// Appearance is only stored here and never applied to the text box's colors or font,
		/// whereas the library's editor paints with it.
		/// </summary>
		public Appearance Appearance { get; set; } = new Appearance();

		public object Value
		{
			get { return Text; }
			set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); }
		}

		protected override void OnTextChanged(EventArgs e)
		{
			base.OnTextChanged(e);
			if (ValueChanged != null)
				ValueChanged(this, e);
		}

		public void BeginInit() { }
		public void EndInit() { }
	}

	/// <summary>A check box; AfterCheckStateChanged follows CheckStateChanged.</summary>
	public class UltraCheckEditor : CheckBox, ISupportInitialize
	{
		public event EventHandler AfterCheckStateChanged;

		protected override void OnCheckStateChanged(EventArgs e)
		{
			base.OnCheckStateChanged(e);
			if (AfterCheckStateChanged != null)
				AfterCheckStateChanged(this, e);
		}

		public void BeginInit() { }
		public void EndInit() { }
	}

	/// <summary>A panel of radio buttons, one per item; Value is the checked item's DataValue.</summary>
	public class UltraOptionSet : FlowLayoutPanel, ISupportInitialize
	{
		private readonly ValueListItemsCollection items = new ValueListItemsCollection();
		private readonly List<RadioButton> buttons = new List<RadioButton>();
		private int checkedIndex = -1;
		private int itemSpacingVertical, itemSpacingHorizontal;

		public event EventHandler ValueChanged;

		public UltraOptionSet()
		{
			WrapContents = true;
			items.Changed += (s, e) => BuildButtons();
		}

		public ValueListItemsCollection Items { get { return items; } }
		/// <summary>
		/// Appearance, ItemAppearance, UseFlatMode, TextIndentation and BorderStyle are only stored
		/// here and change nothing on screen, whereas the library's option set draws its items and
		/// border with them.
		/// </summary>
		public Appearance Appearance { get; set; } = new Appearance();
		public Appearance ItemAppearance { get; set; } = new Appearance();
		public DefaultableBoolean UseFlatMode { get; set; }
		public int TextIndentation { get; set; }
		public new UIElementBorderStyle BorderStyle { get; set; }
		public int ItemSpacingVertical { get { return itemSpacingVertical; } set { itemSpacingVertical = value; BuildButtons(); } }
		public int ItemSpacingHorizontal { get { return itemSpacingHorizontal; } set { itemSpacingHorizontal = value; BuildButtons(); } }

		public int CheckedIndex
		{
			get { return checkedIndex; }
			set
			{
				if (value == checkedIndex)
					return;
				checkedIndex = value;
				for (int i = 0; i < buttons.Count; i++)
					buttons[i].Checked = i == value;
				if (ValueChanged != null)
					ValueChanged(this, EventArgs.Empty);
			}
		}

		public object Value
		{
			get { return checkedIndex >= 0 && checkedIndex < items.Count ? items[checkedIndex].DataValue : null; }
			set
			{
				int found = -1;
				for (int i = 0; i < items.Count; i++)
					if (ValueHelper.SameValue(items[i].DataValue, value))
						found = i;
				CheckedIndex = found;
			}
		}

		/// <summary>The checked item's display text ("" when none is checked).</summary>
		public override string Text
		{
			get { return checkedIndex >= 0 && checkedIndex < items.Count ? items[checkedIndex].DisplayText : ""; }
			set { }
		}

		private void BuildButtons()
		{
			SuspendLayout();
			foreach (RadioButton b in buttons)
				Controls.Remove(b);
			buttons.Clear();
			for (int i = 0; i < items.Count; i++)
			{
				int index = i;
				RadioButton b = new RadioButton
				{
					Text = items[i].DisplayText,
					AutoSize = true,
					Checked = i == checkedIndex,
					Margin = new Padding(2, itemSpacingVertical / 2, 2 + itemSpacingHorizontal, itemSpacingVertical / 2),
				};
				b.CheckedChanged += (s, e) =>
				{
					if (((RadioButton)s).Checked)
						CheckedIndex = index;
				};
				buttons.Add(b);
				Controls.Add(b);
			}
			ResumeLayout();
		}

		public void BeginInit() { }
		public void EndInit() { }
	}

	/// <summary>A text box for an amount of money; Value is the decimal in it (0 when empty).</summary>
	public class UltraCurrencyEditor : TextBox, ISupportInitialize
	{
		public UltraCurrencyEditor()
		{
			TextAlign = HorizontalAlignment.Right;
			Text = 0m.ToString("F2", CultureInfo.CurrentCulture);
		}

		public decimal Value
		{
			get
			{
				decimal d;
				return decimal.TryParse(Text, NumberStyles.Currency, CultureInfo.CurrentCulture, out d) ? d : 0m;
			}
			set { Text = value.ToString("F2", CultureInfo.CurrentCulture); }
		}

		public void BeginInit() { }
		public void EndInit() { }
	}

	/// <summary>A spin box for a whole number; Value is an Integer.</summary>
	public class UltraNumericEditor : NumericUpDown
	{
		public UltraNumericEditor()
		{
			Minimum = int.MinValue;
			Maximum = int.MaxValue;
			TextAlign = HorizontalAlignment.Right;
		}

		public new object Value
		{
			get { return (int)base.Value; }
			set { base.Value = value == null || value is DBNull ? 0m : Convert.ToDecimal(value); }
		}
	}

	/// <summary>A combo of a bound DataSource's rows (DisplayMember/ValueMember).</summary>
	public class UltraComboEditor : DataBoundComboBase
	{
		internal override List<ComboEntry> BuildEntries()
		{
			PropertyDescriptorCollection props = null;
			System.Collections.IList list = DataSource == null ? null : ValueHelper.ResolveList(DataSource, "", out props);
			return EntriesFromList(list, props, item => item);
		}
	}

	/// <summary>A picture box; BorderShadowColor is stored.</summary>
	public class UltraPictureBox : PictureBox
	{
		public UltraPictureBox()
		{
			SizeMode = PictureBoxSizeMode.Zoom;
		}

		/// <summary>
		/// Only stored in this stub: no shadow is drawn with it, unlike the library's picture box,
		/// which paints its border shadow in this color.
		/// </summary>
		public Color BorderShadowColor { get; set; }
	}
}
