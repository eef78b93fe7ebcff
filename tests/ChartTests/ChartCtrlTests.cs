using System.Drawing;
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
		Assert.Null(LocInfo.GetText(infos, 20));
	}

	[Fact]
	public void FillBoxMarkCoversItsSquareOnABitmap()
	{
		using (var bitmap = new Bitmap(20, 20))
		using (Graphics g = Graphics.FromImage(bitmap))
		{
			g.Clear(Color.White);
			new PointMark(PointMark.Shape.FillBox, Color.Red, 5).Draw(g, 10, 10);
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(8, 8).ToArgb());
			Assert.Equal(Color.Red.ToArgb(), bitmap.GetPixel(12, 12).ToArgb());
			Assert.Equal(Color.White.ToArgb(), bitmap.GetPixel(14, 14).ToArgb());
		}
	}

	[Fact]
	public void GetTestBmpLoadsEmbeddedBitmap()
	{
		using (var chart = new ChartCtrl.ChartCtrl())
		using (Bitmap bitmap = chart.GetTestBmp())
		{
			Assert.True(bitmap.Width > 0);
		}
	}
}
