/*
 * Checks that Sample.ToKabukaData turns six parallel ArrayLists, newest day first, into records
 * whose averages cover each entry and the later ones, giving -1 when too few entries remain.
 */
using System;
using System.Collections;
using System.Linq;
using CandleChart.JapaneseCandleChart;
using Xunit;

public class SampleTests
{
	[Fact]
	public void ToKabukaDataAveragesTheClosesAndEndsShortAverages()
	{
		var dates = new ArrayList(Enumerable.Range(0, 30).Select(i => new DateTime(2026, 12, 15).AddDays(-i)).ToArray());
		// Closes rise by 10 per index, so a window's average is its middle close: indices 0–4 give
		// 1020, and 0–24 give 1120.
		var closes = new ArrayList(Enumerable.Range(0, 30).Select(i => 1000m + 10 * i).ToArray());
		var opens = new ArrayList(Enumerable.Range(0, 30).Select(i => 990m + 10 * i).ToArray());
		var highs = new ArrayList(Enumerable.Range(0, 30).Select(i => 1020m + 10 * i).ToArray());
		var lows = new ArrayList(Enumerable.Range(0, 30).Select(i => 980m + 10 * i).ToArray());
		var volumes = new ArrayList(Enumerable.Range(0, 30).Select(i => 5000m + i).ToArray());

		var kds = Sample.ToKabukaData(dates, opens, highs, lows, closes, volumes);

		Assert.Equal(30, kds.Length);
		Assert.Equal("26/12/15", kds[0].date);
		Assert.Equal(990, kds[0].hatune);
		Assert.Equal(1000, kds[0].owarine);
		Assert.Equal(1020, kds[0].takane);
		Assert.Equal(980, kds[0].yasune);
		Assert.Equal(5029, kds[29].dekidaka);
		Assert.Equal(1020, kds[0].ave5);
		Assert.Equal(1120, kds[0].ave25);
		// Index 25 is the last full five-entry window, closes 1250 to 1290; from index 26 only
		// four remain, so the average is -1.
		Assert.Equal(1270, kds[25].ave5);
		Assert.Equal(-1, kds[26].ave5);
		// Index 6 plus 25 passes the 30 entries, and no row can fill a 75-entry window.
		Assert.Equal(-1, kds[6].ave25);
		Assert.Equal(-1, kds[0].ave75);
	}
}
