/*
 * xUnit tests for the candle chart control, which holds child chart controls found by the names
 * ccCandle and ccVolume. Made builds n records dated one day apart, counting back from a single
 * date. Four of its columns move by one per record, volume grows by 100 per record, and the last
 * five records carry -1 where the others have 1005.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using CandleChart;
using Xunit;

public class CandleChartTests
{
	private static KabukaData[] Made(int n)
	{
		return Enumerable.Range(0, n).Select(i => new KabukaData(new DateTime(2026, 12, 1).AddDays(-i),
			1000 + i, 1010 - i, 1020 + i, 990 - i, 5000 + 100 * i, 0, i < n - 5 ? 1005 : -1, -1, -1)).ToArray();
	}

	[Fact]
	public void DrawChartDrawsCandlesAndVolume()
	{
		using (var chart = new CandleChart.CandleChart { Size = new Size(400, 300) })
		{
			chart.DrawChart(Made(30), 30, 5);
			var volume = (ChartCtrl.ChartCtrl)chart.Controls.Cast<Control>().Single(c => c.Name == "ccVolume");
			// With 30 records the largest volume is 5000 + 100 × 29 = 7900, so the volume pane's
			// scale is its height in pixels over 7900.
			Assert.Equal(volume.Height / 7900.0, volume.RatioY, 6);
			var candle = (ChartCtrl.ChartCtrl)chart.Controls.Cast<Control>().Single(c => c.Name == "ccCandle");
			// Both panes must use the same horizontal scale.
			Assert.Equal(volume.RatioX, candle.RatioX, 6);
			// Averages marked -1 (not available) leave the price axis at the lowest price.
			RectangleF prices = candle.DataClientRect;
			// Y minus Height is the bottom of the data range. The lowest value in the 990 - i
			// column is 990 - 29 = 961, and a -1 drawn into the range would push this below 0.
			Assert.InRange(prices.Y - prices.Height, 0, 961);
		}
	}

	[Fact]
	public void ResizeGivesVolumeAThirdUpToItsMaximum()
	{
		using (var form = new Form())
		using (var chart = new CandleChart.CandleChart { Size = new Size(400, 300), VolumeMaxHeight = 120 })
		{
			form.Controls.Add(chart);
			Control volume = chart.Controls.Cast<Control>().Single(c => c.Name == "ccVolume");
			chart.Height = 300;
			// A third of 300 is 100, which is under the cap; at 600 a third would be 200, so the
			// 120 maximum applies.
			Assert.Equal(100, volume.Height);
			chart.Height = 600;
			Assert.Equal(120, volume.Height);
		}
	}
}
