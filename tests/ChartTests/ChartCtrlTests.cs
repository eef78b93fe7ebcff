/*
 * xUnit tests for the chart control and its helper types. Several tests put a 200 by 100 pixel
 * plot at (50, 10) on a 300 by 200 control and show x from 0 to 50 and y from 0 to 25, which gives
 * 4 pixels per unit on both axes. Each of those tests opens with BeginDrawing and closes with
 * EndDrawing. Where state is private, reflection reads or replaces fields such as g,
 * crossLineCursorActive and the print dialog's rectangles.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Reflection;
using System.Runtime.Serialization;
using System.Windows.Forms;
using ChartCtrl;
using Xunit;

public class ChartCtrlTests
{
	[Fact]
	public void BeginDrawingSetsScaleAndDataClientRect()
	{
		using (var chart = new ChartCtrl.ChartCtrl { Size = new Size(300, 200) })
		{
			chart.BeginDrawing(new RectangleF(50, 10, 200, 100), 0, 50, 0, 25);
			Assert.Equal(4.0, chart.RatioX);
			Assert.Equal(4.0, chart.RatioY);
			RectangleF data = chart.DataClientRect;
			// DataClientRect is the whole control in data units: the 50 pixel left margin is 12.5
			// units, so X is -12.5. The top is 25 + 10 / 4 = 27.5, and the width is 300 / 4 = 75.
			Assert.Equal(-12.5f, data.X);
			Assert.Equal(27.5f, data.Y);
			Assert.Equal(75f, data.Width);
			chart.EndDrawing();
		}
	}

	[Fact]
	public void ChartRectOrdersEdgesOfNegativeSize()
	{
		var rect = new ChartRect(10, 0, -4, 5);
		Assert.Equal(6, rect.Left);
		Assert.Equal(10, rect.Right);
		Assert.Equal(5, rect.Top);
		Assert.Equal(0, rect.Bottom);
		// Now y + height is -5, which is below y, so top stays at y and bottom becomes -5, while
		// Size keeps the absolute values.
		rect.Height = -5;
		Assert.Equal(0, rect.Top);
		Assert.Equal(-5, rect.Bottom);
		Assert.Equal(new SizeF(4, 5), rect.Size);
	}

	[Fact]
	public void LocInfoGetTextTakesFirstMaxAboveValue()
	{
		var infos = new[] { new LocInfo(10, "low"), new LocInfo(20, "high") };
		Assert.Equal("low", LocInfo.GetText(infos, 9.9));
		Assert.Equal("high", LocInfo.GetText(infos, 10));
		// 20 is not below any max, so nothing matches.
		Assert.Null(LocInfo.GetText(infos, 20));
	}

	[Fact]
	public void FillMarksCoverTheirSizeAroundThePoint()
	{
		using (var bitmap = new Bitmap(20, 20))
		using (Graphics g = Graphics.FromImage(bitmap))
		{
			g.Clear(Color.White);
			// Size 5 gives r = 2, so the box starts at (8, 8) and covers pixels 8 to 12 on each
			// axis.
			new PointMark(PointMark.Shape.FillBox, Color.Red, 5).Draw(g, 10, 10);
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(8, 8).ToArgb());
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(12, 12).ToArgb());
			Assert.Equal(Color.White.ToArgb(), bitmap.GetPixel(14, 14).ToArgb());

			g.Clear(Color.White);
			// Size 10 gives r = 5, so the ellipse fills the square from 5 to 15 around (10, 10).
			new PointMark(PointMark.Shape.FillCircle, Color.Red, 10).Draw(g, 10, 10);
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(7, 10).ToArgb());
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(10, 7).ToArgb());
			Assert.Equal(Color.White.ToArgb(), bitmap.GetPixel(16, 10).ToArgb());
		}
	}

	[Fact]
	public void PieAfterTextIsDrawnInFlippedDataCoordinates()
	{
		using (var chart = new ChartCtrl.ChartCtrl { Size = new Size(100, 100) })
		using (var bitmap = new Bitmap(100, 100))
		{
			chart.BeginDrawing(new RectangleF(0, 0, 100, 100), 0, 100, 0, 100);
			Graphics g = Graphics.FromImage(bitmap);
			g.Clear(Color.White);
			// The chart draws onto the bitmap in place of its recording, which Mono leaves blank.
			FieldInfo field = typeof(ChartCtrl.ChartCtrl).GetField("g", BindingFlags.NonPublic | BindingFlags.Instance);
			((Graphics)field.GetValue(chart)).Dispose();
			// The chart's own Graphics is disposed before the bitmap's takes its place, so every
			// later call draws on the bitmap.
			field.SetValue(chart, g);
			chart.DrawString(Color.Blue, 8, FontStyle.Regular, 50, 50, "x");
			chart.FillPie(Color.Red, new ChartRect(0, 0, 20, 20), 0, 360);
			chart.EndDrawing();
			// In data coordinates the pie covers y 0 to 20, which maps to pixels 80 to 100. A
			// transform left unflipped after DrawString would put it at pixels 0 to 20 instead.
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(10, 90).ToArgb());
			// Below the copyright line that EndDrawing writes across the top.
			Assert.Equal(Color.White.ToArgb(), bitmap.GetPixel(10, 16).ToArgb());
		}
	}

	[Fact]
	public void IsVisibleAnswersForTheChartArea()
	{
		using (var chart = new ChartCtrl.ChartCtrl { Size = new Size(300, 200) })
		{
			chart.BeginDrawing(new RectangleF(50, 10, 200, 100), 0, 50, 0, 25);
			// At 4 pixels per unit, x = 500 maps to pixel 50 + 2000, far past the 300 pixel width.
			Assert.True(chart.IsVisible(25, 12));
			Assert.False(chart.IsVisible(500, 12));
			chart.EndDrawing();
		}
	}

	[Fact]
	public void FillPathLeavesTheCallersPathInDataCoordinates()
	{
		using (var chart = new ChartCtrl.ChartCtrl { Size = new Size(300, 200) })
		using (var path = new GraphicsPath())
		{
			path.AddRectangle(new RectangleF(1, 1, 2, 2));
			chart.BeginDrawing(new RectangleF(50, 10, 200, 100), 0, 50, 0, 25);
			chart.FillPath(Color.Red, path);
			chart.EndDrawing();
			// The bounds must come back exactly as added, so no mapping to pixels may stay on the
			// caller's path.
			Assert.Equal(new RectangleF(1, 1, 2, 2), path.GetBounds());
		}
	}

	private class MouseChart : ChartCtrl.ChartCtrl
	{
		public void LeftDown(int x, int y)
		{
			// OnMouseDown is protected, so the subclass raises a left press with one click and no
			// wheel delta.
			OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0));
		}
	}

	[Fact]
	public void LeftClickStartsTheCrossLineCursorByDefault()
	{
		using (var form = new Form())
		using (var chart = new MouseChart { Size = new Size(300, 200) })
		{
			form.Controls.Add(chart);
			chart.BeginDrawing(new RectangleF(50, 10, 200, 100), 0, 50, 0, 25);
			chart.EndDrawing();
			// Pixel (150, 60) lies inside the plot, which spans 50 to 250 across and 10 to 110
			// down.
			chart.LeftDown(150, 60);
			Assert.True((bool)typeof(ChartCtrl.ChartCtrl).GetField("crossLineCursorActive", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(chart));
		}
	}

	[Fact]
	public void PrintImageOverflowingThePrintableAreaEndsAtItsEdges()
	{
		// The constructor needs an installed printer, so the dialog's arithmetic runs on a bare
		// instance.
		var dialog = (PrintDlg)FormatterServices.GetUninitializedObject(typeof(PrintDlg));
		// No finalizer runs on an object whose constructor never ran.
		GC.SuppressFinalize(dialog);
		FieldInfo printable = typeof(PrintDlg).GetField("printable_rect", BindingFlags.NonPublic | BindingFlags.Instance);
		FieldInfo image = typeof(PrintDlg).GetField("image_rect", BindingFlags.NonPublic | BindingFlags.Instance);
		printable.SetValue(dialog, new Rectangle(10, 10, 100, 150));
		image.SetValue(dialog, new Rectangle(60, 80, 80, 100));
		typeof(PrintDlg).GetMethod("AdjustImageRectangle", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(dialog, null);
		// The printable area ends at 110 across and 160 down, so the image is cut to 110 - 60 - 1
		// = 49 by 160 - 80 - 1 = 79.
		Assert.Equal(new Rectangle(60, 80, 49, 79), image.GetValue(dialog));
	}

	[Fact]
	public void GetTestBmpLoadsEmbeddedBitmap()
	{
		using (var chart = new ChartCtrl.ChartCtrl())
		using (Bitmap bitmap = chart.GetTestBmp())
		{
			// This only checks that a bitmap loaded, not what it shows.
			Assert.True(bitmap.Width > 0);
		}
	}
}
