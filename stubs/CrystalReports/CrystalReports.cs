// Stand-in for the Crystal Reports engine and viewer (a report renderer): a report keeps its layout's title,
// text objects and data source; the viewer shows the rows in a grid; export writes a plain PDF listing of them.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace CrystalDecisions.Shared
{
    public enum ExportFormatType { NoFormat = 0, PortableDocFormat = 5 }

    public enum ExportDestinationType { NoDestination = 0, DiskFile = 1 }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    public class ExportOptions
    {
        public object DestinationOptions { get; set; }
        public ExportDestinationType ExportDestinationType { get; set; }
        public ExportFormatType ExportFormatType { get; set; }
    }

    public class RequestContext { }
}

namespace CrystalDecisions.ReportSource
{
    public interface ICachedReport
    {
        bool IsCacheable { get; set; }
        bool ShareDBLogonInfo { get; set; }
        TimeSpan CacheTimeOut { get; set; }
        CrystalReports.Engine.ReportDocument CreateReport();
        string GetCustomizedCacheKey(Shared.RequestContext request);
    }

    public static class CachedReportConstants
    {
        public static readonly TimeSpan DEFAULT_TIMEOUT = TimeSpan.FromHours(6);
    }
}

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportObject
    {
        public string Name { get; internal set; }
    }

    public class TextObject : ReportObject
    {
        public string Text { get; set; } = "";
    }

    public class ReportObjects
    {
        private readonly Dictionary<string, ReportObject> m_dicObjects = new Dictionary<string, ReportObject>(StringComparer.OrdinalIgnoreCase);

        // A layout's text objects are made on first use, so any named field can be filled.
        public ReportObject this[string name]
        {
            get
            {
                if (!m_dicObjects.TryGetValue(name, out var objItem))
                {
                    objItem = new TextObject { Name = name };
                    m_dicObjects.Add(name, objItem);
                }
                return objItem;
            }
        }

        internal IEnumerable<TextObject> TextObjects => m_dicObjects.Values.OfType<TextObject>();
    }

    public class ReportDefinition
    {
        public ReportObjects ReportObjects { get; } = new ReportObjects();
    }

    public class Subreports
    {
        private readonly List<ReportDocument> m_lstReports = new List<ReportDocument>();
        public ReportDocument this[int index] => m_lstReports[index];
        internal void Add(ReportDocument report) => m_lstReports.Add(report);
    }

    public class ReportDocument : Component
    {
        public ReportDefinition ReportDefinition { get; } = new ReportDefinition();
        public Subreports Subreports { get; } = new Subreports();
        public Shared.ExportOptions ExportOptions { get; } = new Shared.ExportOptions();
        public string Title { get; private set; } = "";
        public DataTable DataSource { get; private set; }

        // A layout file here is plain text: "Title=..." and one "Subreport=..." line per subreport.
        public virtual void Load(string filename)
        {
            Title = Path.GetFileNameWithoutExtension(filename);
            foreach (var strLine in File.ReadAllLines(filename))
            {
                var intPos = strLine.IndexOf('=');
                if (intPos < 0) continue;
                var strKey = strLine.Substring(0, intPos).Trim();
                var strValue = strLine.Substring(intPos + 1).Trim();
                if (strKey.Equals("Title", StringComparison.OrdinalIgnoreCase)) Title = strValue;
                else if (strKey.Equals("Subreport", StringComparison.OrdinalIgnoreCase))
                    Subreports.Add(new ReportDocument { Title = strValue });
            }
        }

        public void SetDataSource(DataTable dataTable) => DataSource = dataTable;

        /// <summary>
        /// Only the first table of the set is kept and the others are dropped, while Crystal
        /// Reports binds each table of the set to the matching table of the report.
        /// </summary>
        public void SetDataSource(DataSet dataSet) => DataSource = dataSet.Tables.Count > 0 ? dataSet.Tables[0] : null;

        // A printer is a device: the job goes to the trace output.
        public void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
        {
            // The collated flag and the page range are ignored here, whereas Crystal Reports
            // prints only the pages from startPageN to endPageN.
            Trace.WriteLine(string.Format("Print {0}: {1} row(s), {2} copies", Title, DataSource?.Rows.Count ?? 0, nCopies));
        }

        public void Export()
        {
            var opts = ExportOptions.DestinationOptions as Shared.DiskFileDestinationOptions;
            // ExportFormatType is never read: this stub always writes a PDF listing, whereas
            // Crystal Reports exports in the chosen format. Any destination other than a disk file
            // throws.
            if (opts == null || ExportOptions.ExportDestinationType != Shared.ExportDestinationType.DiskFile)
                throw new InvalidOperationException("Only export to a disk file is supported.");
            PdfListing.Write(opts.DiskFileName, this);
        }

        public void Close() => DataSource = null;

        internal IEnumerable<string> HeaderLines()
        {
            yield return Title;
            foreach (var objText in ReportDefinition.ReportObjects.TextObjects.Where(t => !string.IsNullOrEmpty(t.Text)))
                yield return objText.Text;
        }

        internal IEnumerable<string> DataLines()
        {
            if (DataSource == null) yield break;
            var lstColumns = DataSource.Columns.Cast<DataColumn>().Where(c => c.DataType != typeof(byte[])).ToList();
            yield return string.Join(" | ", lstColumns.Select(c => c.ColumnName));
            foreach (DataRow drRow in DataSource.Rows)
                yield return string.Join(" | ", lstColumns.Select(c => Convert.ToString(drRow[c], CultureInfo.CurrentCulture)));
        }
    }

    public class ReportClass : ReportDocument
    {
        public virtual string ResourceName { get; set; }
    }

    internal static class PdfListing
    {
        // Writes the report's header and rows as lines of text on plain PDF pages.
        public static void Write(string path, ReportDocument report)
        {
            var lstLines = report.HeaderLines().Concat(new[] { "" }).Concat(report.DataLines()).ToList();
            const int LinesPerPage = 60;
            var lstPages = new List<List<string>>();
            for (int i = 0; i < Math.Max(1, lstLines.Count); i += LinesPerPage)
                lstPages.Add(lstLines.Skip(i).Take(LinesPerPage).ToList());

            var lstObjects = new List<string>();
            int intPagesId = 2, intFontId = 3;
            lstObjects.Add("<< /Type /Catalog /Pages 2 0 R >>");
            lstObjects.Add(null);
            lstObjects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>");
            var lstKids = new List<int>();
            foreach (var lstPage in lstPages)
            {
                var sbContent = new StringBuilder("BT /F1 9 Tf 30 810 Td 12 TL\n");
                foreach (var strLine in lstPage)
                    sbContent.Append('(').Append(Escape(strLine)).Append(") '\n");
                sbContent.Append("ET");
                lstObjects.Add("<< /Length " + Encoding.ASCII.GetByteCount(sbContent.ToString()) + " >>\nstream\n" + sbContent + "\nendstream");
                int intContentId = lstObjects.Count;
                lstObjects.Add("<< /Type /Page /Parent " + intPagesId + " 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 " + intFontId + " 0 R >> >> /Contents " + intContentId + " 0 R >>");
                lstKids.Add(lstObjects.Count);
            }
            lstObjects[1] = "<< /Type /Pages /Kids [" + string.Join(" ", lstKids.Select(k => k + " 0 R")) + "] /Count " + lstKids.Count + " >>";

            using (var fs = new FileStream(path, FileMode.Create))
            {
                var lstOffsets = new List<long>();
                void Put(string s) { var ab = Encoding.ASCII.GetBytes(s); fs.Write(ab, 0, ab.Length); }
                Put("%PDF-1.4\n");
                for (int i = 0; i < lstObjects.Count; i++)
                {
                    lstOffsets.Add(fs.Position);
                    Put((i + 1) + " 0 obj\n" + lstObjects[i] + "\nendobj\n");
                }
                long lngXref = fs.Position;
                Put("xref\n0 " + (lstObjects.Count + 1) + "\n0000000000 65535 f \n");
                foreach (var lngOffset in lstOffsets) Put(lngOffset.ToString("D10") + " 00000 n \n");
                Put("trailer\n<< /Size " + (lstObjects.Count + 1) + " /Root 1 0 R >>\nstartxref\n" + lngXref + "\n%%EOF\n");
            }
        }

        private static string Escape(string s)
        {
            var sb = new StringBuilder();
            foreach (var c in s)
            {
                if (c == '(' || c == ')' || c == '\\') sb.Append('\\').Append(c);
                else sb.Append(c < 32 || c > 126 ? '?' : c);
            }
            return sb.ToString();
        }
    }
}

