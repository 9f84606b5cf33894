// Stand-in for the grid's Excel exporter component: writes the grid's visible columns and rows (with their child rows) to a workbook through EPPlus.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using OfficeOpenXml;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
	/// <summary>
	/// Exports an UltraGrid to a spreadsheet file: a bold header row of column captions, then one row per
	/// grid row, for the columns that are not hidden; under a row with child rows, their band's header and rows,
	/// one column further right. The file is written as an Office Open XML workbook
	/// under the name the caller gives (also when that name ends in .xls); an existing file is replaced.
	/// </summary>
	public class UltraGridExcelExporter : Component
	{
		public UltraGridExcelExporter()
		{
		}

		public UltraGridExcelExporter(IContainer container)
			: this()
		{
			container.Add(this);
		}

		public void Export(UltraGrid grid, string fileName)
		{
			List<UltraGridColumn> columns = new List<UltraGridColumn>();
			foreach (UltraGridColumn column in grid.DisplayLayout.Bands[0].Columns)
			{
				if (!column.Hidden)
					columns.Add(column);
			}

			using (ExcelPackage package = new ExcelPackage())
			{
				ExcelWorksheet sheet = package.Workbook.Worksheets.Add("Sheet1");

				for (int c = 0; c < columns.Count; c++)
				{
					sheet.Cells[1, c + 1].Value = columns[c].Header.Caption;
					sheet.Cells[1, c + 1].Style.Font.Bold = true;
				}

				int r = 2;
				foreach (UltraGridRow row in grid.Rows)
				{
					if (row.Hidden)
						continue;
					for (int c = 0; c < columns.Count; c++)
						SetCell(sheet.Cells[r, c + 1], row.Cells[columns[c].Key].Value);
					r++;
					WriteChildRows(sheet, row, 1, ref r);
				}

				package.SaveAs(new FileInfo(fileName));
			}
		}

		private static void WriteChildRows(ExcelWorksheet sheet, UltraGridRow parent, int level, ref int r)
		{
			UltraGridRow row = parent.GetChild(ChildRow.First);
			if (row == null)
				return;
			List<UltraGridColumn> columns = new List<UltraGridColumn>();
			foreach (UltraGridColumn column in row.Band.Columns)
			{
				if (!column.Hidden)
					columns.Add(column);
			}
			for (int c = 0; c < columns.Count; c++)
			{
				sheet.Cells[r, level + c + 1].Value = columns[c].Header.Caption;
				sheet.Cells[r, level + c + 1].Style.Font.Bold = true;
			}
			r++;
			for (; row != null; row = row.HasNextSibling() ? row.GetSibling(SiblingRow.Next) : null)
			{
				if (row.Hidden)
					continue;
				for (int c = 0; c < columns.Count; c++)
					SetCell(sheet.Cells[r, level + c + 1], row.Cells[columns[c].Key].Value);
				r++;
				WriteChildRows(sheet, row, level + 1, ref r);
			}
		}

		private static void SetCell(ExcelRange cell, object value)
		{
			if (value == null || value is DBNull)
				return;

			if (value is DateTime)
			{
				DateTime date = (DateTime)value;
				cell.Value = date;
				// Excel's built-in short date, with the time only where there is one.
				cell.Style.Numberformat.Format = date.TimeOfDay == TimeSpan.Zero ? "mm-dd-yy" : "m/d/yy h:mm";
			}
			else if (value is bool || value is string || value is decimal || value is double || value is float
				|| value is int || value is long || value is short || value is byte)
				cell.Value = value;
			else
				cell.Value = value.ToString();
		}
	}
}
