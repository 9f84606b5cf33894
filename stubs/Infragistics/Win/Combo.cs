// Stand-in for the grid's drop-down combo (UltraCombo) over a ComboBox, and the data-bound combo base it shares with UltraComboEditor.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using Infragistics.Win.UltraWinGrid;

namespace Infragistics.Win
{
	/// <summary>An entry of a combo's list: the value, the text shown and the row or list item it comes from.</summary>
	internal sealed class ComboEntry
	{
		internal object Value;
		internal string Text;
		internal object Source;

		public override string ToString() { return Text; }
	}

	/// <summary>
	/// A ComboBox whose entries come from a bound DataSource (DisplayMember/ValueMember),
	/// with Value (the selected entry's value) and ValueChanged.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public abstract class DataBoundComboBase : ComboBox, ISupportInitialize, IValueList
	{
		private object dataSource;
		private string displayMember = "";
		private string valueMember = "";
		private object lastValue;
		private bool loading;
		// A value set while the list does not hold it: matched once the list holds it, as the real control does.
		private object pendingValue;

		public event EventHandler ValueChanged;

		protected DataBoundComboBase()
		{
			base.DropDownStyle = ComboBoxStyle.DropDown;
		}

		public new object DataSource
		{
			get { return dataSource; }
			set
			{
				dataSource = value;
				OnDataSourceSet();
			}
		}

		public new string DisplayMember
		{
			get { return displayMember; }
			set { displayMember = value ?? ""; Reload(); }
		}

		public new string ValueMember
		{
			get { return valueMember; }
			set { valueMember = value ?? ""; Reload(); }
		}

		public void ResetDisplayMember() { DisplayMember = ""; }
		public void ResetValueMember() { ValueMember = ""; }

		public EmbeddableElementDisplayStyle DisplayStyle { get; set; }
		public CharacterCasing CharacterCasing { get; set; }
		public bool AlwaysInEditMode { get; set; }
		public new AutoCompleteMode AutoCompleteMode { get; set; }

		/// <summary>The selected entry's value; a value set that the list does not hold, as set; the typed text when no entry fits; Nothing when empty.</summary>
		public object Value
		{
			get
			{
				ComboEntry e = SelectedItem as ComboEntry;
				if (e != null)
					return e.Value;
				if (pendingValue != null)
					return pendingValue;
				string text = Text;
				return DropDownStyle == ComboBoxStyle.DropDownList || string.IsNullOrEmpty(text) ? null : text;
			}
			set
			{
				SelectValue(value);
				CheckValueChanged();
			}
		}

		internal ComboEntry SelectedEntry { get { return SelectedItem as ComboEntry; } }

		private void SelectValue(object value)
		{
			pendingValue = null;
			if (value == null || value is DBNull)
			{
				SelectedIndex = -1;
				ClearText();
				return;
			}
			for (int i = 0; i < Items.Count; i++)
			{
				ComboEntry e = (ComboEntry)Items[i];
				if (ValueHelper.SameValue(e.Value, value))
				{
					SelectedIndex = i;
					return;
				}
			}
			SelectedIndex = -1;
			// An empty string is no value to wait for: it reads back as empty, as the empty text does.
			pendingValue = "".Equals(value) ? null : value;
			if (pendingValue == null)
				ClearText();
			else if (DropDownStyle != ComboBoxStyle.DropDownList)
				Text = Convert.ToString(value);
		}

		/// <summary>Empties the text with no entry selected: the ComboBox would select an entry whose text is empty.</summary>
		private void ClearText()
		{
			bool wasLoading = loading;
			loading = true;
			Text = "";
			SelectedIndex = -1;
			loading = wasLoading;
		}

		/// <summary>Reads the DataSource again.</summary>
		public void DataBind()
		{
			OnDataSourceSet();
		}

		internal virtual void OnDataSourceSet()
		{
			Reload();
		}

		/// <summary>The entries to show, in order.</summary>
		internal abstract List<ComboEntry> BuildEntries();

		/// <summary>Fills the list again, keeping the selected value.</summary>
		internal void Reload()
		{
			object keep = SelectedEntry != null ? SelectedEntry.Value : null;
			string keepText = Text;
			if (keep == null)
				keep = pendingValue;
			loading = true;
			try
			{
				BeginUpdate();
				base.Items.Clear();
				foreach (ComboEntry e in BuildEntries())
					base.Items.Add(e);
				EndUpdate();
				if (keep != null)
					SelectValue(keep);
				else if (keepText.Length == 0)
					ClearText();
				else if (DropDownStyle != ComboBoxStyle.DropDownList)
					Text = keepText;
			}
			finally
			{
				loading = false;
			}
			CheckValueChanged();
		}

		/// <summary>Entries from a list: the text from DisplayMember, the value from ValueMember (each falls back on the other, then on the first property).</summary>
		internal List<ComboEntry> EntriesFromList(IList list, PropertyDescriptorCollection props, Func<object, object> sourceOf)
		{
			List<ComboEntry> result = new List<ComboEntry>();
			if (list == null)
				return result;
			PropertyDescriptor first = props != null && props.Count > 0 ? props[0] : null;
			PropertyDescriptor display = Find(props, displayMember) ?? Find(props, valueMember) ?? first;
			PropertyDescriptor value = Find(props, valueMember) ?? Find(props, displayMember) ?? first;
			foreach (object item in list)
			{
				object v = value == null ? item : value.GetValue(item);
				object t = display == null ? item : display.GetValue(item);
				result.Add(new ComboEntry { Value = v, Text = t == null || t is DBNull ? "" : Convert.ToString(t), Source = sourceOf(item) });
			}
			return result;
		}

		private static PropertyDescriptor Find(PropertyDescriptorCollection props, string name)
		{
			return props == null || string.IsNullOrEmpty(name) ? null : props.Find(name, true);
		}

		private void CheckValueChanged()
		{
			if (loading)
				return;
			object v = Value;
			if (ValueHelper.SameValue(v, lastValue) && (v == null) == (lastValue == null))
				return;
			lastValue = v;
			OnValueChanged(EventArgs.Empty);
		}

		protected virtual void OnValueChanged(EventArgs e)
		{
			if (ValueChanged != null)
				ValueChanged(this, e);
		}

		protected override void OnSelectedIndexChanged(EventArgs e)
		{
			base.OnSelectedIndexChanged(e);
			CheckValueChanged();
		}

		protected override void OnTextChanged(EventArgs e)
		{
			base.OnTextChanged(e);
			if (!loading && pendingValue != null && Text != Convert.ToString(pendingValue))
				pendingValue = null;
			if (CharacterCasing != CharacterCasing.Normal && DropDownStyle != ComboBoxStyle.DropDownList)
			{
				string cased = CharacterCasing == CharacterCasing.Upper ? Text.ToUpper() : Text.ToLower();
				if (cased != Text)
				{
					int pos = SelectionStart;
					Text = cased;
					SelectionStart = pos;
					return;
				}
			}
			CheckValueChanged();
		}

		public void BeginInit() { }
		public void EndInit() { }
	}
}

