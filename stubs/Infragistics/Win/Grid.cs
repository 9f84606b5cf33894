// Stand-in for the data grid (Infragistics.Win.UltraWinGrid): UltraGrid over a DataGridView, its layout, bands, columns, rows and cells over the bound DataSource.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
	public enum Activation { AllowEdit, ActivateOnly, NoEdit, Disabled }
	public enum AllowAddNew { Default, No, Yes, TemplateOnTop, TemplateOnBottom, TemplateOnTopWithTabRepeat, TemplateOnBottomWithTabRepeat, FixedAddRowOnTop, FixedAddRowOnBottom }
	public enum AutoFitStyle { None, ResizeAllColumns, ExtendLastColumn }
	public enum CellClickAction { Default, Edit, RowSelect, CellSelect, EditAndSelectText }
	public enum HeaderClickAction { Default, Select, SortSingle, SortMulti, ExternalSortSingle, ExternalSortMulti }
	public enum ScrollBounds { ScrollToLastItem, ScrollToFill }
	public enum ScrollStyle { Default, Immediate, Deferred }
	public enum ViewStyleBand { Vertical, Horizontal, OutlookGroupBy }
	public enum RowSelectorHeaderStyle { Default, None, SeparateElement, ExtendFirstColumn, ColumnChooserButton, ColumnChooserButtonFixedSize }
	public enum SortIndicator { Default, None, Ascending, Descending, Disabled }
	public enum SelectType { Default, None, Single, Extended, SingleAutoDrag, ExtendedAutoDrag }
	public enum UltraComboStyle { Default, DropDown, DropDownList }
	public enum AllowColSizing { Default, None, Free, Synchronized }
	public enum AllowColMoving { Default, NotAllowed, WithinGroup, WithinBand }
	public enum AllowColSwapping { Default, NotAllowed, WithinGroup, WithinBand }
	public enum AllowMultiCellOperation { Default = 0, None = 1, Copy = 2, CopyWithHeaders = 4, Cut = 8, Delete = 16, Paste = 32, Undo = 64, Redo = 128, All = 255 }
	public enum AddNewBoxStyle { Full, Compact }
	public enum SummaryDisplayAreas { Default = 0, None = 1, Top = 2, TopFixed = 4, Bottom = 8, BottomFixed = 16, GroupByRowsFooter = 32, InGroupByRows = 64, RootRowsFootersOnly = 128 }
	public enum ColumnStyle { Default, Edit, EditButton, CheckBox, DropDown, DropDownList, DropDownValidate, Button, DropDownCalendar, Date, DateTime, Currency, Double, Integer }
	public enum ButtonDisplayStyle { Always, OnMouseEnter, OnCellActivate, OnRowActivate }
	public enum FilterUIType { Default, HeaderIcons, FilterRow }
	public enum GroupBySummaryDisplayStyle { Default, Text, SummaryCells, SummaryCellsAlwaysBelowDescription }
	public enum SummaryType { Average, Count, Custom, Formula, Maximum, Minimum, Sum }
	public enum SummaryPosition { Left, Center, Right, UseSummaryPositionColumn }
	public enum ColumnSizingArea { Default, HeadersOnly, CellsOnly, EntireColumn }
	public enum AllowRowSummaries { Default, True, False, SingleSummary, BasedOnDataType, SingleSummaryBasedOnDataType }
	public enum ChildRow { First, Last }
	public enum SiblingRow { First, Last, Next, Previous }
	public enum RowSizing { Default, Fixed, Free, Sychronized, AutoFixed, AutoFree }

	public enum UltraGridAction
	{
		FirstRowInGrid, LastRowInGrid, FirstRowInBand, LastRowInBand, PrevRow, NextRow, PrevRowInGrid, NextRowInGrid, PrevRowInBand, NextRowInBand,
		AboveRow, BelowRow, AboveCell, BelowCell, FirstCellInGrid, LastCellInGrid, FirstRowFirstCell, LastColumn,
		DownInGroupEndCell, AfterRowRegionScroll
	}

	public class InitializeLayoutEventArgs : EventArgs
	{
		public InitializeLayoutEventArgs(UltraGridLayout layout) { Layout = layout; }
		public UltraGridLayout Layout { get; private set; }
	}

	public class InitializeRowEventArgs : EventArgs
	{
		public InitializeRowEventArgs(UltraGridRow row) { Row = row; }
		public UltraGridRow Row { get; private set; }
	}

	/// <summary>
	/// These args carry no row here, unlike Infragistics, whose DoubleClickRowEventArgs give the
	/// row that was double-clicked.
	/// </summary>
	public class DoubleClickRowEventArgs : EventArgs
	{
	}

	public class CellEventArgs : EventArgs
	{
		public CellEventArgs(UltraGridCell cell) { Cell = cell; }
		public UltraGridCell Cell { get; private set; }
	}

	public class BeforeRowsDeletedEventArgs : CancelEventArgs
	{
		public BeforeRowsDeletedEventArgs(UltraGridRow[] rows, bool displayPromptMsg) { Rows = rows; DisplayPromptMsg = displayPromptMsg; }
		public UltraGridRow[] Rows { get; private set; }
		public bool DisplayPromptMsg { get; set; }
	}

	/// <summary>Grid-wide and band defaults (behaviour flags act on the grid; appearances are stored).</summary>
	public class UltraGridOverride
	{
		internal UltraGridLayout Layout;
		private DefaultableBoolean allowUpdate, allowDelete;
		private AllowAddNew allowAddNew;
		private CellClickAction cellClickAction;
		private HeaderClickAction headerClickAction;

		public Appearance ActiveCellAppearance { get; set; } = new Appearance();
		public Appearance ActiveRowAppearance { get; set; } = new Appearance();
		public Appearance CardAreaAppearance { get; set; } = new Appearance();
		public Appearance CellAppearance { get; set; } = new Appearance();
		public Appearance GroupByRowAppearance { get; set; } = new Appearance();
		public Appearance HeaderAppearance { get; set; } = new Appearance();
		public Appearance RowAppearance { get; set; } = new Appearance();
		public Appearance RowAlternateAppearance { get; set; } = new Appearance();
		public Appearance RowSelectorAppearance { get; set; } = new Appearance();
		public Appearance TemplateAddRowAppearance { get; set; } = new Appearance();
		public UIElementBorderStyle BorderStyleCell { get; set; }
		public UIElementBorderStyle BorderStyleRow { get; set; }
		public int CellPadding { get; set; }
		public HeaderStyle HeaderStyle { get; set; }
		public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
		/// <summary>
		/// RowSelectors and DefaultRowHeight are only stored here. The view keeps its row headers
		/// 24 pixels wide and its own row height, unlike Infragistics, which hides the row
		/// selectors when this is False and sizes rows by DefaultRowHeight.
		/// </summary>
		public DefaultableBoolean RowSelectors { get; set; }
		public int RowSelectorWidth { get; set; }
		public int DefaultRowHeight { get; set; }
		public AllowColSizing AllowColSizing { get; set; }
		public AllowColMoving AllowColMoving { get; set; }
		public AllowColSwapping AllowColSwapping { get; set; }
		public SelectType SelectTypeCell { get; set; }
		public SelectType SelectTypeCol { get; set; }
		public SelectType SelectTypeRow { get; set; }
		public SummaryDisplayAreas SummaryDisplayArea { get; set; }
		public RowSizing RowSizing { get; set; }
		public bool ActiveAppearancesEnabled { get; set; }
		public AllowRowSummaries AllowRowSummaries { get; set; }
		public GroupBySummaryDisplayStyle GroupBySummaryDisplayStyle { get; set; }
		public FilterUIType FilterUIType { get; set; }
		public AllowMultiCellOperation AllowMultiCellOperations { get; set; }
		public ColumnSizingArea ColumnSizingArea { get; set; }

		public DefaultableBoolean AllowUpdate { get { return allowUpdate; } set { allowUpdate = value; Changed(); } }
		public DefaultableBoolean AllowDelete { get { return allowDelete; } set { allowDelete = value; Changed(); } }
		public AllowAddNew AllowAddNew { get { return allowAddNew; } set { allowAddNew = value; Changed(); } }
		public CellClickAction CellClickAction { get { return cellClickAction; } set { cellClickAction = value; Changed(); } }
		public HeaderClickAction HeaderClickAction { get { return headerClickAction; } set { headerClickAction = value; Changed(); } }

		private void Changed()
		{
			if (Layout != null && Layout.Grid != null)
				Layout.Grid.ApplyOverride();
		}
	}

	public class GroupByBox
	{
		public Appearance Appearance { get; set; } = new Appearance();
		public Appearance BandLabelAppearance { get; set; } = new Appearance();
		public Appearance PromptAppearance { get; set; } = new Appearance();
		public UIElementBorderStyle BorderStyle { get; set; }
		/// <summary>
		/// The group-by box is never drawn in this stub, whatever Hidden says. Infragistics shows
		/// it above the rows when Hidden is false.
		/// </summary>
		public bool Hidden { get; set; }
	}

	public class AddNewBox
	{
		public bool Hidden { get; set; } = true;
		public UIElementButtonStyle ButtonStyle { get; set; }
		public AddNewBoxStyle Style { get; set; }
		public string Prompt { get; set; }
	}

	/// <summary>The grid's layout: its bands (from the bound data), defaults and looks.</summary>
	public class UltraGridLayout
	{
		internal readonly UltraGrid Grid;
		private readonly BandsCollection bands;
		private readonly UltraGridOverride overrideSettings = new UltraGridOverride();
		private readonly GroupByBox groupByBox = new GroupByBox();
		private readonly AddNewBox addNewBox = new AddNewBox();
		private RowsCollection rows;

		internal UltraGridLayout(UltraGrid grid)
		{
			Grid = grid;
			bands = new BandsCollection(this);
			overrideSettings.Layout = this;
			rows = new RowsCollection(this, null, null, null);
		}

		public BandsCollection Bands { get { return bands; } }
		public BandsCollection BandsSerializer { get { return bands; } }
		public UltraGridOverride Override { get { return overrideSettings; } }
		public GroupByBox GroupByBox { get { return groupByBox; } }
		public AddNewBox AddNewBox { get { return addNewBox; } }
		public RowsCollection Rows { get { return rows; } }
		public Appearance Appearance { get; set; } = new Appearance();
		public UIElementBorderStyle BorderStyle { get; set; }
		public DefaultableBoolean CaptionVisible { get; set; }
		public int MaxColScrollRegions { get; set; }
		public int MaxRowScrollRegions { get; set; }
		public ScrollBounds ScrollBounds { get; set; }
		public ScrollStyle ScrollStyle { get; set; }
		public ViewStyleBand ViewStyleBand { get; set; }
		public AutoFitStyle AutoFitStyle { get; set; }

		/// <summary>Builds the bands and root rows over a data source; existing column settings of the same key stay.</summary>
		internal void Bind(object dataSource, string dataMember)
		{
			IList list = null;
			PropertyDescriptorCollection props = null;
			DataSet ds = dataSource as DataSet;
			if (ds != null && string.IsNullOrEmpty(dataMember) && ds.Tables.Count > 0)
				dataMember = ds.Tables[0].TableName;
			if (dataSource != null)
			{
				list = ValueHelper.ResolveList(dataSource, dataMember, out props);
			}
			UltraGridBand band = bands.Count > 0 ? bands[0] : bands.Add(new UltraGridBand("", -1));
			int next = 1;
			band.SetSchema(props, list == null ? null : ListName(dataSource, dataMember));
			AddChildBands(band, props, ref next);
			while (bands.Count > next)
				bands.RemoveAt(bands.Count - 1);
			rows = new RowsCollection(this, band, list, null);
			ItemProperties = props;
		}

		internal PropertyDescriptorCollection ItemProperties;

		private void AddChildBands(UltraGridBand parent, PropertyDescriptorCollection props, ref int next)
		{
			if (props == null)
				return;
			foreach (PropertyDescriptor p in props)
			{
				if (!typeof(IList).IsAssignableFrom(p.PropertyType) || p.PropertyType.IsArray)
					continue;
				UltraGridBand child = next < bands.Count ? bands[next] : bands.Add(new UltraGridBand(p.Name, parent.Index));
				next++;
				child.ParentBand = parent;
				child.ChildProperty = p;
				PropertyDescriptorCollection childProps = ChildItemProperties(parent, p);
				child.SetSchema(childProps, p.Name);
				AddChildBands(child, childProps, ref next);
			}
		}

		private static PropertyDescriptorCollection ChildItemProperties(UltraGridBand parent, PropertyDescriptor p)
		{
			DataRelation rel = null;
			if (parent.Table != null && parent.Table.ChildRelations.Contains(p.Name))
				rel = parent.Table.ChildRelations[p.Name];
			if (rel != null)
				return ((ITypedList)rel.ChildTable.DefaultView).GetItemProperties(null);
			return TypeDescriptor.GetProperties(typeof(object));
		}

		private static string ListName(object dataSource, string dataMember)
		{
			if (!string.IsNullOrEmpty(dataMember))
				return dataMember;
			DataTable table = dataSource as DataTable;
			if (table == null && dataSource is DataView)
				table = ((DataView)dataSource).Table;
			return table != null ? table.TableName : "";
		}
	}

	public class BandsCollection : IEnumerable
	{
		private readonly List<UltraGridBand> items = new List<UltraGridBand>();
		private readonly UltraGridLayout layout;

		internal BandsCollection(UltraGridLayout layout) { this.layout = layout; }

		internal int Count { get { return items.Count; } }

		public UltraGridBand this[int index]
		{
			get
			{
				// A grid read before it is bound has one (empty) band.
				if (index == 0 && items.Count == 0)
					Add(new UltraGridBand("", -1));
				return items[index];
			}
		}

		public UltraGridBand Add(UltraGridBand band)
		{
			band.Layout = layout;
			if (items.Count == 0)
				band.Override.Layout = layout;
			band.Index = items.Count;
			items.Add(band);
			return band;
		}

		internal void RemoveAt(int index) { items.RemoveAt(index); }

		public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
	}

	/// <summary>One level of the data: its columns (the bound list's properties) and settings.</summary>
	public class UltraGridBand
	{
		private readonly ColumnsCollection columns;
		private readonly UltraGridOverride overrideSettings = new UltraGridOverride();
		private readonly SummarySettingsCollection summaries = new SummarySettingsCollection();
		internal UltraGridLayout Layout;
		internal UltraGridBand ParentBand;
		internal PropertyDescriptor ChildProperty;
		internal DataTable Table;

		/// <summary>
		/// parentIndex is ignored here. A child band's ParentBand is set only when Bind finds its
		/// list property, whereas Infragistics takes the band's parent from this index.
		/// </summary>
		public UltraGridBand(string key, int parentIndex)
		{
			Key = key;
			columns = new ColumnsCollection(this);
		}

		internal string Key { get; set; }
		public int Index { get; internal set; }
		public ColumnsCollection Columns { get { return columns; } }
		public UltraGridOverride Override { get { return overrideSettings; } }
		public SummarySettingsCollection Summaries { get { return summaries; } }
		private UltraGridRowEditTemplate rowEditTemplate;
		public UltraGridRowEditTemplate RowEditTemplate
		{
			get { return rowEditTemplate; }
			set
			{
				rowEditTemplate = value;
				if (value != null)
					value.Band = this;
			}
		}
		public bool AutoPreviewEnabled { get; set; }
		public string AddButtonCaption { get; set; }
		public string AddButtonToolTipText { get; set; }
		public string SummaryFooterCaption { get; set; }

		internal void SetSchema(PropertyDescriptorCollection props, string key)
		{
			if (key != null)
				Key = key;
			Table = null;
			if (props == null)
				return;
			List<UltraGridColumn> old = new List<UltraGridColumn>(columns.Items);
			columns.Items.Clear();
			foreach (PropertyDescriptor p in props)
			{
				// A byte array (a picture) is a column of its own, not a child list.
				if (typeof(IList).IsAssignableFrom(p.PropertyType) && !p.PropertyType.IsArray)
					continue;
				UltraGridColumn col = old.Find(c => string.Equals(c.Key, p.Name, StringComparison.OrdinalIgnoreCase)) ?? new UltraGridColumn(p.Name);
				col.Property = p;
				col.Band = this;
				columns.Items.Add(col);
			}
			foreach (UltraGridColumn col in old)
				if (col.IsUnbound)
					columns.Items.Add(col);
			foreach (PropertyDescriptor p in props)
			{
				DataColumnPropertyDescriptorTable(p);
			}
		}

		// The DataTable behind a band (for its relations): read from a column's descriptor when it is a DataTable column.
		private void DataColumnPropertyDescriptorTable(PropertyDescriptor p)
		{
			if (Table != null || p.ComponentType != typeof(DataRowView))
				return;
			System.Reflection.PropertyInfo colInfo = p.GetType().GetProperty("Column", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Public);
			DataColumn dc = colInfo == null ? null : colInfo.GetValue(p, null) as DataColumn;
			if (dc != null)
				Table = dc.Table;
		}
	}

	public class ColumnHeader
	{
		private readonly UltraGridColumn column;
		private string caption;

		internal ColumnHeader(UltraGridColumn column) { this.column = column; }

		public string Caption
		{
			get { return caption ?? column.Key; }
			set { caption = value; column.Changed(); }
		}

		/// <summary>
		/// VisiblePosition is only stored here, so columns keep the order of the bound list's
		/// properties. Infragistics orders the shown columns by it.
		/// </summary>
		public int VisiblePosition { get; set; }
	}

	/// <summary>A column of a band: a property of the bound list's items, with its display settings.</summary>
	public class UltraGridColumn
	{
		private readonly ColumnHeader header;
		private bool hidden;
		private int width;
		private Activation cellActivation;
		private string format;
		private SortIndicator sortIndicator;
		private ColumnStyle style;
		private IValueList valueList;
		internal PropertyDescriptor Property;
		internal bool IsUnbound;

		public UltraGridColumn(string key)
		{
			Key = key;
			header = new ColumnHeader(this);
		}

		// The designer writes a bound column with index -1 (or none), an unbound one of the layout with its index.
		public UltraGridColumn(string key, int index)
			: this(key)
		{
			IsUnbound = index >= 0;
		}

		public UltraGridColumn(string key, int index, object valueList, int sortIndex, SortIndicator sortIndicator, bool hidden)
			: this(key)
		{
			this.valueList = valueList as IValueList;
			this.sortIndicator = sortIndicator;
			this.hidden = hidden;
			IsUnbound = index >= 0;
		}

		public string Key { get; private set; }
		internal UltraGridBand Band { get; set; }
		public ColumnHeader Header { get { return header; } }
		internal Type DataType { get { return Property == null ? typeof(object) : Property.PropertyType; } }
		public Appearance CellAppearance { get; set; } = new Appearance();
		public Appearance CellButtonAppearance { get; set; } = new Appearance();
		public object DefaultCellValue { get; set; }
		public DefaultableBoolean CellMultiLine { get; set; }
		public AutoCompleteMode AutoCompleteMode { get; set; }
		public ButtonDisplayStyle ButtonDisplayStyle { get; set; }

		public bool Hidden { get { return hidden; } set { hidden = value; Changed(); } }
		public int Width { get { return width; } set { width = value; Changed(); } }
		public Activation CellActivation { get { return cellActivation; } set { cellActivation = value; Changed(); } }
		public IValueList ValueList { get { return valueList; } set { valueList = value; Changed(); } }
		public string Format { get { return format; } set { format = value; Changed(); } }
		public SortIndicator SortIndicator { get { return sortIndicator; } set { sortIndicator = value; Changed(); } }
		/// <summary>
		/// Only the Button style changes the view column in this stub (see ColumnOfKind).
		/// Infragistics also gives styles such as CheckBox, DropDownList and Date their own
		/// editors.
		/// </summary>
		public ColumnStyle Style { get { return style; } set { style = value; Changed(); } }

		public void ResetCellActivation()
		{
			CellActivation = Activation.AllowEdit;
		}

		/// <summary>Sizes the column to its contents.</summary>
		public void PerformAutoResize()
		{
			UltraGrid grid = Grid;
			DataGridViewColumn c = grid == null ? null : grid.FindGridColumn(this);
			if (c != null)
			{
				grid.AutoResizeColumn(c.Index, DataGridViewAutoSizeColumnMode.AllCells);
				width = c.Width;
			}
		}

		internal UltraGrid Grid { get { return Band != null && Band.Index == 0 && Band.Layout != null ? Band.Layout.Grid : null; } }

		internal void Changed()
		{
			UltraGrid grid = Grid;
			if (grid != null)
				grid.ApplyColumn(this);
		}
	}

	public class ColumnsCollection : IEnumerable
	{
		internal readonly List<UltraGridColumn> Items = new List<UltraGridColumn>();
		private readonly UltraGridBand band;

		internal ColumnsCollection(UltraGridBand band) { this.band = band; }

		public UltraGridColumn this[int index] { get { return Items[index]; } }

		public int Count { get { return Items.Count; } }

		public UltraGridColumn this[string key]
		{
			get
			{
				UltraGridColumn c = Items.Find(x => string.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase));
				if (c == null)
					throw new ArgumentException("Key not found: " + key, "key");
				return c;
			}
		}

		public bool Exists(string key)
		{
			return IndexOf(key) >= 0;
		}

		/// <summary>The position of the column with this key; -1 when there is none.</summary>
		public int IndexOf(string key)
		{
			return Items.FindIndex(x => string.Equals(x.Key, key, StringComparison.OrdinalIgnoreCase));
		}

		/// <summary>Adds an unbound column (its cells keep their own values).</summary>
		public UltraGridColumn Add(string key, string caption)
		{
			UltraGridColumn c = new UltraGridColumn(key);
			c.Band = band;
			c.IsUnbound = true;
			if (caption != null)
				c.Header.Caption = caption;
			Items.Add(c);
			UltraGrid grid = c.Grid;
			if (grid != null)
				grid.AddUnboundColumn(c);
			return c;
		}

		public void AddRange(object[] columns)
		{
			foreach (UltraGridColumn c in columns)
			{
				c.Band = band;
				Items.Add(c);
			}
		}

		public IEnumerator GetEnumerator() { return new ColumnEnumerator(Items); }
	}

	public class ColumnEnumerator : IEnumerator
	{
		private readonly List<UltraGridColumn> items;
		private int index = -1;

		internal ColumnEnumerator(List<UltraGridColumn> items) { this.items = new List<UltraGridColumn>(items); }

		public UltraGridColumn Current { get { return items[index]; } }
		object IEnumerator.Current { get { return Current; } }
		public bool MoveNext() { return ++index < items.Count; }
		public void Reset() { index = -1; }
	}

	public class SummarySettings
	{
		public Appearance Appearance { get; set; } = new Appearance();
		public UltraGridColumn SummaryPositionColumn { get; set; }
		public SummaryPosition SummaryPosition { get; set; }
		public string DisplayFormat { get; set; }
	}

	public class SummarySettingsCollection
	{
		private readonly List<SummarySettings> items = new List<SummarySettings>();

		public SummarySettings Add(string key, SummaryType summaryType, UltraGridColumn sourceColumn)
		{
			// The key and summaryType are ignored, so no summary is calculated or shown in this
			// stub. Infragistics computes the summary of that type over the column and shows it in
			// the footer.
			SummarySettings s = new SummarySettings { SummaryPositionColumn = sourceColumn };
			items.Add(s);
			return s;
		}

		public void Clear() { items.Clear(); }
	}

	/// <summary>The rows of a band over a bound list (root rows, or a row's child rows).</summary>
	public class RowsCollection : IEnumerable
	{
		private readonly UltraGridLayout layout;
		private readonly IList list;
		private readonly Dictionary<object, UltraGridRow> rows = new Dictionary<object, UltraGridRow>();

		internal RowsCollection(UltraGridLayout layout, UltraGridBand band, IList list, UltraGridRow parentRow)
		{
			this.layout = layout;
			Band = band;
			this.list = list;
			ParentRow = parentRow;
		}

		internal IList List { get { return list; } }
		internal UltraGridLayout Layout { get { return layout; } }
		internal UltraGridRow ParentRow { get; private set; }
		internal UltraGridBand Band { get; private set; }

		public int Count { get { return list == null ? 0 : list.Count; } }

		public int VisibleRowCount
		{
			get
			{
				int n = 0;
				for (int i = 0; i < Count; i++)
					if (!this[i].Hidden)
						n++;
				return n;
			}
		}

		public UltraGridRow this[int index]
		{
			get
			{
				if (list == null || index < 0 || index >= list.Count)
					throw new ArgumentOutOfRangeException("index");
				return RowFor(list[index]);
			}
		}

		/// <summary>The row of a list item; a DataRowView's row is known by its DataRow (views make new DataRowViews).</summary>
		internal UltraGridRow RowFor(object item)
		{
			object key = KeyOf(item);
			UltraGridRow row;
			if (!rows.TryGetValue(key, out row))
			{
				row = new UltraGridRow(this, item);
				rows[key] = row;
			}
			row.ListObject = item;
			return row;
		}

		internal static object KeyOf(object item)
		{
			DataRowView drv = item as DataRowView;
			return drv != null ? drv.Row : item;
		}

		/// <summary>The position of a list item in the list (-1 when it is no longer there).</summary>
		internal int IndexOf(object item)
		{
			if (list == null || item == null)
				return -1;
			int i = list.IndexOf(item);
			DataRowView drv = item as DataRowView;
			if (i >= 0 || drv == null)
				return i;
			for (int k = 0; k < list.Count; k++)
			{
				DataRowView other = list[k] as DataRowView;
				if (other != null && other.Row == drv.Row)
					return k;
			}
			return -1;
		}

		/// <summary>Child rows are not shown by the view, so there is nothing to expand.</summary>
		public void ExpandAll(bool recursive)
		{
		}

		public IEnumerator GetEnumerator() { return new RowEnumerator(this); }
	}

	public class RowEnumerator : IEnumerator
	{
		private readonly RowsCollection rows;
		private readonly int count;
		private int index = -1;

		internal RowEnumerator(RowsCollection rows)
		{
			this.rows = rows;
			count = rows.Count;
		}

		public UltraGridRow Current { get { return rows[index]; } }
		object IEnumerator.Current { get { return Current; } }
		public bool MoveNext() { return ++index < Math.Min(count, rows.Count); }
		public void Reset() { index = -1; }
	}

	/// <summary>A row of the grid: one item of the bound list.</summary>
	public class UltraGridRow
	{
		private readonly RowsCollection owner;
		private CellsCollection cells;
		private bool hidden;
		private RowsCollection[] childRows;

		internal UltraGridRow(RowsCollection owner, object listObject)
		{
			this.owner = owner;
			ListObject = listObject;
		}

		internal object ListObject { get; set; }
		public UltraGridBand Band { get { return owner.Band; } }
		public int Index { get { return owner.IndexOf(ListObject); } }
		public Appearance Appearance { get; set; } = new Appearance();
		public Appearance CellAppearance { get; set; } = new Appearance();
		internal RowsCollection Owner { get { return owner; } }

		public CellsCollection Cells
		{
			get
			{
				if (cells == null)
					cells = new CellsCollection(this);
				return cells;
			}
		}

		public bool Hidden
		{
			get { return hidden; }
			set
			{
				hidden = value;
				UltraGrid grid = Grid;
				if (grid != null)
					grid.ApplyRowHidden(this);
			}
		}

		public bool Selected
		{
			get
			{
				UltraGrid grid = Grid;
				DataGridViewRow r = grid == null ? null : grid.GridRowOf(this);
				return r != null && r.Selected;
			}
			set
			{
				UltraGrid grid = Grid;
				DataGridViewRow r = grid == null ? null : grid.GridRowOf(this);
				if (r != null)
					r.Selected = value;
			}
		}

		public bool Activated
		{
			get { UltraGrid grid = Grid; return grid != null && grid.ActiveRow == this; }
			set
			{
				UltraGrid grid = Grid;
				if (grid == null)
					return;
				if (value)
					grid.ActiveRow = this;
				else if (grid.ActiveRow == this)
					grid.ActiveRow = null;
			}
		}

		internal UltraGrid Grid { get { return owner.Band != null && owner.Band.Index == 0 ? owner.Layout.Grid : null; } }

		/// <summary>Makes this row the grid's active row.</summary>
		public bool Activate()
		{
			// Returns true even when the row is not in the first band and nothing is activated.
			// Infragistics returns false when the row could not be activated.
			UltraGrid grid = Grid;
			if (grid != null)
				grid.ActiveRow = this;
			return true;
		}

		/// <summary>Deletes the row from the bound list.</summary>
		public bool Delete()
		{
			return Delete(true);
		}

		/// <summary>Deletes the row from the bound list, asking first only when displayPrompt is true.</summary>
		public bool Delete(bool displayPrompt)
		{
			UltraGrid grid = Grid;
			if (grid != null && !grid.RaiseBeforeRowsDeleted(new UltraGridRow[] { this }, displayPrompt))
				return false;
			DataRowView drv = ListObject as DataRowView;
			if (drv != null)
				drv.Delete();
			else if (owner.List != null && !owner.List.IsFixedSize)
				owner.List.Remove(ListObject);
			if (grid != null)
				grid.RaiseAfterRowsDeleted();
			return true;
		}

		private RowsCollection[] ChildRowsCollections()
		{
			if (childRows == null)
			{
				List<RowsCollection> result = new List<RowsCollection>();
				foreach (UltraGridBand b in owner.Layout.Bands)
				{
					if (b.ParentBand != Band || b.ChildProperty == null)
						continue;
					IList list = b.ChildProperty.GetValue(ListObject) as IList;
					result.Add(new RowsCollection(owner.Layout, b, list, this));
				}
				childRows = result.ToArray();
			}
			return childRows;
		}

		public bool HasChild()
		{
			return GetChild(ChildRow.First) != null;
		}

		public UltraGridRow GetChild(ChildRow child)
		{
			foreach (RowsCollection rows in ChildRowsCollections())
			{
				if (rows.Count > 0)
					return child == ChildRow.First ? rows[0] : rows[rows.Count - 1];
			}
			return null;
		}

		public bool HasNextSibling()
		{
			return GetSibling(SiblingRow.Next) != null;
		}

		public UltraGridRow GetSibling(SiblingRow sibling)
		{
			int i = Index, n = owner.Count;
			int target;
			switch (sibling)
			{
				case SiblingRow.First: target = 0; break;
				case SiblingRow.Last: target = n - 1; break;
				case SiblingRow.Next: target = i + 1; break;
				default: target = i - 1; break;
			}
			return target >= 0 && target < n ? owner[target] : null;
		}
	}

	public class CellsCollection : IEnumerable
	{
		private readonly UltraGridRow row;
		private readonly Dictionary<UltraGridColumn, UltraGridCell> cells = new Dictionary<UltraGridColumn, UltraGridCell>();

		internal CellsCollection(UltraGridRow row) { this.row = row; }

		public UltraGridCell this[int index] { get { return CellOf(row.Band.Columns[index]); } }
		public UltraGridCell this[string key] { get { return CellOf(row.Band.Columns[key]); } }
		internal UltraGridCell this[UltraGridColumn column] { get { return CellOf(column); } }

		private UltraGridCell CellOf(UltraGridColumn column)
		{
			UltraGridCell cell;
			if (!cells.TryGetValue(column, out cell))
			{
				cell = new UltraGridCell(row, column);
				cells[column] = cell;
			}
			return cell;
		}

		public IEnumerator GetEnumerator()
		{
			List<UltraGridCell> all = new List<UltraGridCell>();
			foreach (UltraGridColumn c in row.Band.Columns.Items)
				all.Add(CellOf(c));
			return all.GetEnumerator();
		}
	}

	/// <summary>A cell: the value of one column's property on one row's list item.</summary>
	public class UltraGridCell
	{
		private Activation? activation;
		private object unboundValue;

		internal UltraGridCell(UltraGridRow row, UltraGridColumn column)
		{
			Row = row;
			Column = column;
		}

		public UltraGridRow Row { get; private set; }
		public UltraGridColumn Column { get; private set; }

		public Activation Activation
		{
			get { return activation ?? Column.CellActivation; }
			set
			{
				activation = value;
				UltraGrid grid = Row.Grid;
				if (grid != null)
					grid.ApplyCellActivation(this);
			}
		}

		public object Value
		{
			get
			{
				if (Column.IsUnbound)
					return unboundValue;
				DataRowView drv = Row.ListObject as DataRowView;
				if (drv != null)
					return drv.Row.RowState == DataRowState.Deleted ? drv.Row[Column.Key, DataRowVersion.Original] : drv[Column.Key];
				return Column.Property == null ? null : Column.Property.GetValue(Row.ListObject);
			}
			set
			{
				DataRowView drv = Row.ListObject as DataRowView;
				if (Column.IsUnbound)
				{
					unboundValue = value;
				}
				else if (drv != null)
				{
					drv.Row[Column.Key] = value ?? DBNull.Value;
				}
				else if (Column.Property != null)
				{
					Column.Property.SetValue(Row.ListObject, value);
				}
				UltraGrid grid = Row.Grid;
				if (grid != null)
					grid.ShowCellValue(this);
			}
		}

		public string Text
		{
			get
			{
				object v = Value;
				if (v == null || v is DBNull)
					return "";
				IFormattable f = v as IFormattable;
				return f != null && !string.IsNullOrEmpty(Column.Format) ? f.ToString(Column.Format, null) : Convert.ToString(v);
			}
		}
	}

	public class VisibleRowsCollection
	{
		private readonly UltraGrid grid;

		internal VisibleRowsCollection(UltraGrid grid) { this.grid = grid; }

		/// <summary>How many rows are shown in the grid's area.</summary>
		public int Count { get { return grid.DisplayedRowCount(true); } }
	}

	public class RowScrollRegion
	{
		private readonly UltraGrid grid;

		internal RowScrollRegion(UltraGrid grid) { this.grid = grid; }

		public VisibleRowsCollection VisibleRows { get { return new VisibleRowsCollection(grid); } }
	}

	/// <summary>The data grid: a DataGridView bound to the DataSource, with the layout, rows and events of the grid it stands in for.</summary>
	public class UltraGrid : DataGridView, ISupportInitialize
	{
		private readonly UltraGridLayout layout;
		private object dataSource;
		private object activeItem;
		private bool binding;

		public event EventHandler<InitializeLayoutEventArgs> InitializeLayout;
		public event EventHandler<InitializeRowEventArgs> InitializeRow;
		public event EventHandler<DoubleClickRowEventArgs> DoubleClickRow;
		public event EventHandler AfterRowActivate;
		public event EventHandler AfterCellActivate;
		public event EventHandler<CellEventArgs> AfterCellUpdate;
		public event EventHandler<CellEventArgs> ClickCellButton;
		public event EventHandler<BeforeRowsDeletedEventArgs> BeforeRowsDeleted;
		public event EventHandler AfterRowsDeleted;

		public UltraGrid()
		{
			layout = new UltraGridLayout(this);
			AllowUserToAddRows = false;
			AllowUserToDeleteRows = false;
			RowHeadersWidth = 24;
			BackgroundColor = SystemColors.Window;
		}

		public UltraGridLayout DisplayLayout { get { return layout; } }
		public new RowsCollection Rows { get { return layout.Rows; } }
		public RowScrollRegion ActiveRowScrollRegion { get { return new RowScrollRegion(this); } }

		public new object DataSource
		{
			get { return dataSource; }
			set
			{
				dataSource = value;
				Rebind();
			}
		}

		/// <summary>Binds again to the DataSource (raises InitializeLayout and InitializeRow).</summary>
		public void DataBind()
		{
			Rebind();
		}

		private bool initializing, bindPending;

		// The view's own ISupportInitialize is called too (it is implemented explicitly, hence the interface map).
		void ISupportInitialize.BeginInit()
		{
			initializing = true;
			BaseInit("BeginInit");
		}

		void ISupportInitialize.EndInit()
		{
			BaseInit("EndInit");
			initializing = false;
			if (bindPending)
				Rebind();
		}

		private void BaseInit(string name)
		{
			InterfaceMapping map = typeof(DataGridView).GetInterfaceMap(typeof(ISupportInitialize));
			for (int i = 0; i < map.InterfaceMethods.Length; i++)
				if (map.InterfaceMethods[i].Name == name)
					map.TargetMethods[i].Invoke(this, null);
		}

		private void Rebind()
		{
			// While the designer code runs, binding waits for EndInit (the form's controls are not all made yet).
			bindPending = initializing;
			if (initializing)
				return;
			binding = true;
			try
			{
				base.DataMember = "";
				base.DataSource = null;
				layout.Bind(dataSource, "");
				// The view shows the very list the rows stand on, so its sorting is theirs too.
				base.DataSource = layout.Rows.List;
				activeItem = layout.Rows.Count > 0 ? layout.Rows.List[0] : null;
			}
			finally
			{
				binding = false;
			}
			if (dataSource != null)
			{
				if (InitializeLayout != null)
					InitializeLayout(this, new InitializeLayoutEventArgs(layout));
				if (InitializeRow != null)
				{
					RowsCollection rows = layout.Rows;
					for (int i = 0; i < rows.Count; i++)
						InitializeRow(this, new InitializeRowEventArgs(rows[i]));
				}
			}
			ApplyAll();
		}

		/// <summary>The active row: the current row of the view (or, before the grid shows rows, the one last activated).</summary>
		public UltraGridRow ActiveRow
		{
			get
			{
				if (CurrentCell != null && CurrentCell.RowIndex >= 0)
					return RowOfGridIndex(CurrentCell.RowIndex);
				IList list = layout.Rows.List;
				if (activeItem == null || list == null || layout.Rows.IndexOf(activeItem) < 0)
					return null;
				return layout.Rows.RowFor(activeItem);
			}
			set
			{
				activeItem = value == null ? null : value.ListObject;
				if (value == null)
				{
					CurrentCell = null;
					return;
				}
				DataGridViewRow r = GridRowOf(value);
				if (r != null && r.Visible)
				{
					DataGridViewCell cell = FirstVisibleCell(r);
					if (cell != null)
						CurrentCell = cell;
				}
			}
		}

		/// <summary>Moves the active row as the action says; false when there is no row to move to.</summary>
		public bool PerformAction(UltraGridAction action)
		{
			RowsCollection rows = layout.Rows;
			if (rows.Count == 0)
				return false;
			UltraGridRow active = ActiveRow;
			int i = active == null ? -1 : active.Index;
			int target;
			switch (action)
			{
				case UltraGridAction.FirstRowInGrid:
				case UltraGridAction.FirstRowInBand:
				case UltraGridAction.FirstCellInGrid:
				case UltraGridAction.FirstRowFirstCell:
					target = NextVisible(-1, 1);
					break;
				case UltraGridAction.LastRowInGrid:
				case UltraGridAction.LastRowInBand:
				case UltraGridAction.LastCellInGrid:
					target = NextVisible(rows.Count, -1);
					break;
				case UltraGridAction.NextRow:
				case UltraGridAction.NextRowInGrid:
				case UltraGridAction.NextRowInBand:
				case UltraGridAction.BelowRow:
				case UltraGridAction.BelowCell:
				case UltraGridAction.DownInGroupEndCell:
					target = NextVisible(i, 1);
					break;
				case UltraGridAction.PrevRow:
				case UltraGridAction.PrevRowInGrid:
				case UltraGridAction.PrevRowInBand:
				case UltraGridAction.AboveRow:
				case UltraGridAction.AboveCell:
					target = i < 0 ? -1 : NextVisible(i, -1);
					break;
				default:
					return true;
			}
			if (target < 0)
				return false;
			ActiveRow = rows[target];
			return true;
		}

		private int NextVisible(int from, int step)
		{
			RowsCollection rows = layout.Rows;
			for (int i = from + step; i >= 0 && i < rows.Count; i += step)
				if (!rows[i].Hidden)
					return i;
			return -1;
		}

		public UltraGridRow SelectRowByColumnValue(string columnKey, object value)
		{
			RowsCollection rows = layout.Rows;
			for (int i = 0; i < rows.Count; i++)
			{
				if (ValueHelper.SameValue(rows[i].Cells[columnKey].Value, value))
				{
					ActiveRow = rows[i];
					rows[i].Selected = true;
					return rows[i];
				}
			}
			return null;
		}

		// ---- links between the model and the view ----

		internal UltraGridRow RowOfGridIndex(int index)
		{
			IList list = layout.Rows.List;
			if (list == null || index < 0 || index >= list.Count)
				return null;
			return layout.Rows.RowFor(list[index]);
		}

		internal DataGridViewRow GridRowOf(UltraGridRow row)
		{
			int i = row.Index;
			return i >= 0 && i < base.Rows.Count && base.DataSource != null ? base.Rows[i] : null;
		}

		private static DataGridViewCell FirstVisibleCell(DataGridViewRow r)
		{
			foreach (DataGridViewCell c in r.Cells)
				if (c.Visible)
					return c;
			return null;
		}

		internal DataGridViewColumn FindGridColumn(UltraGridColumn column)
		{
			foreach (DataGridViewColumn c in Columns)
				if (string.Equals(c.DataPropertyName, column.Key, StringComparison.OrdinalIgnoreCase) || (c.DataPropertyName.Length == 0 && c.Name == column.Key))
					return c;
			return null;
		}

		private UltraGridColumn ColumnOf(DataGridViewColumn c)
		{
			foreach (UltraGridColumn col in layout.Bands[0].Columns.Items)
				if (col.IsUnbound ? c.DataPropertyName.Length == 0 && c.Name == col.Key : string.Equals(c.DataPropertyName, col.Key, StringComparison.OrdinalIgnoreCase))
					return col;
			return null;
		}

		internal void ApplyColumn(UltraGridColumn column)
		{
			DataGridViewColumn c = FindGridColumn(column);
			if (c == null)
				return;
			c = ColumnOfKind(c, column);
			if (c == null)
				return; // the new column is set up when it is added
			if (column.Hidden && c.Visible && CurrentCell != null && CurrentCell.ColumnIndex == c.Index)
			{
				// The current cell leaves the hidden column for the first visible one of its row.
				DataGridViewRow row = base.Rows[CurrentCell.RowIndex];
				CurrentCell = null;
				c.Visible = false;
				DataGridViewCell first = FirstVisibleCell(row);
				if (first != null && row.Visible)
					CurrentCell = first;
			}
			c.Visible = !column.Hidden;
			if (column.Width > 0)
				c.Width = column.Width;
			c.HeaderText = column.Header.Caption;
			c.ReadOnly = column.CellActivation != Activation.AllowEdit;
			if (column.Format != null)
				c.DefaultCellStyle.Format = column.Format;
			if (column.SortIndicator == SortIndicator.Ascending)
				c.HeaderCell.SortGlyphDirection = SortOrder.Ascending;
			else if (column.SortIndicator == SortIndicator.Descending)
				c.HeaderCell.SortGlyphDirection = SortOrder.Descending;
			c.SortMode = layout.Override.HeaderClickAction == HeaderClickAction.Select ? DataGridViewColumnSortMode.NotSortable : DataGridViewColumnSortMode.Automatic;
		}

		internal void ApplyCellActivation(UltraGridCell cell)
		{
			DataGridViewRow r = GridRowOf(cell.Row);
			DataGridViewColumn c = FindGridColumn(cell.Column);
			if (r != null && c != null)
				r.Cells[c.Index].ReadOnly = cell.Activation != Activation.AllowEdit;
		}

		internal void ApplyRowHidden(UltraGridRow row)
		{
			DataGridViewRow r = GridRowOf(row);
			if (r == null || r.Visible == !row.Hidden)
				return;
			if (row.Hidden && CurrentCell != null && CurrentCell.RowIndex == r.Index)
				CurrentCell = null;
			CurrencyManager cm = BindingContext == null || base.DataSource == null ? null : (CurrencyManager)BindingContext[base.DataSource, base.DataMember];
			if (cm != null)
				cm.SuspendBinding();
			r.Visible = !row.Hidden;
			if (cm != null)
				cm.ResumeBinding();
		}

		internal void ShowCellValue(UltraGridCell cell)
		{
			DataGridViewRow r = GridRowOf(cell.Row);
			if (r == null)
				return;
			DataGridViewColumn c = cell.Column.IsUnbound ? FindGridColumn(cell.Column) : null;
			if (c != null)
				r.Cells[c.Index].Value = cell.Value;
			InvalidateRow(r.Index);
		}

		internal void AddUnboundColumn(UltraGridColumn column)
		{
			if (FindGridColumn(column) != null)
				return;
			Columns.Add(new DataGridViewTextBoxColumn { Name = column.Key, HeaderText = column.Header.Caption });
		}

		/// <summary>The view column for a model column: a drop-down for a value list, a button for the Button style.</summary>
		private DataGridViewColumn ColumnOfKind(DataGridViewColumn c, UltraGridColumn column)
		{
			DataGridViewColumn wanted = null;
			if (column.ValueList != null && !(c is DataGridViewComboBoxColumn))
			{
				wanted = new DataGridViewComboBoxColumn
				{
					FlatStyle = FlatStyle.Flat,
					DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing,
					ValueMember = "DataValue",
					DisplayMember = "DisplayText",
					DataSource = ValueHelper.Entries(column.ValueList),
				};
			}
			else if (column.Style == ColumnStyle.Button && column.ValueList == null && !(c is DataGridViewButtonColumn))
			{
				wanted = new DataGridViewButtonColumn { FlatStyle = FlatStyle.Flat };
			}
			if (wanted == null)
				return c;
			wanted.DataPropertyName = c.DataPropertyName;
			wanted.Name = c.Name;
			int index = c.Index;
			Columns.RemoveAt(index);
			Columns.Insert(index, wanted);
			return null;
		}

		internal void ApplyOverride()
		{
			// The first band's settings win over the layout's where they are set.
			UltraGridOverride o = layout.Override;
			UltraGridOverride b = layout.Bands.Count > 0 ? layout.Bands[0].Override : o;
			DefaultableBoolean allowUpdate = b.AllowUpdate != DefaultableBoolean.Default ? b.AllowUpdate : o.AllowUpdate;
			DefaultableBoolean allowDelete = b.AllowDelete != DefaultableBoolean.Default ? b.AllowDelete : o.AllowDelete;
			AllowAddNew allowAddNew = b.AllowAddNew != AllowAddNew.Default ? b.AllowAddNew : o.AllowAddNew;
			CellClickAction click = b.CellClickAction != CellClickAction.Default ? b.CellClickAction : o.CellClickAction;
			ReadOnly = allowUpdate == DefaultableBoolean.False;
			AllowUserToDeleteRows = allowDelete == DefaultableBoolean.True;
			// Yes adds rows through the add-new box (the view's new row stands for it) only when that box is shown; the template values show an add row.
			AllowUserToAddRows = allowAddNew > AllowAddNew.Yes || (allowAddNew == AllowAddNew.Yes && !layout.AddNewBox.Hidden);
			SelectionMode = click == CellClickAction.RowSelect ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.RowHeaderSelect;
		}

		private void ApplyAll()
		{
			if (base.DataSource == null)
				return;
			foreach (UltraGridColumn col in layout.Bands[0].Columns.Items)
				ApplyColumn(col);
			RowsCollection rows = layout.Rows;
			for (int i = 0; i < rows.Count; i++)
			{
				UltraGridRow row = rows[i];
				if (row.Hidden)
					ApplyRowHidden(row);
			}
		}

		internal bool RaiseBeforeRowsDeleted(UltraGridRow[] rows, bool displayPrompt)
		{
			BeforeRowsDeletedEventArgs e = new BeforeRowsDeletedEventArgs(rows, displayPrompt);
			if (BeforeRowsDeleted != null)
				BeforeRowsDeleted(this, e);
			if (e.Cancel)
				return false;
			if (e.DisplayPromptMsg)
				return MessageBox.Show("You have selected " + rows.Length + " row(s) for deletion.\nChoose Yes to delete the row(s) or No to exit.", "Delete Rows", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes;
			return true;
		}

		internal void RaiseAfterRowsDeleted()
		{
			if (AfterRowsDeleted != null)
				AfterRowsDeleted(this, EventArgs.Empty);
		}

		// ---- view events turned into the grid's events ----

		protected override void OnDataBindingComplete(DataGridViewBindingCompleteEventArgs e)
		{
			base.OnDataBindingComplete(e);
			ApplyAll();
		}

		protected override void OnColumnAdded(DataGridViewColumnEventArgs e)
		{
			base.OnColumnAdded(e);
			UltraGridColumn col = ColumnOf(e.Column);
			if (col != null)
				ApplyColumn(col);
		}

		protected override void OnCurrentCellChanged(EventArgs e)
		{
			base.OnCurrentCellChanged(e);
			if (binding || CurrentCell == null)
				return;
			UltraGridRow row = RowOfGridIndex(CurrentCell.RowIndex);
			object item = row == null ? null : row.ListObject;
			bool rowChanged = !ReferenceEquals(RowsCollection.KeyOf(item), activeItem == null ? null : RowsCollection.KeyOf(activeItem));
			activeItem = item;
			if (rowChanged && AfterRowActivate != null)
				AfterRowActivate(this, EventArgs.Empty);
			if (AfterCellActivate != null)
				AfterCellActivate(this, EventArgs.Empty);
		}

		protected override void OnCellDoubleClick(DataGridViewCellEventArgs e)
		{
			base.OnCellDoubleClick(e);
			if (e.RowIndex < 0)
				return;
			UltraGridRow row = RowOfGridIndex(e.RowIndex);
			if (row != null && DoubleClickRow != null)
				DoubleClickRow(this, new DoubleClickRowEventArgs());
			if (row != null && layout.Bands[0].RowEditTemplate != null)
				layout.Bands[0].RowEditTemplate.Show(row);
		}

		protected override void OnCellValueChanged(DataGridViewCellEventArgs e)
		{
			base.OnCellValueChanged(e);
			if (binding || e.RowIndex < 0 || e.ColumnIndex < 0 || AfterCellUpdate == null)
				return;
			UltraGridRow row = RowOfGridIndex(e.RowIndex);
			UltraGridColumn col = ColumnOf(Columns[e.ColumnIndex]);
			if (row != null && col != null)
				AfterCellUpdate(this, new CellEventArgs(row.Cells[col]));
		}

		protected override void OnCellClick(DataGridViewCellEventArgs e)
		{
			base.OnCellClick(e);
			if (e.RowIndex < 0 || e.ColumnIndex < 0 || ClickCellButton == null)
				return;
			UltraGridColumn col = ColumnOf(Columns[e.ColumnIndex]);
			UltraGridRow row = RowOfGridIndex(e.RowIndex);
			if (row != null && col != null && col.Style == ColumnStyle.Button)
				ClickCellButton(this, new CellEventArgs(row.Cells[col]));
		}

		protected override void OnUserDeletingRow(DataGridViewRowCancelEventArgs e)
		{
			base.OnUserDeletingRow(e);
			UltraGridRow row = RowOfGridIndex(e.Row.Index);
			if (row != null && !RaiseBeforeRowsDeleted(new UltraGridRow[] { row }, true))
				e.Cancel = true;
		}

		protected override void OnUserDeletedRow(DataGridViewRowEventArgs e)
		{
			base.OnUserDeletedRow(e);
			RaiseAfterRowsDeleted();
		}

		protected override void OnDataError(bool displayErrorDialogIfNoHandler, DataGridViewDataErrorEventArgs e)
		{
			// A value the view cannot show or parse leaves the cell as it was (no dialog).
			base.OnDataError(false, e);
		}
	}
}