namespace CrystalDecisions.Windows.Forms
{
    using CrystalDecisions.CrystalReports.Engine;

    // The viewer shows the report's title and text fields above a read-only grid of its rows.
    public class CrystalReportViewer : UserControl
    {
        private readonly Label m_lblHeader = new Label { Dock = DockStyle.Top, AutoSize = false, Height = 60 };
        private readonly DataGridView m_dgvRows = new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false };
        private object m_objReportSource;

        public CrystalReportViewer()
        {
            Controls.Add(m_dgvRows);
            Controls.Add(m_lblHeader);
        }

        public int ActiveViewIndex { get; set; }
        /// <summary>
        /// Both selection formulas are only stored and never filter the rows shown, whereas the
        /// real viewer limits the records by them.
        /// </summary>
        public string SelectionFormula { get; set; } = "";
        public string ViewTimeSelectionFormula { get; set; } = "";

        public object ReportSource
        {
            get => m_objReportSource;
            set { m_objReportSource = value; ShowReport(); }
        }

        public override void Refresh()
        {
            ShowReport();
            base.Refresh();
        }

        private void ShowReport()
        {
            var report = m_objReportSource as ReportDocument;
            m_lblHeader.Text = report == null ? "" : string.Join(Environment.NewLine, report.HeaderLines());
            m_dgvRows.DataSource = report?.DataSource;
        }
    }
}
