// Stand-in for the grid's companions (Infragistics.Win.UltraWinGrid): the print document, the row edit template and its cell proxies.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
	/// <summary>Prints a grid's visible columns and rows as a table, page after page.</summary>
	public class UltraGridPrintDocument : PrintDocument, System.Configuration.IPersistComponentSettings
	{
		private int nextRow;

		public UltraGridPrintDocument()
		{
		}

		public UltraGridPrintDocument(IContainer container)
			: this()
		{
			container.Add(this);
		}

		public UltraGrid Grid { get; set; }
		public string SettingsKey { get; set; }
		public bool SaveSettings { get; set; }

		// Page settings are not kept between runs here: loading, saving and resetting leave the defaults.
		void System.Configuration.IPersistComponentSettings.LoadComponentSettings() { }
		void System.Configuration.IPersistComponentSettings.SaveComponentSettings() { }
		void System.Configuration.IPersistComponentSettings.ResetComponentSettings() { }

		protected override void OnBeginPrint(PrintEventArgs e)
		{
			nextRow = 0;
			base.OnBeginPrint(e);
		}

		protected override void OnPrintPage(PrintPageEventArgs e)
		{
			base.OnPrintPage(e);
			if (Grid == null)
				return;
			List<UltraGridColumn> columns = new List<UltraGridColumn>();
			foreach (UltraGridColumn c in Grid.DisplayLayout.Bands[0].Columns)
				if (!c.Hidden)
					columns.Add(c);
			Rectangle area = e.MarginBounds;
			using (Font font = new Font(FontFamily.GenericSansSerif, 8f))
			using (Font bold = new Font(font, FontStyle.Bold))
			{
				float lineHeight = font.GetHeight(e.Graphics) + 4;
				float colWidth = columns.Count == 0 ? area.Width : (float)area.Width / columns.Count;
				float y = area.Top;
				for (int c = 0; c < columns.Count; c++)
					e.Graphics.DrawString(columns[c].Header.Caption, bold, Brushes.Black, new RectangleF(area.Left + c * colWidth, y, colWidth, lineHeight));
				y += lineHeight;
				e.Graphics.DrawLine(Pens.Black, area.Left, y - 2, area.Right, y - 2);
				RowsCollection rows = Grid.Rows;
				while (nextRow < rows.Count && y + lineHeight <= area.Bottom)
				{
					UltraGridRow row = rows[nextRow++];
					if (row.Hidden)
						continue;
					for (int c = 0; c < columns.Count; c++)
						e.Graphics.DrawString(row.Cells[columns[c]].Text, font, Brushes.Black, new RectangleF(area.Left + c * colWidth, y, colWidth, lineHeight));
					y += lineHeight;
				}
				e.HasMorePages = nextRow < rows.Count;
			}
		}
	}

	public class RowEditTemplateDialogSettings
	{
		public IButtonControl AcceptButton { get; set; }
		public IButtonControl CancelButton { get; set; }
	}

	/// <summary>
	/// A panel of cell proxies that edits the active row of the grid whose band holds it: shown over the form when a row
	/// is double-clicked, written back into the row by Close(True).
	/// </summary>
	public class UltraGridRowEditTemplate : Panel, ISupportInitialize
	{
		private readonly List<ColumnDescriptorData> columnData = new List<ColumnDescriptorData>();
		private readonly RowEditTemplateDialogSettings dialogSettings = new RowEditTemplateDialogSettings();

		/// <summary>A column the template edits (the proxies find their cells by ColumnKey, so this is only kept).</summary>
		public class ColumnDescriptorData
		{
			public ColumnDescriptorData(string key, Type dataType, string bandKey, int bandHierarchyLevel)
			{
			}
		}

		public List<ColumnDescriptorData> ColumnData { get { return columnData; } }
		public RowEditTemplateDialogSettings DialogSettings { get { return dialogSettings; } }
		public int BandHierarchyLevel { get; set; }
		public string BandKey { get; set; }
		internal UltraGridBand Band { get; set; }
		internal UltraGridRow Row { get; private set; }

		internal UltraGrid Grid { get { return Band != null && Band.Layout != null ? Band.Layout.Grid : null; } }

		/// <summary>Shows the template for a row, its proxies holding the row's values.</summary>
		internal void Show(UltraGridRow row)
		{
			Row = row;
			foreach (UltraGridCellProxy proxy in Proxies(this))
				proxy.Update();
			Visible = true;
			BringToFront();
		}

		/// <summary>Hides the template; with saveChanges the proxies' texts go into the row's cells.</summary>
		public void Close(bool saveChanges)
		{
			if (saveChanges && Row != null)
			{
				foreach (UltraGridCellProxy proxy in Proxies(this))
					proxy.Commit();
			}
			Visible = false;
			Row = null;
		}

		private static IEnumerable<UltraGridCellProxy> Proxies(Control parent)
		{
			foreach (Control c in parent.Controls)
			{
				UltraGridCellProxy p = c as UltraGridCellProxy;
				if (p != null)
					yield return p;
				foreach (UltraGridCellProxy q in Proxies(c))
					yield return q;
			}
		}

		public void BeginInit() { }
		public void EndInit() { }
	}

	/// <summary>An editor on a row edit template for one cell (ColumnKey) of the template's row.</summary>
	public class UltraGridCellProxy : TextBox
	{
		public string ColumnKey { get; set; }

		private UltraGridRowEditTemplate Template
		{
			get
			{
				Control c = Parent;
				while (c != null && !(c is UltraGridRowEditTemplate))
					c = c.Parent;
				return (UltraGridRowEditTemplate)c;
			}
		}

		private UltraGridCell Cell
		{
			get
			{
				UltraGridRowEditTemplate t = Template;
				UltraGridRow row = t == null ? null : (t.Row ?? (t.Grid == null ? null : t.Grid.ActiveRow));
				if (row == null || string.IsNullOrEmpty(ColumnKey) || !row.Band.Columns.Exists(ColumnKey))
					return null;
				return row.Cells[ColumnKey];
			}
		}

		/// <summary>Shows the cell's value again.</summary>
		public new void Update()
		{
			UltraGridCell cell = Cell;
			Text = cell == null ? "" : cell.Text;
			base.Update();
		}

		internal void Commit()
		{
			UltraGridCell cell = Cell;
			if (cell == null || cell.Text == Text)
				return;
			Type t = cell.Column.DataType;
			t = Nullable.GetUnderlyingType(t) ?? t;
			if (Text.Length == 0 && t != typeof(string))
				cell.Value = DBNull.Value;
			else if (t == typeof(Guid))
				cell.Value = new Guid(Text);
			else
				cell.Value = t == typeof(object) ? Text : Convert.ChangeType(Text, t);
		}
	}
}
