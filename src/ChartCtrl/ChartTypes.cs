/*
 * Provides drawing helpers for a chart control. PointMark turns a shape and size into offsets
 * once, then stamps the mark at any pixel position on a Graphics. ChartRect stores a rectangle
 * whose width or height may be negative, and recomputes its ordered edges and location whenever X,
 * Y, Width or Height is set. LocInfo maps a value to the text of the first band whose bound
 * exceeds it. The enums name bar origins, string alignments and surround line styles.
 */
using System;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;

namespace ChartCtrl
{
	public class PointMark
	{
		public enum Shape
		{
			DiagonalCross,
			Box,
			Triangle,
			InvertedTriangle,
			Circle,
			FillBox,
			FillTriangle,
			FillInvertedTriangle, 
			FillCircle
		}

		//--------
		// Field
		//--------

		private readonly Shape shape;
		/// <summary>
		/// Outline shapes draw with this two-pixel pen. Filled shapes use only the brush, which
		/// stays null for outline shapes.
		/// </summary>
		private readonly Pen pen;
		private readonly Brush brush;

		/// <summary>
		/// Only the box shapes use this. Draw overwrites its X and Y on every call, so only the
		/// Width and Height set by BuildMark persist between draws.
		/// </summary>
		private Rectangle rectangle;
		/// <summary>
		/// Offsets from the mark's centre, allocated only for triangle shapes. It stays null for
		/// every other shape, which never touch it.
		/// </summary>
		private Point[] triangle;
		/// <summary>
		/// Half the mark size, rounded down by integer division. Size 5 gives r = 2.
		/// </summary>
		private int r;

		//----------------
		// Constructors
		//----------------

		public PointMark (Shape shape, Color color, int size)
		{
			this.shape = shape;
			pen = new Pen (color, 2);

			switch (shape)
			{
				case Shape.FillBox:
				case Shape.FillTriangle:
				case Shape.FillInvertedTriangle:
				case Shape.FillCircle:
					brush = new SolidBrush (color);
					break;
			}

			switch (shape)
			{
				case Shape.Box:
				case Shape.FillBox:
					rectangle = new Rectangle();
					break;

				case Shape.Triangle:
				case Shape.InvertedTriangle:
				case Shape.FillTriangle:
				case Shape.FillInvertedTriangle:
					triangle = new Point[4];
					break;
			}

			// BuildMark must run after the triangle array exists, because it writes into it.
			BuildMark (size);
		}

		/// <summary>
		/// Defaults the mark to size 5, so r = 2.
		/// </summary>
		public PointMark (Shape shape, Color color) : this (shape, color, 5)
		{
		}

		//---------------
		// Client Area
		//---------------

		public void BuildMark (int size)
		{
			// Circles and crosses use only r. With size 5, a box is 5 by 5 pixels while a circle
			// is 4 by 4.
			r = size / 2;

			switch (shape)
			{
				case Shape.Box:
				case Shape.FillBox:
					rectangle.Width = size;
					rectangle.Height = size;
					break;

				case Shape.Triangle:
				case Shape.FillTriangle:
					// The fourth point repeats the first so DrawLines closes the outline.
					// FillPolygon accepts the duplicate as well.
					triangle[0].X = triangle[3].X = 0;
					triangle[0].Y = triangle[3].Y = r;

					// With r = 2, the offsets are (0,2), (2,-2), (-2,-2), (0,2): the apex sits at
					// +r in y and the base at -r.
					triangle[1].X = r;
					triangle[1].Y = -r;

					triangle[2].X = -r;
					triangle[2].Y = -r;
					break;

				case Shape.InvertedTriangle:
				case Shape.FillInvertedTriangle:
					triangle[0].X = triangle[3].X = 0;
					triangle[0].Y = triangle[3].Y = -r;

					triangle[1].X = r;
					triangle[1].Y = r;

					triangle[2].X = -r;
					triangle[2].Y = r;
					break;
			}
		}

		public void Draw (Graphics g, int x, int y)
		{
			switch (shape)
			{
				case Shape.DiagonalCross:
					g.DrawLine (pen, x-r, y-r, x+r, y+r);
					g.DrawLine (pen, x-r, y+r, x+r, y-r);
					break;

				case Shape.Circle:
					g.DrawEllipse (pen, x-r, y-r, 2*r, 2*r);
					break;

				case Shape.FillCircle:
					g.FillEllipse (brush, x-r, y-r, 2*r, 2*r);
					break;

				case Shape.Box:
					// The box's top-left corner is placed at the centre minus r. With size 5, the
					// box spans x-2 to x+3.
					rectangle.X = x - r;
					rectangle.Y = y - r;
					g.DrawRectangle (pen, rectangle);
					break;

				case Shape.FillBox:
					rectangle.X = x - r;
					rectangle.Y = y - r;
					g.FillRectangle (brush, rectangle);
					break;

				case Shape.Triangle:
				case Shape.InvertedTriangle:
					g.DrawLines (pen, TrianglePoint (x,y));
					break;

				case Shape.FillTriangle:
				case Shape.FillInvertedTriangle:
					g.FillPolygon (brush, TrianglePoint (x,y));
					break;
			}
		}