namespace Infragistics.Win.UltraWinGrid
{
	/// <summary>A combo whose list is the rows of its DataSource; the layout's columns describe that data.</summary>
	public class UltraCombo : DataBoundComboBase
	{
		private readonly UltraGridLayout layout = new UltraGridLayout(null);

		public event EventHandler<InitializeLayoutEventArgs> InitializeLayout;

		public UltraGridLayout DisplayLayout { get { return layout; } }

		public new UltraComboStyle DropDownStyle
		{
			get { return base.DropDownStyle == ComboBoxStyle.DropDownList ? UltraComboStyle.DropDownList : UltraComboStyle.DropDown; }
			set { base.DropDownStyle = value == UltraComboStyle.DropDownList ? ComboBoxStyle.DropDownList : ComboBoxStyle.DropDown; }
		}

		/// <summary>The row of the selected entry (Nothing when none).</summary>
		public UltraGridRow SelectedRow
		{
			get
			{
				ComboEntry e = SelectedEntry;
				return e == null ? null : (UltraGridRow)e.Source;
			}
			set
			{
				if (value == null)
				{
					SelectedIndex = -1;
					return;
				}
				for (int i = 0; i < Items.Count; i++)
					if (((ComboEntry)Items[i]).Source == value)
						SelectedIndex = i;
			}
		}

		public UltraGridRow ActiveRow
		{
			get { return SelectedRow; }
			set { SelectedRow = value; }
		}

		internal override void OnDataSourceSet()
		{
			layout.Bind(DataSource, "");
			// The rows come from the bound data even when a handler of InitializeLayout fails.
			try
			{
				if (DataSource != null && InitializeLayout != null)
					InitializeLayout(this, new InitializeLayoutEventArgs(layout));
			}
			finally
			{
				Reload();
			}
		}

		internal override List<ComboEntry> BuildEntries()
		{
			RowsCollection rows = layout.Rows;
			return EntriesFromList(rows.List, layout.ItemProperties, item => rows.RowFor(item));
		}
	}
}
