// Stand-in for the control library's core (Infragistics.Win): appearances, value lists, shared enumerations and base types.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win
{
	public enum DefaultableBoolean { Default, True, False }

	public enum UIElementBorderStyle
	{
		Default, None, Solid, Dotted, Dashed, Inset, Raised, InsetSoft, RaisedSoft, Etched, Rounded1, Rounded1Etched,
		Rounded2, Rounded3, Rounded4, TwoColor, WindowsVista, UltraFlat, BackSolid, FixedSingle, WindowsXPCommand
	}

	public enum UIElementButtonStyle
	{
		Default, Button, Button3D, Flat, Popup, PopupSoft, Borderless, FlatBorderless, OfficeXPToolbarButton, ButtonSoft,
		WindowsXPCommandButton, Office2003ToolbarButton, Office2007RibbonButton, WindowsVistaButton
	}

	public enum GradientStyle { Default, None, Vertical, Horizontal, BackwardDiagonal, ForwardDiagonal, Elliptical, Rectangular, Circular, VerticalBump, HorizontalBump, GlassTop20, GlassTop37, GlassTop50, Diagonal }

	public enum GradientAlignment { Default, Element, Client, Form, Container }

	public enum HeaderStyle { Default, Standard, XPThemed, WindowsXPCommand, WindowsXPCommandButton, WindowsVista }

	public enum TextTrimming { Default, None, Character, Word, EllipsisCharacter, EllipsisWord, EllipsisPath }

	public enum EmbeddableElementDisplayStyle { Default, Standard, Office2000, OfficeXP, Office2003, WindowsXP, VisualStudio2005, Office2007, WindowsVista }

	public enum HAlign { Default, Left, Center, Right }

	public enum VAlign { Default, Top, Middle, Bottom }

	public enum AutoCompleteMode { Default, None, Append, Suggest, SuggestAppend }

	/// <summary>Font settings of an appearance (stored only).</summary>
	public class FontData
	{
		public DefaultableBoolean Bold { get; set; }
		public float SizeInPoints { get; set; }

		public string BoldAsString
		{
			get { return Bold.ToString(); }
			set { Bold = (DefaultableBoolean)Enum.Parse(typeof(DefaultableBoolean), value, true); }
		}
	}

	/// <summary>The look of an element: colours, gradient, border, image, text alignment. Stored values.</summary>
	public class Appearance
	{
		private readonly FontData fontData = new FontData();

		public Color BackColor { get; set; }
		public Color BackColor2 { get; set; }
		public Color BorderColor { get; set; }
		public Color ForeColor { get; set; }
		public GradientStyle BackGradientStyle { get; set; }
		public GradientAlignment BackGradientAlignment { get; set; }
		public object Image { get; set; }
		public HAlign TextHAlign { get; set; }
		public VAlign TextVAlign { get; set; }
		public HAlign ImageHAlign { get; set; }
		public VAlign ImageVAlign { get; set; }
		public TextTrimming TextTrimming { get; set; }
		public FontData FontData { get { return fontData; } }

		public string TextHAlignAsString
		{
			get { return TextHAlign.ToString(); }
			set { TextHAlign = (HAlign)Enum.Parse(typeof(HAlign), value, true); }
		}

		public string TextVAlignAsString
		{
			get { return TextVAlign.ToString(); }
			set { TextVAlign = (VAlign)Enum.Parse(typeof(VAlign), value, true); }
		}
	}

	/// <summary>One entry of a value list or option set: the stored value and the text shown for it.</summary>
	public class ValueListItem
	{
		public ValueListItem()
		{
		}

		internal ValueListItem(object dataValue, string displayText)
		{
			DataValue = dataValue;
			DisplayText = displayText;
		}

		public object DataValue { get; set; }

		private string displayText;
		public string DisplayText
		{
			get { return displayText ?? (DataValue == null ? "" : Convert.ToString(DataValue)); }
			set { displayText = value; }
		}

		public CheckState CheckState { get; set; }
	}

	/// <summary>The items of a value list, in order; raises Changed when items come or go.</summary>
	public class ValueListItemsCollection : IEnumerable
	{
		private readonly List<ValueListItem> items = new List<ValueListItem>();

		internal event EventHandler Changed;

		internal int Count { get { return items.Count; } }

		internal ValueListItem this[int index] { get { return items[index]; } }

		public void AddRange(ValueListItem[] newItems)
		{
			items.AddRange(newItems);
			OnChanged();
		}

		public IEnumerator GetEnumerator()
		{
			return items.GetEnumerator();
		}

		private void OnChanged()
		{
			if (Changed != null)
				Changed(this, EventArgs.Empty);
		}
	}

	/// <summary>A source of value/text pairs for a grid column's drop-down (a combo here).</summary>
	public interface IValueList
	{
	}

	/// <summary>Base of the library's own controls (named by part 007's trace hooks).</summary>
	public abstract class UltraControlBase : Control
	{
	}

	/// <summary>A mouse message as the selection strategies see it (named by part 007's trace hooks).</summary>
	public class MouseMessageInfo
	{
	}

	/// <summary>Base of the selection strategies (named by part 007's trace hooks).</summary>
	public abstract class SelectionStrategyBase
	{
	}

	internal static class ValueHelper
	{
		/// <summary>The list a data source (DataSet/DataTable/DataView/IListSource/IList) and member stand for, and its items' properties.</summary>
		internal static IList ResolveList(object dataSource, string dataMember, out System.ComponentModel.PropertyDescriptorCollection props)
		{
			props = null;
			IList list = null;
			// A BindingSource over a whole DataSet shows the DataSet's first table, as the DataSet itself does.
			System.Windows.Forms.BindingSource bs = dataSource as System.Windows.Forms.BindingSource;
			if (bs != null && string.IsNullOrEmpty(bs.DataMember) && string.IsNullOrEmpty(dataMember) && bs.DataSource is System.Data.DataSet)
				dataSource = bs.DataSource;
			System.Data.DataSet ds = dataSource as System.Data.DataSet;
			if (ds != null)
			{
				if (!string.IsNullOrEmpty(dataMember) && ds.Tables.Contains(dataMember))
					list = ds.Tables[dataMember].DefaultView;
				else if (string.IsNullOrEmpty(dataMember) && ds.Tables.Count > 0)
					list = ds.Tables[0].DefaultView;
			}
			else if (dataSource is System.ComponentModel.IListSource)
				list = ((System.ComponentModel.IListSource)dataSource).GetList();
			else
				list = dataSource as IList;
			if (list == null)
				return null;
			System.ComponentModel.ITypedList typed = list as System.ComponentModel.ITypedList;
			if (typed != null)
				props = typed.GetItemProperties(null);
			else if (list.Count > 0 && list[0] != null)
				props = System.ComponentModel.TypeDescriptor.GetProperties(list[0]);
			else
			{
				System.Reflection.PropertyInfo indexer = list.GetType().GetProperty("Item", new Type[] { typeof(int) });
				if (indexer != null && indexer.PropertyType != typeof(object))
					props = System.ComponentModel.TypeDescriptor.GetProperties(indexer.PropertyType);
			}
			return list;
		}

		/// <summary>The value/text pairs of a value list source.</summary>
		internal static List<ValueListItem> Entries(IValueList source)
		{
			List<ValueListItem> result = new List<ValueListItem>();
			DataBoundComboBase combo = source as DataBoundComboBase;
			if (combo != null)
			{
				foreach (object o in combo.Items)
				{
					ComboEntry e = o as ComboEntry;
					if (e != null)
						result.Add(new ValueListItem(e.Value, e.Text));
				}
			}
			return result;
		}

		/// <summary>Compares two data values loosely (numbers by value, strings ignoring trailing blanks).</summary>
		internal static bool SameValue(object a, object b)
		{
			if (a == null || a is DBNull)
				return b == null || b is DBNull;
			if (b == null || b is DBNull)
				return false;
			if (a.Equals(b))
				return true;
			if (IsNumber(a) && IsNumber(b))
				return Convert.ToDecimal(a) == Convert.ToDecimal(b);
			if (a is Guid || b is Guid)
				return string.Equals(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase);
			return string.Equals(Convert.ToString(a).TrimEnd(), Convert.ToString(b).TrimEnd());
		}

		internal static bool IsNumber(object o)
		{
			return o is int || o is long || o is short || o is byte || o is decimal || o is double || o is float || o is uint || o is ulong || o is ushort || o is sbyte;
		}
	}
}