		/// <summary>
		/// Builds a fresh array of the stored offsets shifted by (x, y), so the offsets themselves
		/// stay unchanged for later draws.
		/// </summary>
		private Point[] TrianglePoint (int x, int y)
		{
			Point[] array = new Point[triangle.Length];

			int i=0;
			foreach (Point p in triangle)
			{
				array[i].X = p.X + x;
				array[i].Y = p.Y + y;
				i++;
			}

			return array;			
		}
	}

//===========================
// ChartRect (struct Class)
//===========================

	public class ChartRect
	{
		/// <summary>
		/// width may be negative, so x can be either the left or the right edge. SetLocationX sorts
		/// this out.
		/// </summary>
		private double x;			// pixel:Left-->Right  	value:Min-->Max
		private double y;			// pixel:Top-->Bottom	value:Max-->Min
		private double width;
		private double height;

		private double left;		// x < right
		private double right;
		private double top;			// y < bottom
		private double bottom;

		private SizeF size;
		private PointF location;

		public ChartRect (double X, double Y, double Width, double Height)
		{
			x = X;
			y = Y;
			width = Width;
			height = Height;

			size = new SizeF();
			// Size always holds magnitudes, whatever the sign of width or height.
			size.Width = (float)Math.Abs(width);
			size.Height = (float)Math.Abs(height);

			SetLocationX();
			SetLocationY();
		}

		public ChartRect () : this (0, 0, 0, 0)
		{
		}

		public ChartRect (Rectangle rect) : this (rect.X, rect.Y, rect.Width, rect.Height)
		{
		}

		public ChartRect (RectangleF rect) : this (rect.X, rect.Y, rect.Width, rect.Height)
		{
		}

		//--------
		// Get
		//--------
		public double Left
		{
			get {return left;}
		}

		public double Right
		{
			get {return right;}
		}

		public double Top
		{
			get {return top;}
		}

		public double Bottom
		{
			get {return bottom;}
		}

		public SizeF Size
		{
			get {return size;}
		}

		public PointF Location
		{
			get {return location;}
		}

		//--------
		// Set
		//--------
		public double X
		{
			get {return x;}
			set
			{
				x = value;
				SetLocationX();
			}
		}

		public double Y
		{
			get {return y;}
			set
			{
				y = value;
				SetLocationY();
			}
		}

		public double Width
		{
			get {return width;}
			set
			{
				width = value;
				size.Width = (float)Math.Abs(width);
				SetLocationX();
			}
		}

		public double Height
		{
			get {return height;}
			set
			{
				height = value;
				size.Height = (float)Math.Abs(height);
				SetLocationY();
			}
		}

		/// <summary>
		/// Orders the two horizontal edges and puts Location at the smaller one. For x = 10 and
		/// width = -4: left = 6, right = 10, Location.X = 6.
		/// </summary>
		private void SetLocationX ()
		{
			double x2 = x + width;

			if (x > x2)
			{
				location.X = (float)x2;
				left = x2;
				right = x;
			}
			else
			{
				location.X = (float)x;
				left = x;
				right = x2;
			}
		}

		/// <summary>
		/// Unlike the X axis, top takes the larger value and Location.Y follows it, because values
		/// run Max to Min down the screen. For y = 10 and height = 5: top = 15, bottom = 10,
		/// Location.Y = 15.
		/// </summary>
		private void SetLocationY ()
		{
			double y2 = y + height;

			if (y > y2)
			{
				location.Y = (float)y;
				top = y;
				bottom = y2;
			}
			else
			{
				location.Y = (float)y2;
				top = y2;
				bottom = y;
			}
		}
	}

//=====================================
// LocInfo ( Low Medium High Value )
//=====================================

	public class LocInfo
	{
		public readonly double max;
		public readonly string text;

		public LocInfo (double max, string text)
		{
			this.max = max;
			this.text = text;
		}

		/// <summary>
		/// Returns the text of the first entry whose max exceeds value, so array order decides the
		/// result. With maxes 10 "Low" and 20 "Medium", a value of 10 gives "Medium". An empty
		/// array gives null, and a null array throws when foreach enumerates it.
		/// </summary>
		public static string GetText (LocInfo[] locInfos, double value)
		{
			foreach (LocInfo info in locInfos)
				if (value < info.max)
					return info.text;

			return null;			// value >= last max(double value)
		}
	}

//=======================================
// Enum
//=======================================

	public enum BarOrigin

	{Bottom, Left, Top, Right}

	public enum AlignString
	{
				// --- string align ---
//		 Left   Center   Right
//		+----+  +----+  +----+ Top
//		+----+  +----+  +----+ 
//		+----+  +----+  +----+ Center
//		+----+  +----+  +----+
//		+----+  +----+  +----+ Bottom

		LeftTop, LeftCenter, LeftBottom,
		RightTop, RightCenter, RightBottom,
		CenterTop, CenterBottom, Center,
	}

	public enum SurroundLine {None, Box, UpperLine, UnderLine, Hook}
}
