// Stand-in for the label-printing SDK (a label printer, a device): it writes each label job to the trace output instead of a printer.
using System.Data;
using System.Diagnostics;

namespace Valtatia.ExLabel.SDK
{
    public class ExLabelPrinting
    {
        public string ExLabelFilePath { get; set; }
        public int NumberOfCopies { get; set; } = 1;

        public void PrintLabel(DataTable dtLabels, string printerName, bool showStatus)
        {
            Trace.WriteLine(string.Format("Label {0}: {1} row(s) x {2} copies to '{3}'",
                ExLabelFilePath, dtLabels.Rows.Count, NumberOfCopies, printerName));
        }
    }
}
