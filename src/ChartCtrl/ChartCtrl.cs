/*
 * Records chart drawing into an EMF+ metafile kept in memory and paints that recording stretched
 * over the control's client area. BeginDrawing takes a pixel chart rectangle and the data ranges,
 * derives pixels-per-unit ratios and three matrices, and opens the shared Graphics g on a new
 * metafile. The public Draw, Fill, clip and bar methods then turn data coordinates into pixels
 * through WorldX/WorldY and record into g, until EndDrawing stamps a notice, closes g and
 * invalidates the control. ResumeDrawing reopens drawing by copying the finished picture into the
 * other of two metafile slots; most drawing calls use g without a null check, so they belong
 * between BeginDrawing or ResumeDrawing and EndDrawing. A left-button drag draws reversible cross
 * lines with a tooltip that maps the pixel back to data values, and a right-click menu copies,
 * saves or prints the recording.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Drawing2D;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace ChartCtrl
{
	/// <summary>
	/// The toolbox icon is the embedded resource ChartCtrl1.bmp, looked up beside this type.
	/// </summary>
	[ToolboxBitmap(typeof(ChartCtrl),"ChartCtrl1.bmp")]
	[Designer(typeof(ChartCtrl_Designer))]
	public class ChartCtrl : System.Windows.Forms.UserControl
	{
		private System.ComponentModel.IContainer components;
		/// <summary>
		/// This menu is not assigned to the control's ContextMenuStrip property;
		/// ChartCtrl_MouseDown shows it on a right click, which lets RightMouseMenuEnabled decide
		/// whether it appears.
		/// </summary>
		private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
		private System.Windows.Forms.ToolStripMenuItem MetaToClip_ToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem BitmapToClip_ToolStripMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
		private System.Windows.Forms.ToolStripMenuItem SaveEmf_ToolStripMenuItem;
		private System.Windows.Forms.ToolStripMenuItem SaveBmp_ToolStripMenuItem;
		private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
		private System.Windows.Forms.ToolStripMenuItem PrintPreview_ToolStripMenuItem;
		private System.Windows.Forms.PrintDialog printDialog1;
		private System.Windows.Forms.ToolTip toolTip1;

		/// <summary>
		/// Label tables for the cursor tooltip. GetLocInfoText takes the first entry whose max
		/// exceeds the value, so entries should be in rising order of max. BeginDrawing clears both
		/// tables.
		/// </summary>
		private LocInfo[] locInfoX;
		private LocInfo[] locInfoY;
		/// <summary>
		/// Kept as a field because the print dialog sets it and printDocument_PrintPage reads it
		/// later, during PrintDocument.Print.
		/// </summary>
		private Rectangle printImageRectangle;	// 印刷画像矩形
		/// <summary>
		/// These are screen coordinates, not client coordinates, because
		/// ControlPaint.DrawReversibleLine draws on the screen. They are kept so the same two lines
		/// can be drawn again to erase them.
		/// </summary>
		private Point left, right, top, bottom;					// カーソル座標
		/// <summary>
		/// True only from a left press until the release or Leave; while it is true, mouse moves
		/// redraw the cursor.
		/// </summary>
		private bool crossLineCursorActive = false;				// カーソル線を有効にする場合true
		private bool rightMouseMenuEnabled = true;				// 右クリックメニューを有効にする場合true
		private bool crossLineCursorEnabled = true;				// カーソル線を作る場合true
		/// <summary>
		/// Set by contextMenuStrip1_Closed and used up by the next left press.
		/// </summary>
		private bool contextMenuClosedByClick = false;		// ContextMenuStrip クリックでToopTip Showを抑制する

		#region 作図領域
		/// <summary>
		/// Client size at BeginDrawing. ShowLocationTip scales mouse pixels back to this size,
		/// because Paint stretches the recording to whatever the size is now.
		/// </summary>
		private double client_width;	// コントロール幅
		private double client_height;	// コントロール高さ
		/// <summary>
		/// The chart rectangle's top-left is the offset in every matrix, and its height is where
		/// the Y flip pivots.
		/// </summary>
		private float chart_x;			// チャート領域のX座標
		private float chart_y;			// チャート領域のY座標
		private double chart_width;		// チャート領域の幅
		private float chart_height;		// チャート領域の高さ
		/// <summary>
		/// Pixels per data unit. For example, a chart 400 px wide over minX 0..maxX 200 gives 2.
		/// SetFormatXY also uses it to choose the tooltip decimals.
		/// </summary>
		private double x_ratio;			// Δｘ/Δｚ = chart_width / ChartWidth
		private double y_ratio;			// Δｙ/Δｚ = chart_height / ChartHeight
										// Δｚ:デバイス(LCD)の単位距離
		private double minX;			// 最小X座標
		private double maxX;			// 最大X座標
		private double minY;			// 最小Y座標
		private double maxY;			// 最大Y座標
		#endregion
		
		#region 座標変換(ワールド <-> ピクセル)
		/// <summary>
		/// Maps world pixels with Y pointing up to client pixels: x becomes x+chart_x and y becomes
		/// chart_y+chart_height-y. With chart_y 20 and height 200, world y 50 becomes row 170 and
		/// world y 200 becomes row 20, the chart's top.
		/// </summary>
		private System.Drawing.Drawing2D.Matrix matrix_base;		// 縮尺変換
		/// <summary>
		/// A shift with no flip. It is paired with WorldYImage, which does the flip on the
		/// coordinate instead, so images and text come out upright.
		/// </summary>
		private System.Drawing.Drawing2D.Matrix matrix_image;		// 座標変換
		/// <summary>
		/// The matrix form of WorldX/WorldY: scale by the ratios, then shift by -min times the
		/// ratio. It is applied to paths and regions, whose points cannot be converted one at a
		/// time here.
		/// </summary>
		private System.Drawing.Drawing2D.Matrix matrix_DataToWorld; // DataAreaからワールド座標系への変換
		#endregion

		/// <summary>
		/// Last cursor position that MouseMove handled. int.MinValue means none, so the first move
		/// after Leave is never skipped as a repeat.
		/// </summary>
		private int oldX = int.MinValue;
		private int oldY = int.MinValue;

		/// <summary>
		/// Two slots let ResumeDrawing copy the finished recording from one slot into a new
		/// metafile in the other. metafile[i] records into memoryStream[i], whose bytes SaveEmf
		/// writes out.
		/// </summary>
		private MemoryStream[] memoryStream = new MemoryStream[2];
		private Metafile[] metafile = new Metafile[2];

		/// <summary>
		/// Slot read by Paint, the menu handlers and Dispose. BeginDrawing resets it to 0 and
		/// ResumeDrawing switches it.
		/// </summary>
		private int mf_index;

		/// <summary>
		/// Graphics that records into the current metafile; it is non-null only between
		/// BeginDrawing or ResumeDrawing and EndDrawing. Each session creates a new one, so
		/// settings such as SmoothingMode must be set again after every Begin or Resume.
		/// </summary>
		private Graphics g;
		/// <summary>
		/// Numeric format strings for the tooltip values, chosen by SetFormatXY from the ratios.
		/// </summary>
		private string format_x;
		private string format_y;

		/// <summary>
		/// EndDrawing draws this at the top right of every finished recording.
		/// </summary>
		private string _copyright = "(C)sample_maker";

		/// <summary>
		/// Passing the initial true through the property setter is what attaches the mouse
		/// handlers.
		/// </summary>
		public ChartCtrl()
		{
			InitializeComponent();
			CrossLineCursorEnabled = crossLineCursorEnabled;
		}

		/// <summary>
		/// ResizeRedraw makes every resize repaint, so the recording is stretched again to the new
		/// size.
		/// </summary>
		private void ChartCtrl_Load(object sender, EventArgs e)
		{
			this.SetStyle(ControlStyles.ResizeRedraw, true);
			toolTip1.AutomaticDelay = 0;
		}

		/// <summary>
		/// Shows the current recording scaled to the present client rectangle rather than drawn
		/// again. Before the first BeginDrawing the slot is null and only the background shows.
		/// </summary>
		private void ChartCtrl_Paint(object sender, PaintEventArgs e)
		{
			if (metafile[mf_index] != null)
			{
				e.Graphics.DrawImage(metafile[mf_index], this.ClientRectangle);
			}
		}

		/// <summary>
		/// Loads the bitmap embedded as the manifest resource ChartBmp.bmp beside this type.
		/// </summary>
		public Bitmap GetTestBmp()
		{
			return new Bitmap(typeof(ChartCtrl), "ChartBmp.bmp");
		}

		#region 作図命令
		/// <summary>
		/// Every shape method here follows one pattern: set matrix_base, turn data points into Y-up
		/// pixel offsets from the chart origin with WorldX/WorldY, then call the Graphics method of
		/// the same name on the recording. The Color overloads create a new SolidBrush on each
		/// call.
		/// </summary>
		public void FillClosedCurve(Brush brush, PointF[] points)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(brush, WorldPoint(points));
		}
		public void FillClosedCurve(Color color, PointF[] points)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(new SolidBrush(color), WorldPoint(points));
		}

		/// <summary>
		/// Graphics.FillClosedCurve takes the fill mode before the tension, so the two arguments
		/// swap places here.
		/// </summary>
		public void FillClosedCurve(Brush brush, PointF[] points, float tension, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(brush, WorldPoint(points), fillmode, tension);
		}
		public void FillClosedCurve(Color color, PointF[] points, float tension, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(new SolidBrush(color), WorldPoint(points), fillmode, tension);
		}

		public void FillClosedCurve(Brush brush, PointF[] points, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(brush, WorldPoint(points), fillmode);
		}
		public void FillClosedCurve(Color color, PointF[] points, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.FillClosedCurve(new SolidBrush(color), WorldPoint(points), fillmode);
		}

		/// <summary>
		/// The ChartRect's Bottom becomes the GDI+ rectangle's Y. Since matrix_base points Y up,
		/// the ellipse extends upward from that edge by the height.
		/// </summary>
		public void FillEllipse(Brush brush, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.FillEllipse(brush, WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void FillEllipse(Color color, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.FillEllipse(new SolidBrush(color), WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void FillEllipse(Brush brush, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.FillEllipse(brush, WorldRectangleF(rect));
		}
		public void FillEllipse(Color color, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.FillEllipse(new SolidBrush(color), WorldRectangleF(rect));
		}

		/// <summary>
		/// The x/y/width/height overloads keep fractions through WorldRectangleF. The ChartRect
		/// overloads below go through WorldRectangle, which truncates to whole pixels.
		/// </summary>
		public void FillRectangle(Brush brush, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.FillRectangle(brush, WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void FillRectangle(Brush brush, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.FillRectangle(brush, WorldRectangle(rect));
		}
		public void FillRectangle(Color color, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.FillRectangle(new SolidBrush(color), WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void FillRectangle(Color color, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.FillRectangle(new SolidBrush(color), WorldRectangle(rect));
		}

		/// <summary>
		/// Each rectangle is converted like a single one. Sizes under one pixel become one pixel
		/// through WorldWidth/WorldHeight, so thin bars still show.
		/// </summary>
		public void FillRectangles(Brush brush, ChartRect[] rects)
		{
			g.Transform = matrix_base;
			g.FillRectangles(brush, WorldRectangleF(rects));
		}
		public void FillRectangles(Color color, ChartRect[] rects)
		{
			g.Transform = matrix_base;
			g.FillRectangles(new SolidBrush(color), WorldRectangleF(rects));
		}

		public void FillPolygon(Brush brush, PointF[] points)
		{
			g.Transform = matrix_base;
			g.FillPolygon(brush, WorldPoint(points));
		}
		public void FillPolygon(Color color, PointF[] points)
		{
			g.Transform = matrix_base;
			g.FillPolygon(new SolidBrush(color), WorldPoint(points));
		}

		public void FillPolygon(Brush brush, PointF[] points, FillMode fillMode)
		{
			g.Transform = matrix_base;
			g.FillPolygon(brush, WorldPoint(points), fillMode);
		}
		public void FillPolygon(Color color, PointF[] points, FillMode fillMode)
		{
			g.Transform = matrix_base;
			g.FillPolygon(new SolidBrush(color), WorldPoint(points), fillMode);
		}

		/// <summary>
		/// Angles pass straight to GDI+, which measures them from +X toward +Y. Under matrix_base's
		/// flip, +Y is up, so positive angles turn counterclockwise on screen.
		/// </summary>
		public void FillPie(Brush brush, float x, float y, float width, float height, float startAngle, float sweepAngle)
		{
			g.Transform = matrix_base;
			g.FillPie(brush, WorldRectangle(new ChartRect(x, y, width, height)), startAngle, sweepAngle);
		}
		public void FillPie(Color color, double x, double y, double width, double height, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.FillPie(new SolidBrush(color), WorldRectangle(new ChartRect(x, y, width, height)), (float)startAngle, (float)sweepAngle);
		}
		public void FillPie(Brush brush, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.FillPie(brush, WorldRectangle(rect), (float)startAngle, (float)sweepAngle);
		}
		public void FillPie(Color color, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.FillPie(new SolidBrush(color), WorldRectangle(rect), (float)startAngle, (float)sweepAngle);
		}

		public void FillRegion(Brush brush, Region region)
		{
			g.Transform = matrix_base;
			// A copy is transformed, so the caller's region keeps its data coordinates for reuse.
			// The same holds for the path and region calls below.
			region = region.Clone();
			region.Transform(matrix_DataToWorld);
			g.FillRegion(brush, region);
		}
		public void FillRegion(Color color, Region region)
		{
			g.Transform = matrix_base;
			region = region.Clone();
			region.Transform(matrix_DataToWorld);
			g.FillRegion(new SolidBrush(color), region);
		}

		public void FillPath(Brush brush, GraphicsPath path)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.FillPath(brush, path);
		}
		public void FillPath(Color color, GraphicsPath path)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.FillPath(new SolidBrush(color), path);
		}

		/// <summary>
		/// Pen widths stay in pixels; only coordinates are scaled, so a 2 px pen is 2 px at any
		/// data range.
		/// </summary>
		public void DrawEllipse(Pen pen, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.DrawEllipse(pen, WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void DrawEllipse(Pen pen, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.DrawEllipse(pen, WorldRectangleF(rect));
		}
		/// <summary>
		/// A new Pen is built from the color and the integer width on each call.
		/// </summary>
		public void DrawEllipse(Color color, int penWidth, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.DrawEllipse(new Pen(color, penWidth), WorldRectangleF(new ChartRect(x, y, width, height)));
		}
		public void DrawEllipse(Color color, int penWidth, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.DrawEllipse(new Pen(color, penWidth), WorldRectangleF(rect));
		}

		public void DrawRectangle(Pen pen, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.DrawRectangle(pen, WorldRectangle(new ChartRect(x, y, width, height)));
		}
		public void DrawRectangle(Pen pen, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.DrawRectangle(pen, WorldRectangle(rect));
		}
		public void DrawRectangle(Color color, int penWidth, double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			g.DrawRectangle(new Pen(color, penWidth), WorldRectangle(new ChartRect(x, y, width, height)));
		}
		public void DrawRectangle(Color color, int penWidth, ChartRect rect)
		{
			g.Transform = matrix_base;
			g.DrawRectangle(new Pen(color, penWidth), WorldRectangle(rect));
		}

		public void DrawRectangles(Pen pen, ChartRect[] rects)
		{
			g.Transform = matrix_base;
			g.DrawRectangles(pen, WorldRectangleF(rects));
		}
		public void DrawRectangles(Color color, int width, ChartRect[] rects)
		{
			g.Transform = matrix_base;
			g.DrawRectangles(new Pen(color, width), WorldRectangleF(rects));
		}

		public void DrawPolygon(Pen pen, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawPolygon(pen, WorldPoint(points));
		}
		public void DrawPolygon(Color color, int width, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawPolygon(new Pen(color, width), WorldPoint(points));
		}

		/// <summary>
		/// The x/y overloads truncate the arc's bounds to whole pixels through WorldRectangle. The
		/// ChartRect overloads keep fractions.
		/// </summary>
		public void DrawArc(Pen pen, double x, double y, double width, double height, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawArc(pen, WorldRectangle(new ChartRect(x, y, width, height)), (float)startAngle, (float)sweepAngle);
		}
		public void DrawArc(Color color, int penWidth, double x, double y, double width, double height, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawArc(new Pen(color, penWidth), WorldRectangle(new ChartRect(x, y, width, height)), (float)startAngle, (float)sweepAngle);
		}
		public void DrawArc(Pen pen, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawArc(pen, WorldRectangleF(rect), (float)startAngle, (float)sweepAngle);
		}
		public void DrawArc(Color color, int penWidth, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawArc(new Pen(color, penWidth), WorldRectangleF(rect), (float)startAngle, (float)sweepAngle);
		}

		public void DrawPie(Pen pen, float x, float y, float width, float height, float startAngle, float sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawPie(pen, WorldRectangle(new ChartRect(x, y, width, height)), startAngle, sweepAngle);
		}
		public void DrawPie(Color color, int penWidth, double x, double y, double width, double height, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawPie(new Pen(color, penWidth), WorldRectangle(new ChartRect(x, y, width, height)), (float)startAngle, (float)sweepAngle);
		}
		public void DrawPie(Pen pen, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawPie(pen, WorldRectangleF(rect), (float)startAngle, (float)sweepAngle);
		}
		public void DrawPie(Color color, int penWidth, ChartRect rect, double startAngle, double sweepAngle)
		{
			g.Transform = matrix_base;
			g.DrawPie(new Pen(color, penWidth), WorldRectangleF(rect), (float)startAngle, (float)sweepAngle);
		}

		public void DrawPath(Pen pen, GraphicsPath path)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.DrawPath(pen, path);
		}
		public void DrawPath(Color color, int penWidth, GraphicsPath path)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.DrawPath(new Pen(color, penWidth), path);
		}

		/// <summary>
		/// Image and icon methods use matrix_image with WorldYImage, so the data y marks the top
		/// edge and the picture extends downward, upright. Example with chart_y 20, height 200,
		/// y_ratio 2 and minY 0: data y 25 gives WorldYImage 150, which is client row 170, the same
		/// row that WorldY 25 reaches through matrix_base.
		/// </summary>
		public void DrawIcon(Icon icon, double x, double y, double width, double height)
		{
			g.Transform = matrix_image;
			g.DrawIcon(icon, WorldRectangleImage(x, y, width, height));
		}
		public void DrawIcon(Icon icon, RectangleF rect)
		{
			g.Transform = matrix_image;
			g.DrawIcon(icon, WorldRectangleImage(rect));
		}
		/// <summary>
		/// The position is truncated to whole pixels, and the icon keeps its own size.
		/// </summary>
		public void DrawIcon(Icon icon, double x, double y)
		{
			g.Transform = matrix_image;
			g.DrawIcon(icon, (int)WorldX(x), (int)WorldYImage(y));
		}

		public void DrawIconUnstretched(Icon icon, double x, double y, double width, double height)
		{
			g.Transform = matrix_image;
			g.DrawIconUnstretched(icon, WorldRectangleImage(x, y, width, height));
		}
		public void DrawIconUnstretched(Icon icon, RectangleF rect)
		{
			g.Transform = matrix_image;
			g.DrawIconUnstretched(icon, WorldRectangleImage(rect));
		}

		/// <summary>
		/// Drawn at the image's native size at the truncated pixel position.
		/// </summary>
		public void DrawImageUnscaled(Image image, double x, double y)
		{
			g.Transform = matrix_image;
			g.DrawImageUnscaled(image, (int)WorldX(x), (int)WorldYImage(y));
		}
		public void DrawImageUnscaled(Image image, PointF point)
		{
			g.Transform = matrix_image;
			g.DrawImageUnscaled(image, WorldPointImage(point));
		}
		public void DrawImageUnscaled(Image image, RectangleF rect)
		{
			g.Transform = matrix_image;
			g.DrawImageUnscaled(image, WorldRectangleImage(rect));
		}
		public void DrawImageUnscaledAndClipped(Image image, RectangleF rect)
		{
			g.Transform = matrix_image;
			g.DrawImageUnscaledAndClipped(image, WorldRectangleImage(rect));
		}

		/// <summary>
		/// Width and height are scaled to pixels and floored at one by WorldWidth/WorldHeight.
		/// </summary>
		public void DrawImage(Image image, double x, double y, double width, double height)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldX(x), WorldYImage(y), WorldWidth(width), WorldHeight(height));
		}
		public void DrawImage(Image image, double x, double y)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldX(x), WorldYImage(y));
		}
		public void DrawImage(Image image, PointF destPoint)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoint));
		}
		/// <summary>
		/// GDI+ reads three destination points here (upper-left, upper-right, lower-left), each
		/// converted with WorldYImage, so the points are given as data values.
		/// </summary>
		public void DrawImage(Image image, PointF[] destPoints)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints));
		}
		public void DrawImage(Image image, RectangleF rect)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(rect));
		}
		public void DrawImage(Image image, double x, double y, Rectangle srcRect, GraphicsUnit srcUnit)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldX(x), WorldYImage(y), srcRect, srcUnit);
		}
		public void DrawImage(Image image, PointF[] destPoints, Rectangle srcRect, GraphicsUnit srcUnit)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit);
		}
		public void DrawImage(Image image, RectangleF destRect, Rectangle srcRect, GraphicsUnit srcUnit)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(destRect), srcRect, srcUnit);
		}
		/// <summary>
		/// destRect is an integer Rectangle, but it is widened to RectangleF for
		/// WorldRectangleImage, so its fields are still read as data values.
		/// </summary>
		public void DrawImage(Image image, Rectangle destRect, int srcX, int srcY, int srcWidth, int srcHeight, GraphicsUnit srcUnit)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(destRect), srcX, srcY, srcWidth, srcHeight, srcUnit);
		}

		public void DrawImage(Image image, PointF[] destPoints, Rectangle srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr);
		}
		public void DrawImage(Image image, PointF[] destPoints, RectangleF srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr);
		}
		public void DrawImage(Image image, Rectangle destRect, int srcX, int srcY, int srcWidth, int srcHeight, GraphicsUnit srcUnit, ImageAttributes imageAttr)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(destRect), srcX, srcY, srcWidth, srcHeight, srcUnit, imageAttr);
		}

		public void DrawImage(Image image, PointF[] destPoints, Rectangle srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr, Graphics.DrawImageAbort callback)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr, callback);
		}
		public void DrawImage(Image image, PointF[] destPoints, RectangleF srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr, Graphics.DrawImageAbort callback)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr, callback);
		}
		public void DrawImage(Image image, Rectangle destRect, int srcX, int srcY, int srcWidth, int srcHeight, GraphicsUnit srcUnit, ImageAttributes imageAttr, Graphics.DrawImageAbort callback)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(destRect), srcX, srcY, srcWidth, srcHeight, srcUnit, imageAttr, callback);
		}

		public void DrawImage(Image image, PointF[] destPoints, Rectangle srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr, Graphics.DrawImageAbort callback, int callbackData)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr, callback, callbackData);
		}
		public void DrawImage(Image image, PointF[] destPoints, RectangleF srcRect, GraphicsUnit srcUnit, ImageAttributes imageAttr, Graphics.DrawImageAbort callback, int callbackData)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldPointImage(destPoints), srcRect, srcUnit, imageAttr, callback, callbackData);
		}

		public void DrawImage(Image image, Rectangle destRect, float srcX, float srcY, float srcWidth, float srcHeight, GraphicsUnit srcUnit, ImageAttributes imageAttrs, Graphics.DrawImageAbort callback, IntPtr callbackData)
		{
			g.Transform = matrix_image;
			g.DrawImage(image, WorldRectangleImage(destRect), srcX, srcY, srcWidth, srcHeight, srcUnit, imageAttrs, callback, callbackData);
		}

		/// <summary>
		/// Measures in pixels, then divides by the ratios to give the size in data units. For
		/// example, 60 px wide at x_ratio 2 is 30 units. It needs an open g.
		/// </summary>
		public SizeF MeasereString(string s, Font font)
		{
			SizeF sizeF = g.MeasureString(s, font);
			return new SizeF((float)DataWidth(sizeF.Width), (float)DataHeight(sizeF.Height));
		}

		/// <summary>
		/// The overloads without an angle use matrix_image, so (x, y) is the text's top-left unless
		/// align picks another anchor through MakeStringFormat. The font and brush are created on
		/// each call from the color and em size.
		/// </summary>
		public void DrawString(Color color, int emSize, FontStyle fontStyle, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y));
		}
		public void DrawString(AlignString align, Color color, int emSize, FontStyle fontStyle, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), MakeStringFormat(align));
		}
		public void DrawString(Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y));
		}
		public void DrawString(AlignString align, Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), MakeStringFormat(align));
		}
		public void DrawString(Font font, Brush brush, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, font, brush, WorldX(x), WorldYImage(y));
		}
		public void DrawString(AlignString align, Font font, Brush brush, double x, double y, string s)
		{
			g.Transform = matrix_image;
			g.DrawString(s, font, brush, WorldX(x), WorldYImage(y), MakeStringFormat(align));
		}

		/// <summary>
		/// Overloads that take an angle, a back color or a surround line all go through Draw. The
		/// backColor overloads pass angle 0.
		/// </summary>
		public void DrawString(Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle)
		{
			Draw(AlignString.LeftTop, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, null, SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle)
		{
			Draw(align, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, null, SurroundLine.None, null);
		}
		public void DrawString(Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle)
		{
			Draw(AlignString.LeftTop, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, null, SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle)
		{
			Draw(align, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, null, SurroundLine.None, null);
		}

		public void DrawString(Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(AlignString.LeftTop, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(align, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}
		public void DrawString(Color color, int emSize, FontStyle fontStyle, double x, double y, string s, Color backColor)
		{
			Draw(AlignString.LeftTop, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, 0, new SolidBrush(backColor), SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, int emSize, FontStyle fontStyle, double x, double y, string s, Color backColor)
		{
			Draw(align, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, 0, new SolidBrush(backColor), SurroundLine.None, null);
		}
		public void DrawString(Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, Color backColor)
		{
			Draw(AlignString.LeftTop, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, 0, new SolidBrush(backColor), SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, Color backColor)
		{
			Draw(align, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, 0, new SolidBrush(backColor), SurroundLine.None, null);
		}

		public void DrawString(Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(AlignString.LeftTop, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(align, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}
		public void DrawString(Font font, Brush brush, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(AlignString.LeftTop, font, brush, WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}
		public void DrawString(AlignString align, Font font, Brush brush, double x, double y, string s, double angle, Brush backBrush)
		{
			Draw(align, font, brush, WorldX(x), WorldYImage(y), s, angle, backBrush, SurroundLine.None, null);
		}

		public void DrawString(Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(AlignString.LeftTop, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}
		public void DrawString(AlignString align, Color color, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(align, new Font(FontFamily.GenericMonospace, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}
		public void DrawString(Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(AlignString.LeftTop, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}
		public void DrawString(AlignString align, Color color, FontFamily fontFamily, int emSize, FontStyle fontStyle, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(align, new Font(fontFamily, emSize, fontStyle), new SolidBrush(color), WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}
		public void DrawString(Font font, Brush brush, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(AlignString.LeftTop, font, brush, WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}
		public void DrawString(AlignString align, Font font, Brush brush, double x, double y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			Draw(align, font, brush, WorldX(x), WorldYImage(y), s, angle, backBrush, surroundLine, surroundPen);
		}

		/// <summary>
		/// Draws text rotated about its anchor. The box from StringRectangle lies in the same
		/// rotated space, so the background and surround lines turn with the text. The background
		/// is filled before the string so it lies underneath, and the box is measured once and
		/// reused for the surround line. A null backBrush skips the fill; surroundPen is read only
		/// when surroundLine is not None.
		/// </summary>
		public void Draw(AlignString align, Font font, Brush foreBrush, float x, float y, string s, double angle, Brush backBrush, SurroundLine surroundLine, Pen surroundPen)
		{
			StringFormat sf = MakeStringFormat(align);

			g.Transform = InclineMatrix(x, y, angle);
			RectangleF rect = RectangleF.Empty;
			if (backBrush != null)
			{
				rect = StringRectangle(align, x, y, g.MeasureString(s, font));
				g.FillRectangle(backBrush, rect);
			}
			g.DrawString(s, font, foreBrush, x, y, sf);
			if (surroundLine != SurroundLine.None)
			{
				// An empty box means no background was drawn, so the text has not been measured
				// yet.
				if (rect == Rectangle.Empty)
				{
					rect = StringRectangle(align, x, y, g.MeasureString(s, font));
				}
				DrawSurroundLine(rect, align, surroundLine, surroundPen);
			}
		}

		/// <summary>
		/// Shifts the measured box so it covers the place where MakeStringFormat's alignment puts
		/// the text around the anchor. Example: a 40x12 box with Center at (100, 50) gets X
		/// 100-20.5 = 79.5 and Y 50-6.5-1 = 42.5.
		/// </summary>
		private RectangleF StringRectangle(AlignString align, float x, float y, SizeF size)
		{
			RectangleF rc = new RectangleF(x, y, size.Width, size.Height);	// ピクセル位置へ変換
			switch (align)
			{
				case AlignString.CenterTop:
				case AlignString.CenterBottom:
				case AlignString.Center:
					rc.X -= (rc.Width + 1) / 2;
					break;
				case AlignString.RightTop:
				case AlignString.RightCenter:
				case AlignString.RightBottom:
					rc.X -= rc.Width;
					break;
			}
			switch (align)
			{
				case AlignString.LeftCenter:
				case AlignString.RightCenter:
				case AlignString.Center:
					rc.Y -= (rc.Height + 1) / 2;
					break;
				case AlignString.LeftBottom:
				case AlignString.RightBottom:
				case AlignString.CenterBottom:
					rc.Y -= rc.Height;
					break;
			}
			// メトリックの修正
			rc.Y -= 1;
			return rc;
		}

		/// <summary>
		/// UpperLine and UnderLine rule the box's top or bottom edge, and Box outlines all four
		/// sides. Hook draws the two edges that meet at the anchor corner, but only for the four
		/// corner alignments; for center and mid-edge alignments it draws nothing.
		/// </summary>
		private void DrawSurroundLine(RectangleF rect, AlignString align, SurroundLine surroundLine, Pen surroundPen)
		{
			switch (surroundLine)
			{
				case SurroundLine.None:
					break;
				case SurroundLine.UpperLine:
					g.DrawLine(surroundPen, rect.Left, rect.Top, rect.Right, rect.Top);
					break;
				case SurroundLine.UnderLine:
					g.DrawLine(surroundPen, rect.Left, rect.Bottom, rect.Right, rect.Bottom);
					break;
				case SurroundLine.Box:
					g.DrawRectangle(surroundPen, rect.Left, rect.Top, rect.Right - rect.Left, rect.Bottom - rect.Top);
					break;
				case SurroundLine.Hook:
					switch (align)
					{
						case AlignString.LeftTop:
							g.DrawLine(surroundPen, rect.Left, rect.Top, rect.Right, rect.Top);
							g.DrawLine(surroundPen, rect.Left, rect.Top, rect.Left, rect.Bottom);
							break;
						case AlignString.RightTop:
							g.DrawLine(surroundPen, rect.Right, rect.Top, rect.Left, rect.Top);
							g.DrawLine(surroundPen, rect.Right, rect.Top, rect.Right, rect.Bottom);
							break;
						case AlignString.LeftBottom:
							g.DrawLine(surroundPen, rect.Left, rect.Bottom, rect.Right, rect.Bottom);
							g.DrawLine(surroundPen, rect.Left, rect.Bottom, rect.Left, rect.Top);
							break;
						case AlignString.RightBottom:
							g.DrawLine(surroundPen, rect.Right, rect.Bottom, rect.Left, rect.Bottom);
							g.DrawLine(surroundPen, rect.Right, rect.Bottom, rect.Right, rect.Top);
							break;
					}
					break;
			}
		}

		/// <summary>
		/// Splits AlignString into GDI+ horizontal and vertical alignment. Left and Top become
		/// Near, Right and Bottom become Far, and any other value in that direction becomes Center.
		/// </summary>
		private StringFormat MakeStringFormat(AlignString alignString)
		{
			StringAlignment alignment;
			if (alignString == AlignString.LeftTop || alignString == AlignString.LeftCenter || alignString == AlignString.LeftBottom)
			{
				alignment = StringAlignment.Near;
			}
			else if (alignString == AlignString.RightTop || alignString == AlignString.RightCenter || alignString == AlignString.RightBottom)
			{
				alignment = StringAlignment.Far;
			}
			else
			{
				alignment = StringAlignment.Center;
			}

			StringAlignment lineAlignment;
			if (alignString == AlignString.LeftTop || alignString == AlignString.CenterTop || alignString == AlignString.RightTop)
			{
				lineAlignment = StringAlignment.Near;
			}
			else if (alignString == AlignString.LeftBottom || alignString == AlignString.CenterBottom || alignString == AlignString.RightBottom)
			{
				lineAlignment = StringAlignment.Far;
			}
			else
			{
				lineAlignment = StringAlignment.Center;
			}

			StringFormat sf = new StringFormat();
			sf.Alignment = alignment;
			sf.LineAlignment = lineAlignment;
			return sf;
		}

		/// <summary>
		/// Builds a rotation by -angle degrees (the factor converts degrees to radians). The
		/// offsets are chosen so that (X, Y) maps to (X+chart_x, Y+chart_y), exactly as
		/// matrix_image would, making the anchor the pivot. Because screen Y points down, a
		/// positive angle turns text counterclockwise: 90 writes bottom to top, and 0 gives a plain
		/// shift.
		/// </summary>
		private System.Drawing.Drawing2D.Matrix InclineMatrix(float X, float Y, double angle)
		{
			double a = 0.017453292519943295 * (360 - angle);
			double sin_a = Math.Sin(a);
			double cos_a = Math.Cos(a);
			return new System.Drawing.Drawing2D.Matrix((float)cos_a, (float)sin_a, (float)-sin_a, (float)cos_a, X - (float)(cos_a * X - sin_a * Y) + chart_x, Y - (float)(sin_a * X + cos_a * Y) + chart_y);
		}

		/// <summary>
		/// Clip methods convert data geometry the same way the drawing methods do. The clip stays
		/// on g until ResetClip or until the session's Graphics is closed.
		/// </summary>
		public void SetClip(ChartRect rect)
		{
			g.Transform = matrix_base;
			g.SetClip(WorldRectangle(rect));
		}

		public void SetClip(double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			ChartRect rect = new ChartRect(x, y, width, height);
			SetClip(rect);
		}

		public void SetClip(Region region, CombineMode cm)
		{
			g.Transform = matrix_base;
			region = region.Clone();
			region.Transform(matrix_DataToWorld);
			g.SetClip(region, cm);
		}

		public void SetClip(GraphicsPath path)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.SetClip(path);
		}

		public void SetClip(GraphicsPath path, CombineMode cm)
		{
			g.Transform = matrix_base;
			path = (GraphicsPath)path.Clone();
			path.Transform(matrix_DataToWorld);
			g.SetClip(path, cm);
		}

		public void ResetClip()
		{
			g.ResetClip();
		}

		/// <summary>
		/// Tests the converted point against the recording Graphics' current clip.
		/// </summary>
		public bool IsVisible(PointF point)
		{
			g.Transform = matrix_base;
			return g.IsVisible(WorldPoint(point));
		}

		public bool IsVisible(ChartRect rect)
		{
			g.Transform = matrix_base;
			return g.IsVisible(WorldRectangleF(rect));
		}

		public bool IsVisible(double x, double y)
		{
			g.Transform = matrix_base;
			return g.IsVisible(WorldX(x), WorldY(y));
		}

		public bool IsVisible(double x, double y, double width, double height)
		{
			g.Transform = matrix_base;
			return g.IsVisible(WorldX(x), WorldY(y), WorldWidth(width), WorldHeight(height));
		}

		/// <summary>
		/// The offsets are converted from data units to pixels by the ratios.
		/// </summary>
		public void TranslateClip(double dx, double dy)
		{
			g.Transform = matrix_base;
			g.TranslateClip(WorldWidth(dx), WorldHeight(dy));
		}

		public void ExcludeClip(ChartRect rect)
		{
			g.Transform = matrix_base;
			g.ExcludeClip(WorldRectangle(rect));
		}
		public void ExcludeClip(Region region)
		{
			g.Transform = matrix_base;
			region = region.Clone();
			region.Transform(matrix_DataToWorld);
			g.ExcludeClip(region);
		}

		public void IntersectClip(ChartRect rect)
		{
			g.Transform = matrix_base;
			g.IntersectClip(WorldRectangleF(rect));
		}
		public void IntersectClip(Region region)
		{
			g.Transform = matrix_base;
			region = region.Clone();
			region.Transform(matrix_DataToWorld);
			g.IntersectClip(region);
		}

		/// <summary>
		/// Releases the open Graphics, the current slot's metafile and its stream, then the
		/// designer components.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (g != null))
			{
				g.Dispose();
			}
			if (disposing && (metafile[mf_index] != null))
			{
				metafile[mf_index].Dispose();
				memoryStream[mf_index].Dispose();
			}
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
			this.MetaToClip_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.BitmapToClip_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
			this.SaveEmf_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.SaveBmp_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
			this.PrintPreview_ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
			this.printDialog1 = new System.Windows.Forms.PrintDialog();
			this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
			this.contextMenuStrip1.SuspendLayout();
			this.SuspendLayout();
			// 
			// contextMenuStrip1
			// 
			this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MetaToClip_ToolStripMenuItem,
            this.BitmapToClip_ToolStripMenuItem,
            this.toolStripSeparator1,
            this.SaveEmf_ToolStripMenuItem,
            this.SaveBmp_ToolStripMenuItem,
            this.toolStripSeparator2,
            this.PrintPreview_ToolStripMenuItem});
			this.contextMenuStrip1.Name = "contextMenuStrip1";
			this.contextMenuStrip1.Size = new System.Drawing.Size(225, 126);
			this.contextMenuStrip1.Closed += new System.Windows.Forms.ToolStripDropDownClosedEventHandler(this.contextMenuStrip1_Closed);
			this.contextMenuStrip1.Opening += new System.ComponentModel.CancelEventHandler(this.contextMenuStrip1_Opening);
			// 
			// MetaToClip_ToolStripMenuItem
			// 
			this.MetaToClip_ToolStripMenuItem.Name = "MetaToClip_ToolStripMenuItem";
			this.MetaToClip_ToolStripMenuItem.Size = new System.Drawing.Size(224, 22);
			this.MetaToClip_ToolStripMenuItem.Text = "メタファイル形式でクリップボードへ";
			this.MetaToClip_ToolStripMenuItem.Click += new System.EventHandler(this.MetaToClip_ToolStripMenuItem_Click);
			// 
			// BitmapToClip_ToolStripMenuItem
			// 
			this.BitmapToClip_ToolStripMenuItem.Name = "BitmapToClip_ToolStripMenuItem";
			this.BitmapToClip_ToolStripMenuItem.Size = new System.Drawing.Size(224, 22);
			this.BitmapToClip_ToolStripMenuItem.Text = "BITMAP形式でクリップボードへ";
			this.BitmapToClip_ToolStripMenuItem.Click += new System.EventHandler(this.BitmapToClip_ToolStripMenuItem_Click);
			// 
			// toolStripSeparator1
			// 
			this.toolStripSeparator1.Name = "toolStripSeparator1";
			this.toolStripSeparator1.Size = new System.Drawing.Size(221, 6);
			// 
			// SaveEmf_ToolStripMenuItem
			// 
			this.SaveEmf_ToolStripMenuItem.Name = "SaveEmf_ToolStripMenuItem";
			this.SaveEmf_ToolStripMenuItem.Size = new System.Drawing.Size(224, 22);
			this.SaveEmf_ToolStripMenuItem.Text = "emfファイル保存";
			this.SaveEmf_ToolStripMenuItem.Click += new System.EventHandler(this.SaveEmf_ToolStripMenuItem_Click);
			// 
			// SaveBmp_ToolStripMenuItem
			// 
			this.SaveBmp_ToolStripMenuItem.Name = "SaveBmp_ToolStripMenuItem";
			this.SaveBmp_ToolStripMenuItem.Size = new System.Drawing.Size(224, 22);
			this.SaveBmp_ToolStripMenuItem.Text = "bmpファイル保存";
			this.SaveBmp_ToolStripMenuItem.Click += new System.EventHandler(this.SaveBmp_ToolStripMenuItem_Click);
			// 
			// toolStripSeparator2
			// 
			this.toolStripSeparator2.Name = "toolStripSeparator2";
			this.toolStripSeparator2.Size = new System.Drawing.Size(221, 6);
			// 
			// PrintPreview_ToolStripMenuItem
			// 
			this.PrintPreview_ToolStripMenuItem.Name = "PrintPreview_ToolStripMenuItem";
			this.PrintPreview_ToolStripMenuItem.Size = new System.Drawing.Size(224, 22);
			this.PrintPreview_ToolStripMenuItem.Text = "印刷";
			this.PrintPreview_ToolStripMenuItem.Click += new System.EventHandler(this.PrintPreview_ToolStripMenuItem_Click);
			// 
			// printDialog1
			// 
			this.printDialog1.UseEXDialog = true;
			// 
			// ChartCtrl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Name = "ChartCtrl";
			this.Load += new System.EventHandler(this.ChartCtrl_Load);
			this.Paint += new System.Windows.Forms.PaintEventHandler(this.ChartCtrl_Paint);
			this.contextMenuStrip1.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
		#endregion

		#region 折れ線
		/// <summary>
		/// Returns without drawing when no session is open or there are fewer than two points, so a
		/// single point gets no mark. The mark is built from the pen width plus 5 before anything
		/// is drawn. Each point's mark is drawn after both segments that meet at it, so marks sit
		/// on top of the line; the last point's mark is drawn after the loop.
		/// </summary>
		public void DrawLines(Pen pen, PointMark dpm, PointF[] points)
		{
			if (g == null)
				return;

			if (points.Length < 2)
				return;

			g.Transform = matrix_base;
			float xx0 = WorldX(points[0].X);
			float yy0 = WorldY(points[0].Y);
			if (dpm != null)
				dpm.BuildMark((int)pen.Width + 5);
			for (int i = 1; i < points.Length; i++)
			{
				float xx = WorldX(points[i].X);
				float yy = WorldY(points[i].Y);
				g.DrawLine(pen, xx0, yy0, xx, yy);
				if (dpm != null)
					dpm.Draw(g, (int)xx0, (int)yy0);
				xx0 = xx;
				yy0 = yy;
			}
			if (dpm != null)
				dpm.Draw(g, (int)xx0, (int)yy0);
		}
		/// <summary>
		/// Pairs x[i] with y[i] up to the shorter array and ignores the extra elements. Values are
		/// narrowed to float before conversion.
		/// </summary>
		public void DrawLines(Pen pen, PointMark dpm, double[] x, double[] y)
		{
			g.Transform = matrix_base;
			int n = Math.Min(x.Length, y.Length);
			PointF[] p = new PointF[n];
			for (int i = 0; i < n; i++)
			{
				p[i].X = (float)x[i];
				p[i].Y = (float)y[i];
			}
			DrawLines(pen, dpm, p);
		}
		/// <summary>
		/// 指定した場所にマークを打つ
		/// </summary>
		/// <param name="dpm"></param>
		/// <param name="x"></param>
		/// <param name="y"></param>
		public void Plot(PointMark dpm, double x, double y)
		{
			// The mark goes at the truncated pixel position and needs an open session.
			g.Transform = matrix_base;
			dpm.Draw(g, (int)WorldX(x), (int)WorldY(y));
		}
		#endregion

		#region 直線
		public void DrawLine(Pen pen, double x1, double y1, double x2, double y2)
		{
			g.Transform = matrix_base;
			g.DrawLine(pen, WorldX(x1), WorldY(y1), WorldX(x2), WorldY(y2));
		}
		public void DrawLine(Pen pen, PointF pt1, PointF pt2)
		{
			g.Transform = matrix_base;
			g.DrawLine(pen, WorldX(pt1.X), WorldY(pt1.Y), WorldX(pt2.X), WorldY(pt2.Y));
		}
		public void DrawLine(Color color, int width, double x1, double y1, double x2, double y2)
		{
			g.Transform = matrix_base;
			g.DrawLine(new Pen(color, width), WorldX(x1), WorldY(y1), WorldX(x2), WorldY(y2));
		}
		public void DrawLines(Pen pen, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawLines(pen, WorldPoint(points));
		}
		public void DrawLines(Color color, int width, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawLines(new Pen(color, width), WorldPoint(points));
		}
		#endregion
		#region ベジエ
		/// <summary>
		/// The point overloads go through WorldPoint(PointF), which truncates to integer pixels.
		/// The x/y overloads keep fractions.
		/// </summary>
		public void DrawBezier(Pen pen, PointF pt1, PointF pt2, PointF pt3, PointF pt4)
		{
			g.Transform = matrix_base;
			g.DrawBezier(pen, WorldPoint(pt1), WorldPoint(pt2), WorldPoint(pt3), WorldPoint(pt4));
		}
		public void DrawBezier(Pen pen, double x1, double y1, double x2, double y2, double x3, double y3, double x4, double y4)
		{
			g.Transform = matrix_base;
			g.DrawBezier(pen, WorldX(x1), WorldY(y1), WorldX(x2), WorldY(y2), WorldX(x3), WorldY(y3), WorldX(x4), WorldY(y4));
		}
		public void DrawBezier(Color color, int width, PointF pt1, PointF pt2, PointF pt3, PointF pt4)
		{
			g.Transform = matrix_base;
			g.DrawBezier(new Pen(color, width), WorldPoint(pt1), WorldPoint(pt2), WorldPoint(pt3), WorldPoint(pt4));
		}
		public void DrawBezier(Color color, int width, double x1, double y1, double x2, double y2, double x3, double y3, double x4, double y4)
		{
			g.Transform = matrix_base;
			g.DrawBezier(new Pen(color, width), WorldX(x1), WorldY(y1), WorldX(x2), WorldY(y2), WorldX(x3), WorldY(y3), WorldX(x4), WorldY(y4));
		}

		/// <summary>
		/// GDI+ expects 3n+1 points: a start point, then three points for each curve.
		/// </summary>
		public void DrawBeziers(Pen pen, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawBeziers(pen, WorldPoint(points));
		}
		public void DrawBeziers(Color color, int width, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawBeziers(new Pen(color, width), WorldPoint(points));
		}
		#endregion

		#region カーブ
		/// <summary>
		/// Draws a cardinal spline through the converted points. Tension, offset and segment count
		/// pass through unchanged.
		/// </summary>
		public void DrawCurve(Pen pen, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawCurve(pen, WorldPoint(points));
		}
		public void DrawCurve(Color color, int width, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawCurve(new Pen(color, width), WorldPoint(points));
		}

		public void DrawCurve(Pen pen, PointF[] points, float tension)
		{
			g.Transform = matrix_base;
			g.DrawCurve(pen, WorldPoint(points), tension);
		}
		public void DrawCurve(Color color, int width, PointF[] points, float tension)
		{
			g.Transform = matrix_base;
			g.DrawCurve(new Pen(color, width), WorldPoint(points), tension);
		}

		public void DrawCurve(Pen pen, PointF[] points, int offset, int numberOfSegments)
		{
			g.Transform = matrix_base;
			g.DrawCurve(pen, WorldPoint(points), offset, numberOfSegments);
		}
		public void DrawCurve(Color color, int width, PointF[] points, int offset, int numberOfSegments)
		{
			g.Transform = matrix_base;
			g.DrawCurve(new Pen(color, width), WorldPoint(points), offset, numberOfSegments);
		}

		public void DrawCurve(Pen pen, PointF[] points, int offset, int numberOfSegments, float tension)
		{
			g.Transform = matrix_base;
			g.DrawCurve(pen, WorldPoint(points), offset, numberOfSegments, tension);
		}
		public void DrawCurve(Color color, int width, PointF[] points, int offset, int numberOfSegments, float tension)
		{
			g.Transform = matrix_base;
			g.DrawCurve(new Pen(color, width), WorldPoint(points), offset, numberOfSegments, tension);
		}

		public void DrawClosedCurve(Pen pen, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawClosedCurve(pen, WorldPoint(points));
		}
		public void DrawClosedCurve(Color color, int width, PointF[] points)
		{
			g.Transform = matrix_base;
			g.DrawClosedCurve(new Pen(color, width), WorldPoint(points));
		}

		public void DrawClosedCurve(Pen pen, PointF[] points, float tension, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.DrawClosedCurve(pen, WorldPoint(points), tension, fillmode);
		}
		public void DrawClosedCurve(Color color, int width, PointF[] points, float tension, FillMode fillmode)
		{
			g.Transform = matrix_base;
			g.DrawClosedCurve(new Pen(color, width), WorldPoint(points), tension, fillmode);
		}
		#endregion

		#region カーソル線
		/// <summary>
		/// Browsable(false) keeps these out of the designer's property grid. Set them after
		/// BeginDrawing, because it clears both.
		/// </summary>
		[Browsable(false)]
		public LocInfo[] LocInfoX
		{
			get { return this.locInfoX; }
			set { this.locInfoX = value; }
		}
		[Browsable(false)]
		public LocInfo[] LocInfoY
		{
			get { return this.locInfoY; }
			set { this.locInfoY = value; }
		}

		#region ContextMenu
		/// <summary>
		/// A clone is handed on so the control's own recording is left untouched. The using block
		/// disposes the clone once Put returns.
		/// </summary>
		private void MetaToClip_ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (metafile[mf_index] == null)
			{
				MessageBox.Show("データがありません。");
				return;
			}
			using (System.Drawing.Imaging.Metafile tempMetafile = (System.Drawing.Imaging.Metafile)metafile[mf_index].Clone())
			{
				LIB.ClipMetafile.Put(this.Handle, tempMetafile);
			}
		}
		/// <summary>
		/// Renders the recording at the current client size into a bitmap and places that bitmap on
		/// the clipboard.
		/// </summary>
		private void BitmapToClip_ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Bitmap bitmap = GetClientBitmap();
			if (bitmap == null)
			{
				MessageBox.Show("データがありません。");
				return;
			}
			Clipboard.SetDataObject(bitmap);
		}
		/// <summary>
		/// Writes the metafile's raw EMF bytes from its memory stream. An empty stream counts as no
		/// data, the same test that GetClientBitmap and printing use.
		/// </summary>
		private void SaveEmf_ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (metafile[mf_index] == null || memoryStream[mf_index].Length == 0)
			{
				MessageBox.Show("データがありません。");
				return;
			}
			// The bytes are copied before the dialog opens.
			byte[] buf = memoryStream[mf_index].ToArray();

			SaveFileDialog saveFileDialog1 = new SaveFileDialog();
			saveFileDialog1.Title = "EMFファイルの保存";
			saveFileDialog1.Filter = "EMF Files(*.emf)|*.emf|All files (*.*)|*.*";
			DialogResult result = saveFileDialog1.ShowDialog();
			if (result == DialogResult.OK)
			{
				// OpenFile creates the chosen file or overwrites an existing one.
				FileStream fs = (FileStream)saveFileDialog1.OpenFile();
				fs.Write(buf, 0, buf.Length);
				fs.Close();
			}
		}
		/// <summary>
		/// The bitmap is disposed whether or not the user saves.
		/// </summary>
		private void SaveBmp_ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			Bitmap bitmap = GetClientBitmap();
			if (bitmap == null)
			{
				MessageBox.Show("データがありません。");
				return;
			}

			SaveFileDialog saveFileDialog1 = new SaveFileDialog();
			saveFileDialog1.Title = "BMPファイルの保存";
			saveFileDialog1.Filter = "BMP Files(*.bmp)|*.bmp|All files (*.*)|*.*";
			DialogResult result = saveFileDialog1.ShowDialog();
			if (result == DialogResult.OK)
			{
				bitmap.Save(saveFileDialog1.FileName);
			}
			bitmap.Dispose();
		}

		/// <summary>
		/// PrintDlg receives the recording and the document. After OK, its PrintImageRectangle is
		/// stored for printDocument_PrintPage, which Print raises.
		/// </summary>
		private void PrintPreview_ToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (metafile[mf_index] == null || memoryStream[mf_index].Length == 0)
			{
				MessageBox.Show("データがありません。");
				return;
			}
			PrintDocument printDocument = new PrintDocument();
			printDocument.PrintPage += new PrintPageEventHandler(printDocument_PrintPage);	// イベントハンドラ

			PrintDlg printDlg = new PrintDlg(metafile[mf_index], printDocument);
			DialogResult result = printDlg.ShowDialog();
			if (result == DialogResult.OK)
			{
				printImageRectangle = printDlg.PrintImageRectangle;
				printDocument.Print();
			}
		}

		/// <summary>
		/// Always a single page: the whole recording scaled into the chosen rectangle.
		/// </summary>
		private void printDocument_PrintPage(object sender, PrintPageEventArgs e)
		{
			e.Graphics.DrawImage(metafile[mf_index], printImageRectangle);
			e.HasMorePages = false;
		}

		/// <summary>
		/// Returns null when there is no recording or its stream is empty. Otherwise it returns a
		/// new bitmap, owned by the caller, with the metafile stretched to the current client size.
		/// </summary>
		private Bitmap GetClientBitmap()
		{
			if (metafile[mf_index] == null || memoryStream[mf_index].Length == 0)
			{
				return null;
			}
			Rectangle rect = this.ClientRectangle;
			Bitmap bitmap = new Bitmap(rect.Width, rect.Height);
			using (Graphics graphics = Graphics.FromImage(bitmap))
			{
				graphics.DrawImage(metafile[mf_index], rect);
			}
			return bitmap;
		}
		/// <summary>
		/// Cancelling here also blocks the menu when it is shown by code. All items, separators
		/// included, are enabled only when a recording exists.
		/// </summary>
		private void contextMenuStrip1_Opening(object sender, CancelEventArgs e)
		{
			if (rightMouseMenuEnabled == false)
			{
				e.Cancel = true;
				return;
			}
			// Only null is tested here, not the stream length that the handlers check.
			bool enable = !(metafile[mf_index] == null);	// metafileにデータがあれば true
			foreach (ToolStripItem item in contextMenuStrip1.Items)
			{
				item.Enabled = enable;
			}
		}
		private void contextMenuStrip1_Closed(object sender, ToolStripDropDownClosedEventArgs e)
		{
			// The flag lets the left click that closed the menu be ignored instead of starting the
			// cursor. A menu closed by a key, an item or another window takes no click from here.
			contextMenuClosedByClick = (e.CloseReason == ToolStripDropDownCloseReason.AppClicked);
		}
		#endregion

		#region ToolTip
		/// <summary>
		/// MouseDown reads this before showing the menu, and the Opening handler cancels the menu
		/// when it is false.
		/// </summary>
		public bool RightMouseMenuEnabled
		{
			get { return this.rightMouseMenuEnabled; }
			set { this.rightMouseMenuEnabled = value; }
		}
		/// <summary>
		/// The mouse handlers are attached only by this setter, which the constructor calls with the
		/// field's initial true. Any earlier handlers are removed first, so setting true twice
		/// attaches them once.
		/// </summary>
		public bool CrossLineCursorEnabled
		{
			get { return this.crossLineCursorEnabled; }
			set
			{
				crossLineCursorEnabled = value;
				this.MouseDown -= new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseDown);
				this.MouseMove -= new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseMove);
				this.MouseUp -= new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseUp);
				this.Leave -= new EventHandler(this.ChartCtrl_Leave);
				if (value)
				{
					this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseDown);
					this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseMove);
					this.MouseUp += new System.Windows.Forms.MouseEventHandler(this.ChartCtrl_MouseUp);
					this.Leave += new EventHandler(this.ChartCtrl_Leave);
				}
			}
		}
		/// <summary>
		/// A left press starts the cursor: the lines are drawn fresh, with no old pair to erase,
		/// and the tip is shown. If this press is the click that closed the menu, the flag is
		/// cleared and the press ignored.
		/// </summary>
		private void ChartCtrl_MouseDown(object sender, MouseEventArgs e)
		{
			if (e.Button == MouseButtons.Left)
			{
				if (contextMenuClosedByClick)
				{
					contextMenuClosedByClick = false;
					return;
				}
				crossLineCursorActive = true;
				DrawLocationCursor(true, e.X, e.Y);
				ShowLocationTip(e.X, e.Y);
			}
			else if ((e.Button == MouseButtons.Right) && rightMouseMenuEnabled)
			{
				this.contextMenuStrip1.Show(this, e.X, e.Y);
			}
		}
		/// <summary>
		/// Drawing the same reversible lines once more erases them, leaving the screen as it was
		/// before the press.
		/// </summary>
		private void ChartCtrl_MouseUp(object sender, MouseEventArgs e)
		{
			if (e.Button == MouseButtons.Left)
			{
				if (crossLineCursorActive)
				{
					toolTip1.Hide(this);
					DrawCrossLine();
				}
				crossLineCursorActive = false;
			}
		}
		/// <summary>
		/// Positions outside the client area, such as while dragging past an edge, are ignored and
		/// the last lines stay. A move to the same position would erase and redraw the same lines
		/// for nothing, so it is skipped.
		/// </summary>
		private void ChartCtrl_MouseMove(object sender, MouseEventArgs e)
		{
			if (ClientRectangle.Contains(e.X, e.Y) == false)
			{
				return;
			}
			if (crossLineCursorActive)
			{
				if (e.X == oldX && e.Y == oldY)
				{
					return;
				}
				toolTip1.Hide(this);
				DrawLocationCursor(false, e.X, e.Y);
				ShowLocationTip(e.X, e.Y);
				oldX = e.X;
				oldY = e.Y;
			}
		}
		/// <summary>
		/// Closes the menu and the tip and, if a drag was active, erases its lines. Resetting
		/// oldX/oldY makes sure the next drag's first move is handled.
		/// </summary>
		private void ChartCtrl_Leave(object sender, EventArgs e)
		{
			contextMenuStrip1.Hide();
			toolTip1.Hide(this);
			if (crossLineCursorActive)
			{
				DrawCrossLine();
			}
			crossLineCursorActive = false;
			oldX = int.MinValue;
			oldY = int.MinValue;
		}
		/// <summary>
		/// Unless firstTime is set, the pair still on screen is erased first; then the new end
		/// points are stored in screen coordinates and drawn. Passing false when nothing is on
		/// screen would draw extra lines instead of erasing.
		/// </summary>
		private void DrawLocationCursor(bool firstTime, int x, int y)
		{
			if (!firstTime)
			{
				DrawCrossLine();
			}
			left = this.PointToScreen(new Point(this.ClientRectangle.Left, y));
			right = this.PointToScreen(new Point(this.ClientRectangle.Right, y));
			top = this.PointToScreen(new Point(x, this.ClientRectangle.Top));
			bottom = this.PointToScreen(new Point(x, this.ClientRectangle.Bottom));
			DrawCrossLine();
		}
		/// <summary>
		/// Both lines are drawn in reversible mode, so each call toggles them and two calls leave
		/// the screen as it was. The stored end points must not change between drawing and erasing.
		/// </summary>
		private void DrawCrossLine()
		{
			ControlPaint.DrawReversibleLine(left, right, System.Drawing.Color.Green);
			ControlPaint.DrawReversibleLine(top, bottom, System.Drawing.Color.Green);
		}

		/// <summary>
		/// Example: if the client was 600 px wide at BeginDrawing and is 300 px now, pixel 100
		/// becomes 200 before DataX. Text from a LocInfo table replaces the formatted number when a
		/// match is found. The tip sits 10 px right of and 5 px below the pointer.
		/// </summary>
		private void ShowLocationTip(int x, int y)
		{
			// Paint stretches the recording to the current client area, so the pixel is first
			// scaled back to the client size that BeginDrawing recorded.
			double x0 = DataX((float)(x * client_width / ClientRectangle.Width));
			double y0 = DataY((float)(y * client_height / ClientRectangle.Height));
			string lb_x = x0.ToString(format_x);
			string lb_y = y0.ToString(format_y);
			string str;
			if (locInfoX != null)
			{
				str = GetLocInfoText(locInfoX, x0);
				if (str != null)
				{
					lb_x = str;
				}
			}
			string str2;
			if (locInfoY != null)
			{
				str2 = GetLocInfoText(locInfoY, y0);
				if (str2 != null)
				{
					lb_y = str2;
				}
			}
			toolTip1.Show("(" + lb_x + "," + lb_y + ")", this, x + 10, y + 5);
		}

		/// <summary>
		/// The first match wins. With max values 10, 20, 30 and value 15, the second entry's text
		/// is returned. A value at or above every max gives null, and the caller shows the number
		/// instead.
		/// </summary>
		private string GetLocInfoText(LocInfo[] locInfo, double value)
		{
			foreach (LocInfo info in locInfo)
			{
				if (value < info.max)
				{
					return info.text;
				}
			}
			return null;
		}
		#endregion
		#endregion

		#region Graphics
		/// <summary>
		/// Ignored while a session is open. chartRect is the plotting area in client pixels, and
		/// the four limits are its data range; equal limits make a ratio infinite. Example:
		/// chartRect (50, 20, 400, 200) with X 0..200 and Y 0..100 gives x_ratio 2 and y_ratio 2.
		/// </summary>
		public void BeginDrawing(System.Drawing.RectangleF chartRect, double minX, double maxX, double minY, double maxY)
		{
			if (g != null)
				return;

			// The label tables belong to the previous drawing and are dropped.
			locInfoX = null;
			locInfoY = null;

			// The client size is recorded for ShowLocationTip's rescaling.
			client_width = this.ClientRectangle.Width;
			client_height = this.ClientRectangle.Height;
			chart_x = chartRect.X;
			chart_y = chartRect.Y;
			chart_width = chartRect.Width;
			chart_height = chartRect.Height;

			this.minX = minX;
			this.maxX = maxX;
			this.minY = minY;
			this.maxY = maxY;

			x_ratio = chart_width / (maxX - minX);
			y_ratio = chart_height / (maxY - minY);

			format_x = SetFormatXY(x_ratio);
			format_y = SetFormatXY(y_ratio);

			// Y軸を反転する
			matrix_base = new System.Drawing.Drawing2D.Matrix(
				1f, 0f,
				0f, -1f,
				chart_x,
				chart_height + chart_y);

			// draw image
			matrix_image = new System.Drawing.Drawing2D.Matrix(
				1f, 0f,
				0f, 1f,
				chart_x,
				chart_y);

			// DataAreaからワールド座標系への変換
			matrix_DataToWorld = new System.Drawing.Drawing2D.Matrix(
				(float)x_ratio, 0f,
				0f, (float)y_ratio,
				-(float)(minX * x_ratio),
				-(float)(minY * y_ratio));

			// The first recording always goes into slot 0, whatever ResumeDrawing left in
			// mf_index.
			mf_index = 0;
			memoryStream[0] = new MemoryStream();
			// A screen Graphics supplies the reference device context for the metafile, whose
			// frame is the client rectangle in pixels. The context is released once the metafile
			// exists.
			Graphics graphics = this.CreateGraphics();
			IntPtr handle = graphics.GetHdc();
			// EmfPlus :WindowsXP/Vista, EmfPlusDual:WindowsOldOS
			metafile[0] = new Metafile(memoryStream[0], handle,
				ClientRectangle, MetafileFrameUnit.Pixel, EmfType.EmfPlusDual);
			graphics.ReleaseHdc(handle);
			graphics.Dispose();

			// From here the drawing methods record into the metafile. The background is filled
			// first, so bitmaps made from the recording have the control's back color rather than
			// transparent areas.
			g = Graphics.FromImage(metafile[mf_index]);
			g.FillRectangle(new SolidBrush(this.BackColor), this.ClientRectangle);
		}

		/// <summary>
		/// Reopens drawing on top of the last picture. A new metafile in the other slot first gets
		/// the old picture drawn into it, then the old slot is released and mf_index moves. It
		/// needs an earlier BeginDrawing; that call's ranges, ratios and matrices stay in force,
		/// and the LocInfo tables are kept.
		/// </summary>
		public void ResumeDrawing()
		{
			int preIndex = mf_index;
			int curIndex = (mf_index + 1) % 2;
			memoryStream[curIndex] = new MemoryStream();
			using (Graphics gs = this.CreateGraphics())
			{
				IntPtr deviceContextHandle = gs.GetHdc();
				metafile[curIndex] = new Metafile(memoryStream[curIndex],
					deviceContextHandle,
					ClientRectangle, MetafileFrameUnit.Pixel, EmfType.EmfPlusDual);
				gs.ReleaseHdc(deviceContextHandle);

				g = Graphics.FromImage(metafile[curIndex]);
				// The previous picture is replayed stretched to the current client rectangle, so a
				// resize since then rescales it.
				g.DrawImage(metafile[preIndex], ClientRectangle);
			}
			metafile[preIndex].Dispose();
			memoryStream[preIndex].Dispose();
			mf_index = curIndex;
		}

		/// <summary>
		/// Does nothing when no session is open. ResetTransform places the notice in plain client
		/// pixels.
		/// </summary>
		public void EndDrawing()
		{
			if (g == null)
				return;
			g.ResetTransform();

			// 著作権表示
			Font font = new Font(FontFamily.GenericMonospace, 7, FontStyle.Bold);
			SizeF size = g.MeasureString(_copyright, font);
			Rectangle rect = new Rectangle();
			// The notice is right-aligned 4 px from the edge and 1 px from the top.
			// ClientRectangle.Top is 0, so Y is 1 and the X test decides: with text 70 px wide in
			// a 60 px control, X is -14 and no notice is drawn.
			rect.X = ClientRectangle.Right - (int)size.Width - 4;
			rect.Y = ClientRectangle.Top + 1;
			if (rect.X > 0 && rect.Y > 0)
			{
				rect.Width = (int)size.Width;
				rect.Height = (int)size.Height;
				g.DrawString(_copyright, font, new SolidBrush(System.Drawing.Color.Green), rect.X, rect.Y);
			}

			// Closing g finishes the recording, and Invalidate makes Paint show it.
			g.Dispose();
			g = null;
			this.Invalidate();
		}
		#endregion

		#region フォーマット
		// 桁数が大きい場合、座標情報が TipInfo に表示されるまでかなり時間が掛かるケースがある
		// そのため桁数は制限しておく
		private string SetFormatXY(double ratio)
		{
			// The ratio is pixels per data unit, and one decimal is added per power of ten.
			// Example: ratio 25 fails the test at 10, becomes "0.00" and passes at 100; one pixel
			// is then 0.04 units. A ratio of 1 or less shows whole numbers, up to ten decimals are
			// possible, and above 10^10 the empty format gives the general format.
			if (ratio <= 1)
				return "#0";
			double digit = 10;
			string fmt = "0.0";
			for (int i = 0; i < 10; i++)
			{
				if (ratio <= digit)
					return fmt;
				fmt += "0";
				digit *= 10;
			}
			return "";
		}

		/// <summary>
		/// フォントサイズからピクセルサイズへ変換
		/// </summary>
		/// <param name="emSize"></param>
		/// <returns></returns>
		public static int Fontheight96dpi(int emSize)
		{
			// Scales points by 96/72 with integer division and adds one. For example, 9 pt gives
			// (864+72)/72 = 13 and 10 pt gives 14.
			return (96 * emSize + 72) / 72;
		}

		/// <summary>
		/// X値->デバイス座標変換
		/// </summary>
		/// <param name="x"></param>
		/// <returns></returns>
		private float WorldX(double x)
		{
			// Pixels from the chart's left edge, before any matrix offset. With minX 0 and ratio
			// 2, x 30 becomes 60.
			return (float)((x - minX) * x_ratio);
		}

		/// <summary>
		/// Y値->デバイス座標変換
		/// </summary>
		/// <param name="y"></param>
		/// <returns></returns>
		private float WorldY(double y)
		{
			// Pixels counted up from the chart's bottom edge; matrix_base turns them into a client
			// row.
			return (float)((y - minY) * y_ratio);
		}
		/// <summary>
		/// Y値->デバイス座標変換 with 系統反転
		/// </summary>
		/// <param name="y"></param>
		/// <returns></returns>
		private float WorldYImage(double y)
		{
			// Already flipped: pixels down from the chart's top edge, for use with matrix_image.
			// Data maxY gives 0.
			return (float)(chart_height - (y - minY) * y_ratio);
		}

		/// <summary>
		/// X幅->デバイス座標幅変換
		/// </summary>
		/// <param name="x"></param>
		/// <returns></returns>
		private float WorldWidth(double x)
		{
			// Any result strictly between -1 and 1, including 0, becomes 1, so a size never drops
			// below one pixel. Example: 0.2 units at ratio 2 is 0.4 px and is drawn as 1 px.
			float v = (float)((x) * x_ratio);
			if ((v > -1) && (v < 1))
				return 1;
			return v;
		}

		/// <summary>
		/// Y幅->デバイス座標幅変
		/// </summary>
		/// <param name="y"></param>
		/// <returns></returns>
		private float WorldHeight(double y)
		{
			float v = (float)((y) * y_ratio);
			if ((v > -1) && (v < 1))
				return 1;
			return v;
		}

		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="point"></param>
		/// <returns></returns>
		private Point WorldPoint(PointF point)
		{
			// Truncates toward zero to whole pixels; the array overloads keep fractions.
			return new Point((int)WorldX(point.X), (int)WorldY(point.Y));
		}
		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="point"></param>
		/// <returns></returns>
		private Point WorldPointImage(PointF point)
		{
			return new Point((int)WorldX(point.X), (int)WorldYImage(point.Y));
		}
		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="point"></param>
		/// <returns></returns>
		private PointF[] WorldPoint(PointF[] point)
		{
			PointF[] dp = new PointF[point.Length];
			int i = 0;
			foreach (System.Drawing.PointF wp in point)
			{
				dp[i].X = WorldX(wp.X);
				dp[i].Y = WorldY(wp.Y);
				i++;
			}
			return dp;
		}
		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="point"></param>
		/// <returns></returns>
		private PointF[] WorldPointImage(PointF[] point)
		{
			PointF[] dp = new PointF[point.Length];
			int i = 0;
			foreach (System.Drawing.PointF wp in point)
			{
				dp[i].X = WorldX(wp.X);
				dp[i].Y = WorldYImage(wp.Y);
				i++;
			}
			return dp;
		}

		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="rc"></param>
		/// <returns></returns>
		private Rectangle WorldRectangle(ChartRect rc)
		{
			// Bottom becomes the GDI+ Y, and under matrix_base the height runs upward from it. All
			// four values are truncated.
			return new Rectangle((int)WorldX(rc.Left), (int)WorldY(rc.Bottom), (int)WorldWidth(rc.Size.Width), (int)WorldHeight(rc.Size.Height));
		}
		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="rc"></param>
		/// <returns></returns>
		private RectangleF WorldRectangleF(ChartRect rc)
		{
			return new RectangleF(WorldX(rc.Left), WorldY(rc.Bottom), WorldWidth(rc.Size.Width), WorldHeight(rc.Size.Height));
		}
		/// <summary>
		/// ワールド座標->デバイス座標変換
		/// </summary>
		/// <param name="rcs"></param>
		/// <returns></returns>
		private RectangleF[] WorldRectangleF(ChartRect[] rcs)
		{
			RectangleF[] rc = new RectangleF[rcs.Length];
			int i = 0;
			foreach (ChartRect wr in rcs)
			{
				rc[i].X = WorldX(wr.Left);
				rc[i].Y = WorldY(wr.Bottom);
				rc[i].Width = WorldWidth(wr.Size.Width);
				rc[i].Height = WorldHeight(wr.Size.Height);
				i++;
			}
			return rc;
		}
		private Rectangle WorldRectangleImage(double x, double y, double width, double height)
		{
			// (x, y) is the top-left as data values; width and height extend right and down on
			// screen.
			return new Rectangle((int)WorldX(x), (int)WorldYImage(y), (int)WorldWidth(width), (int)WorldHeight(height));
		}
		private Rectangle WorldRectangleImage(RectangleF rc)
		{
			return new Rectangle((int)WorldX(rc.X), (int)WorldYImage(rc.Y), (int)WorldWidth(rc.Width), (int)WorldHeight(rc.Height));
		}

		/// <summary>
		/// ピクセル距離をΔｚ　距離に変換
		/// </summary>
		/// <param name="page"></param>
		/// <returns></returns>
		private float DataWidth(float page)
		{
			// The inverse of the ratio scaling, without WorldWidth's one-pixel floor.
			return (float)(page / x_ratio);
		}

		/// <summary>
		/// ピクセル距離をΔｚ　距離に変換
		/// </summary>
		/// <param name="page"></param>
		/// <returns></returns>
		private float DataHeight(float page)
		{
			return (float)(page / y_ratio);
		}

		/// <summary>
		/// デバイス座標->X値
		/// </summary>
		/// <param name="x"></param>
		/// <returns></returns>
		private double DataX(float x)
		{
			// Turns a client pixel into a data value, undoing WorldX and the chart_x shift. With
			// chart_x 50, ratio 2 and minX 0, pixel 150 gives 50.
			return ((double)x - chart_x) / x_ratio + minX;

		}

		/// <summary>
		/// デバイス座標->Y値
		/// </summary>
		/// <param name="y"></param>
		/// <returns></returns>
		private double DataY(float y)
		{
			// Undoes matrix_base and WorldY. With chart_y 20, height 200, ratio 2 and minY 0, row
			// 120 gives -(120-220)/2 = 50, and row 220, the chart's bottom, gives 0.
			return -((double)y - chart_height - chart_y) / y_ratio + minY;
		}

		private RectangleF RectToDataFrame(RectangleF rect)
		{
			// X and Y become the data values at the rectangle's top-left pixel, so Y is the upper
			// data edge; the sizes become data lengths.
			return new RectangleF((float)DataX(rect.X), (float)DataY(rect.Y), DataWidth(rect.Width), DataHeight(rect.Height));
		}
		#endregion

		#region 共通
		/// <summary>
		/// 座標軸を書く
		/// </summary>
		/// <param name="pen">座標軸線の形式</param>
		/// <param name="x">原点を通るｙ軸のx座標</param>
		/// <param name="y">原点を通るｘ軸のy座標</param>
		/// <param name="pitchX">座標点（ ）の間隔</param>
		/// <param name="pitchY">座標点（ ）の間隔</param>
		/// <param name="markWidth">座標点（ ）の太さ</param>
		public void Axis(Pen pen, double x, double y, double pitchX, double pitchY, int markWidth)
		{
			// Both axis lines run across the whole data range through the point (x, y).
			g.Transform = matrix_base;
			g.DrawLine(pen, WorldX(x), WorldY(minY), WorldX(x), WorldY(maxY));
			g.DrawLine(pen, WorldX(minX), WorldY(y), WorldX(maxX), WorldY(y));
			if (markWidth <= pen.Width)
			{
				return;
			}
			// Ticks are drawn only when markWidth exceeds the pen width. They use a 1 px pen of
			// the same color and reach ceil(markWidth/2) pixels to each side of the axis.
			float h = (float)Math.Ceiling(markWidth / 2f);
			Pen pen2 = new Pen(pen.Color);
			pen2.Width = 1;
			// Ticks step outward from the origin in both directions while inside the range, so the
			// origin tick is drawn twice. Example: x 0, pitch 10, range -25..25 gives 0, 10, 20,
			// then 0, -10, -20. A pitch of 0 or less skips that axis's ticks.
			if (pitchX > 0)
			{
				double px = x;
				float py0 = WorldY(y) - h;
				float py1 = WorldY(y) + h;
				while (px < maxX)
				{
					g.DrawLine(pen2, WorldX(px), py0, WorldX(px), py1);
					px += pitchX;
				}
				px = x;
				while (px > minX)
				{
					g.DrawLine(pen2, WorldX(px), py0, WorldX(px), py1);
					px -= pitchX;
				}
			}
			if (pitchY > 0)
			{
				double py = y;
				float px0 = WorldX(x) - h;
				float px1 = WorldX(x) + h;
				while (py < maxY)
				{
					g.DrawLine(pen2, px0, WorldY(py), px1, WorldY(py));
					py += pitchY;
				}
				py = y;
				while (py > minY)
				{
					g.DrawLine(pen2, px0, WorldY(py), px1, WorldY(py));
					py -= pitchY;
				}
			}
		}
		/// <summary>
		/// 背景色で消去
		/// </summary>
		/// <param name="color"></param>
		public void Clear(Color color)
		{
			// Fills the whole recording surface, not just the chart area.
			g.Clear(color);
		}
		/// <summary>
		/// スクリーンと同じ形式を使用して、指定されたGraphics に、スクリーンの指定したイメージを転送
		/// </summary>
		/// <param name="source_x"></param>
		/// <param name="source_y"></param>
		/// <param name="destination_x"></param>
		/// <param name="destination_y"></param>
		/// <param name="width"></param>
		/// <param name="heignt"></param>
		public void CopyFromScreen(int source_x, int source_y, int destination_x, int destination_y, int width, int heignt)
		{
			// Screen and destination values pass through unchanged as pixels, with no data
			// conversion.
			g.CopyFromScreen(source_x, source_y, destination_x, destination_y, new Size(width, heignt));
		}
		public void CopyFromScreen(int source_x, int source_y, int destination_x, int destination_y, int width, int heignt, CopyPixelOperation copyPixelOperation)
		{
			g.CopyFromScreen(source_x, source_y, destination_x, destination_y, new Size(width, heignt), copyPixelOperation);
		}
		public void CopyFromScreen(int source_x, int source_y, int destination_x, int destination_y, Size size)
		{
			g.CopyFromScreen(source_x, source_y, destination_x, destination_y, size);
		}
		public void CopyFromScreen(int source_x, int source_y, int destination_x, int destination_y, Size size, CopyPixelOperation copyPixelOperation)
		{
			g.CopyFromScreen(source_x, source_y, destination_x, destination_y, size, copyPixelOperation);
		}
		public void CopyFromScreen(Point source, Point destination, Size size)
		{
			g.CopyFromScreen(source, destination, size);
		}
		public void CopyFromScreen(Point source, Point destination, Size size, CopyPixelOperation copyPixelOperation)
		{
			g.CopyFromScreen(source, destination, size, copyPixelOperation);
		}
		#endregion

		#region Property
		public double DpiX
		{
			// Reads the open Graphics, so it is valid only during a session.
			get { return g.DpiX; }
		}
		public double DpiY
		{
			get { return g.DpiY; }
		}

		public double RatioX
		{
			// Pixels per data unit, as set by the last BeginDrawing.
			get { return this.x_ratio; }
		}
		public double RatioY
		{
			get { return this.y_ratio; }
		}

		/// <summary>
		/// These rendering settings act only on the current g, so every new session starts with the
		/// defaults again.
		/// </summary>
		public System.Drawing.Drawing2D.CompositingMode CompositingMode
		{
			get { return g.CompositingMode; }
			set { g.CompositingMode = value; }
		}
		public System.Drawing.Drawing2D.CompositingQuality CompositingQuality
		{
			get { return g.CompositingQuality; }
			set { g.CompositingQuality = value; }
		}
		public System.Drawing.Drawing2D.PixelOffsetMode PixelOffsetMode
		{
			get { return g.PixelOffsetMode; }
			set { g.PixelOffsetMode = value; }
		}
		public System.Drawing.Drawing2D.SmoothingMode SmoothingMode
		{
			get { return g.SmoothingMode; }
			set { g.SmoothingMode = value; }
		}
		public System.Drawing.Drawing2D.InterpolationMode InterpolationMode
		{
			get { return g.InterpolationMode; }
			set { g.InterpolationMode = value; }
		}
		public Point RenderingOrigin
		{
			get { return g.RenderingOrigin; }
			set { g.RenderingOrigin = value; }
		}

		public int TextContrast
		{
			get { return g.TextContrast; }
			set { g.TextContrast = value; }
		}
		public System.Drawing.Text.TextRenderingHint TextRenderingHint
		{
			get { return g.TextRenderingHint; }
			set { g.TextRenderingHint = value; }
		}
		public Region Clip
		{
			// Read and set in g's own coordinates, with no data conversion.
			get { return g.Clip; }
			set { g.Clip = value; }
		}
		public bool IsClipEmpty
		{
			get { return g.IsClipEmpty; }
		}
		public bool IsVisibleClipEmpty
		{
			get { return g.IsVisibleClipEmpty; }
		}

		public RectangleF ClipBounds
		{
			// Converted through RectToDataFrame, so the result is in data values.
			get { return RectToDataFrame(g.ClipBounds); }
		}

		public RectangleF VisibleClipBounds
		{
			get { return RectToDataFrame(g.VisibleClipBounds); }
		}

		public RectangleF DataClientRect
		{
			// The data extent of the whole control, margins included. With chart_x 50, chart_y 20,
			// height 200, both ratios 2 and both minima 0: X is -25, Y is 110 (the top edge) and
			// the width is Width/2.
			get
			{
				RectangleF rect = new RectangleF(0, 0, this.Width, this.Height);
				return RectToDataFrame(rect);
			}
		}
		#endregion

		#region Bar

		public void DrawBar(Pen pen, BarOrigin origin, double location, double length, double width)
		{
			// The outline goes through DrawRectangle's ChartRect overload, so its edges snap to
			// whole pixels.
			ChartRect rc = BarRectangle(origin, location, length, width);
			DrawRectangle(pen, rc);
		}
		public void DrawBar(Pen pen, BarOrigin origin, double[] location, double[] length, double width)
		{
			// Draws up to the shorter array's length, with the same width for every bar.
			int n = Math.Min(location.Length, length.Length);
			for (int i = 0; i < n; i++)
			{
				ChartRect rc = BarRectangle(origin, location[i], length[i], width);
				DrawRectangle(pen, rc);
			}
		}
		public void DrawBar(Brush brush, BarOrigin origin, double location, double length, double width)
		{
			ChartRect rc = BarRectangle(origin, location, length, width);
			FillRectangle(brush, rc);
		}
		public void DrawBar(Brush brush, BarOrigin origin, double[] location, double[] length, double width)
		{
			int n = Math.Min(location.Length, length.Length);
			for (int i = 0; i < n; i++)
			{
				ChartRect rc = BarRectangle(origin, location[i], length[i], width);
				FillRectangle(brush, rc);
			}
		}

		private ChartRect BarRectangle(BarOrigin origin, double location, double length, double width)
		{
			// Builds the bar in data values, with location as the bar's centre across its width.
			// Bottom and Left bars start at 0, not at minY or minX; Top and Right bars end at maxY
			// or maxX. Example: Bottom, location 5, width 2, length 30 gives (4, 0, 2, 30). Any
			// other origin returns the default-constructed ChartRect.
			ChartRect rc = new ChartRect();
			switch (origin)
			{
				case BarOrigin.Bottom:
					rc = new ChartRect((float)(location - width / 2), 0, (float)width, (float)length);
					break;
				case BarOrigin.Left:
					rc = new ChartRect(0, (float)(location - width / 2), (float)length, (float)width);
					break;
				case BarOrigin.Top:
					rc = new ChartRect((float)(location - width / 2), (float)(maxY - length), (float)width, (float)length);
					break;
				case BarOrigin.Right:
					rc = new ChartRect((float)(maxX - length), (float)(location - width / 2), (float)length, (float)width);
					break;
			}
			return rc;
		}
		public void VerticalBar(double x, double y0, double y1, double width,
					Pen pen, Brush brush)
		{
			// The height is y1 - y0 + 1, so both ends count: y0 2 and y1 5 give 4. The fill comes
			// first so the outline sits on top, and either pen or brush may be null to skip that
			// step.
			ChartRect rc = new ChartRect(x - width / 2, y0, width, y1 - y0 + 1);
			if (brush != null)
				FillRectangle(brush, rc);
			if (pen != null)
				DrawRectangle(pen, rc);
		}
		public void HorizontalBar(double y, double x0, double x1, double height,
					Pen pen, Brush brush)
		{
			// The width is x1 - x0 + 1 and the bar is centred on y by its height. The fill comes
			// first, then the outline, and each step is skipped when its argument is null.
			ChartRect rc = new ChartRect(x0, y - height / 2, x1 - x0 + 1, height);
			if (brush != null)
				FillRectangle(brush, rc);
			if (pen != null)
				DrawRectangle(pen, rc);
		}
		#endregion
	}
}
