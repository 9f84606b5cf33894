using System.Collections;
using System.Data;
using Infragistics.UltraChart.Data;
using Infragistics.UltraChart.Data.Series;
using Infragistics.UltraChart.Resources;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Styles;
using Xunit;

namespace UltraChart.Tests
{
    // Counts the invalidations a series sends to its chart.
    public class CountingChart : IChartComponent
    {
        /// <summary>
        /// Each Invalidate call adds one, whatever the cache level, so tests can count the redraw
        /// requests a series makes.
        /// </summary>
        public int Invalidations;
        public void Invalidate(CacheLevel level) { Invalidations++; }
    }

    // The smallest concrete series: XY points read from a numeric data appearance.
    public class XYSeries : SeriesBase
    {
        public readonly XYDataPointCollection Points = new XYDataPointCollection();
        public readonly NumericSeriesDataAppearance Data = new NumericSeriesDataAppearance();

        protected override ISeries OnClone() { return new XYSeries(); }
        /// <summary>
        /// The tests reach the series' points and its data source through these two overrides.
        /// </summary>
        public override IProvideDataPoints ProvidePoints() { return Points; }
        protected override SeriesDataAppearance GetDataAppearance() { return Data; }
    }

    public class SeriesTests
    {
        [Fact]
        public void PointsAreAddedAndRemoved()
        {
            var points = new XYDataPointCollection();
            var first = new XYDataPoint();
            var second = new XYDataPoint();

            // Add is expected to return the index the point lands at: 0 for the first point and 1
            // for the second.
            Assert.Equal(0, points.Add(first));
            Assert.Equal(1, points.Add(second));
            points.Remove(first);

            Assert.Same(second, Assert.Single(points));
        }

        [Fact]
        public void TypedIndexerGivesNullForAPointOfAnotherType()
        {
            // The untyped IList.Add accepts a point of another type, so the typed indexer's
            // handling of a mismatch can be checked.
            var points = new XYDataPointCollection();
            ((IList)points).Add(new TreeMapDataPoint());

            Assert.Null(points[0]);
        }

        [Fact]
        public void DataBindRemovesOnlyDataBoundPoints()
        {
            var series = new XYSeries();
            var byHand = new XYDataPoint();
            // Three of the four points are marked DataBound, so after DataBind only the hand-added
            // point should remain.
            series.Points.Add(new XYDataPoint { DataBound = true });
            series.Points.Add(byHand);
            series.Points.Add(new XYDataPoint { DataBound = true });
            series.Points.Add(new XYDataPoint { DataBound = true });

            series.DataBind();

            Assert.Same(byHand, Assert.Single(series.Points));
        }

        [Fact]
        public void RowAddedToBoundTableInvalidatesTheChartOnce()
        {
            var table = new DataTable();
            table.Columns.Add("Value", typeof(double));
            var chart = new CountingChart();
            var series = new XYSeries();
            series.Data.DataSource = table;
            series.ChartComponent = chart;

            // DataBind runs twice here. An expected count of one means a single table change
            // should reach the chart once, not once per bind.
            series.DataBind();
            series.DataBind();
            table.Rows.Add(1.5);

            Assert.Equal(1, chart.Invalidations);
        }

        [Fact]
        public void ChartComponentIsPassedToPointsAndPalette()
        {
            var chart = new CountingChart();
            var series = new XYSeries();

            // Setting the chart on the series should carry it on to both the point collection and
            // the PEs collection.
            series.ChartComponent = chart;

            Assert.Same(chart, series.Points.ChartComponent);
            Assert.Same(chart, series.PEs.Component);
        }

        [Fact]
        public void TreeMapPointsSortBySizeValue()
        {
            var points = new TreeMapDataPointCollection();
            points.AddRange(new[]
            {
                new TreeMapDataPoint { SizeValue = 3 },
                new TreeMapDataPoint { SizeValue = 1 },
                new TreeMapDataPoint { SizeValue = 2 },
            });

            // Sort is expected to order by SizeValue ascending, turning 3, 1, 2 into 1, 2, 3.
            points.Sort();

            var sorted = points.ToArray();
            Assert.Equal(new double[] { 1, 2, 3 }, new[] { sorted[0].SizeValue, sorted[1].SizeValue, sorted[2].SizeValue });
        }

        [Fact]
        public void CloneCopiesEveryPointAndLeavesTheChartBehind()
        {
            var points = new TreeMapDataPointCollection(new CountingChart());
            points.Add(new TreeMapDataPoint { SizeValue = 5 });

            // Setting the clone's point to 9 while the original keeps 5 shows that the points are
            // copied rather than shared.
            var clone = points.Clone();
            clone[0].SizeValue = 9;

            Assert.Equal(5, points[0].SizeValue);
            Assert.Null(clone.ChartComponent);
        }
    }
}
