// Example of part 008: a series of one's own over SeriesBase, its points made from a DataTable,
// one point removed, the points sorted, the series bound again after the table changed.
using System;
using System.Data;
using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;

class StockSeries : SeriesBase
{
    public readonly TreeMapDataPointCollection Points = new TreeMapDataPointCollection();
    public readonly NumericSeriesDataAppearance Data = new NumericSeriesDataAppearance();

    protected override ISeries OnClone() { return new StockSeries(); }
    public override IProvideDataPoints ProvidePoints() { return Points; }
    protected override SeriesDataAppearance GetDataAppearance() { return Data; }

    // DataBind drops the data-bound points; the rows of the data source make them again.
    public override void DataBind()
    {
        base.DataBind();
        foreach (DataRow row in ((DataTable)Data.DataSource).Rows)
            Points.Add(new TreeMapDataPoint { SizeValue = Convert.ToDouble(row[Data.ValueColumn]), DataBound = true });
    }
}

static class Program
{
    static void Print(string title, StockSeries series)
    {
        Console.Write(title + ":");
        foreach (TreeMapDataPoint point in series.Points.ToArray()) Console.Write(" " + point.SizeValue + (point.DataBound ? "" : " (by hand)"));
        Console.WriteLine();
    }

    static void Main()
    {
        var table = new DataTable("Stock");
        table.Columns.Add("Item", typeof(string));
        table.Columns.Add("OnHand", typeof(double));
        table.Rows.Add("Drill", 12);
        table.Rows.Add("Ladder", 3);
        table.Rows.Add("Saw", 7);

        var series = new StockSeries { Key = "stock", Label = "Stock on hand" };
        series.Data.DataSource = table;
        series.Data.ValueColumn = "OnHand";
        series.Points.Add(new TreeMapDataPoint { SizeValue = 1 });
        series.DataBind();
        Print(series.Label, series);

        series.Points.Remove(series.Points[2]);
        Print("Ladder removed", series);

        series.Points.Sort();
        Print("sorted", series);

        table.Rows.Add("Grinder", 5);
        series.DataBind();
        Print("rebound after a row was added", series);
    }
}
