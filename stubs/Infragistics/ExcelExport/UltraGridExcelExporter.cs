// Stand-in for the grid's Excel exporter component: writes the grid's visible columns and rows (with their child rows) to a workbook through EPPlus.
using System;
using System.Collections;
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
			using (ExcelPackage package = new ExcelPackage())
			{
				ExcelWorksheet sheet = package.Workbook.Worksheets.Add("Sheet1");
				int r = 1;
				WriteRows(sheet, grid.DisplayLayout.Bands[0], grid.Rows, 0, ref r);
				package.SaveAs(new FileInfo(fileName));
			}
		}

		// The band's header (its visible columns' captions, bold), then each visible row, each followed by its child rows one column further right.
		private static void WriteRows(ExcelWorksheet sheet, UltraGridBand band, IEnumerable rows, int level, ref int r)
		{
			List<UltraGridColumn> columns = new List<UltraGridColumn>();
			foreach (UltraGridColumn column in band.Columns)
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
			foreach (UltraGridRow row in rows)
			{
				if (row.Hidden)
					continue;
				for (int c = 0; c < columns.Count; c++)
					SetCell(sheet.Cells[r, level + c + 1], row.Cells[columns[c].Key].Value);
				r++;
				UltraGridRow child = row.GetChild(ChildRow.First);
				if (child != null)
					WriteRows(sheet, child.Band, Siblings(child), level + 1, ref r);
			}
		}

		private static IEnumerable<UltraGridRow> Siblings(UltraGridRow row)
		{
			for (; row != null; row = row.HasNextSibling() ? row.GetSibling(SiblingRow.Next) : null)
				yield return row;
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
