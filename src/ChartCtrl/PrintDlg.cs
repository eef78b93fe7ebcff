/*
 * Form that previews where a metafile will land on the chosen printer's paper and lets the user
 * drag it to move or resize it inside the printable area. It edits the passed PrintDocument's
 * printer, paper size and orientation in place. Load fills the combos, reads the metafile header,
 * lays out the preview and only then sets loaded, so the change handlers redraw only after setup.
 * ReDraw keeps three rectangles in pictureBox pixels and two scale factors. The mouse handlers and
 * Draw share this state. After the print menu closes the dialog, the caller reads
 * PrintImageRectangle.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace ChartCtrl
{
	public partial class PrintDlg : Form
	{
		private class PrinterCombo
		{
			public readonly PrinterSettings printerSettings;
			public PrinterCombo(PrinterSettings printerSettings)
			{
				this.printerSettings = printerSettings;
			}

			public override string ToString()
			{
				return printerSettings.PrinterName;
			}
		}

		/// <summary>
		/// Wraps a PaperSize so the combo shows, and sorts by, its PaperName; the selection handler
		/// casts the item back to reach the PaperSize.
		/// </summary>
		private class PaperSizeCombo
		{
			public readonly PaperSize paperSize;
			public PaperSizeCombo(PaperSize paperSize)
			{
				this.paperSize = paperSize;
			}

			public override string ToString()
			{
				return paperSize.PaperName;
			}
		}

		/// <summary>
		/// The paper outline, the printable area and the image placement, all in pictureBox client
		/// pixels.
		/// </summary>
		private Rectangle paper_rect = new Rectangle();
		private Rectangle printable_rect = new Rectangle();
		private Rectangle image_rect = new Rectangle();
		/// <summary>
		/// Serves both as the half-width of the band around an edge that counts as grabbing it and
		/// as the smallest width or height a resize leaves.
		/// </summary>
		private const int MINIMAL_WIDTH = 5;

		public PrintDlg(Metafile metafile, PrintDocument printDocument)
		{
			ChartMetafile = metafile;
			this.printDocument = printDocument;
			InitializeComponent();
		}

		/// <summary>
		/// With OriginAtMargins false, the page origin is the printable area's corner, which
		/// matches PrintImageRectangle measuring from printable_rect. Setting DialogResult closes
		/// the modal dialog.
		/// </summary>
		private void PrintToolStripMenuItem_Click(object sender, EventArgs e)
		{
			// 余白は自分で管理する
			printDocument.OriginAtMargins = false;
			printDocument.DefaultPageSettings.Margins.Left
			 = printDocument.DefaultPageSettings.Margins.Top
			 = printDocument.DefaultPageSettings.Margins.Right
			 = printDocument.DefaultPageSettings.Margins.Bottom
			 = 0;

			DialogResult = DialogResult.OK;
		}

		/// <summary>
		/// dpix and dpiy are preview pixels per inch, so pixels / dpi * 100 gives hundredths of an
		/// inch. For example, an offset of 25 px at dpix 50 becomes 50.
		/// </summary>
		public Rectangle PrintImageRectangle
		{
			get
			{
				// 印刷可能エリアを基準とした座標系で計算して返す
				return new Rectangle
				{
					X = (int)((image_rect.X - printable_rect.X) / dpix * 100),
					Y = (int)((image_rect.Y - printable_rect.Y) / dpiy * 100),
					Width = (int)((image_rect.Width / dpix * 100)),
					Height = (int)(image_rect.Height / dpiy * 100)
				};
			}
		}


		private void PrintDlg_Load(object sender, EventArgs e)
		{
			// Selecting the document's printer raises SelectedIndexChanged, which sets the colour
			// checkbox; ReDraw is skipped there because loaded is still false.
			foreach (string s in PrinterSettings.InstalledPrinters)
			{
				comboBox_printer.Items.Add(s);
			}
			comboBox_printer.SelectedItem = printDocument.PrinterSettings.PrinterName;
			// PaperSizeコンボ作成
			foreach (PaperSize paperSize in printDocument.PrinterSettings.PaperSizes)
			{
				PaperSizeCombo s = new PaperSizeCombo(paperSize);
				comboBox_PaperSize.Items.Add(s);
			}
			// Sorting happens after filling, so items are ordered by PaperName. The default is
			// then found by name; if no name matches, nothing is selected.
			comboBox_PaperSize.Sorted = true;
			// デフォルト用紙サイズコンボで合致する用紙を選択する
			foreach (PaperSizeCombo c in comboBox_PaperSize.Items)
			{
				if (c.paperSize.PaperName == printDocument.DefaultPageSettings.PaperSize.PaperName)
				{
					comboBox_PaperSize.SelectedItem = c;
					break;
				}
			}
			// DefaultPageSettings.Landscapeで作成する
			radioButton_LayoutHorizontal.Checked = printDocument.DefaultPageSettings.Landscape;
			// The two buttons share groupBox2, so checking one unchecks the other.
			radioButton_LayoutVertical.Checked = !printDocument.DefaultPageSettings.Landscape;

			radioButton_move.Checked = true;

			// InitImageRectangle needs this header, so it must be read before the first ReDraw.
			metafileHeader = ChartMetafile.GetMetafileHeader();

			ReDraw();
			loaded = true;
		}

		/// <summary>
		/// The items are the plain printer-name strings added in Load, so the selection casts back
		/// to string.
		/// </summary>
		private void comboBox_printer_SelectedIndexChanged(object sender, EventArgs e)
		{
			// プリンタコンボで選択されたプリンタ名を取ってくる
			ComboBox c = (ComboBox)sender;
			string s = (string)c.SelectedItem;
			printDocument.PrinterSettings.PrinterName = s;

			// カラーの対応状況
			if (printDocument.PrinterSettings.SupportsColor)
			{
				checkBox_colorPrint.Enabled = true;
				checkBox_colorPrint.Checked = true;
			}
			else
			{
				checkBox_colorPrint.Enabled = false;
				checkBox_colorPrint.Checked = false;
			}

			// プリンター選択に応じて変わるDPIとかPrintableAreaで再描画
			if (loaded)
				ReDraw();
		}

		private void comboBox_PaperSize_SelectedIndexChanged(object sender, EventArgs e)
		{
			ComboBox c = (ComboBox)sender;
			PaperSizeCombo paperSize = (PaperSizeCombo)c.SelectedItem;

			printDocument.DefaultPageSettings.PaperSize = paperSize.paperSize;
			// DefaultPageSettingsの用紙サイズに応じて変わるDPIとかPrintableAreaで再描画
			if (loaded)
				ReDraw();
		}

		/// <summary>
		/// Only the vertical button has this handler, but it fires whenever either button is
		/// checked, because their states flip together.
		/// </summary>
		private void radioButton_LayoutVertical_CheckedChanged(object sender, EventArgs e)
		{
			printDocument.DefaultPageSettings.Landscape = radioButton_LayoutHorizontal.Checked;
			// DefaultPageSettingsの向きに応じて変わるDPIとかPrintableAreaで再描画
			if (loaded)
				ReDraw();
		}

		/// <summary>
		/// Fits the paper's aspect ratio into the pictureBox. For example, A4 portrait is 827x1169
		/// hundredths in a 242x227 box: the ratio 0.707 is below 1.066, so the height fills to 227
		/// and the width is 160. After the inset, the paper is 156x223, giving dpiy = 22300/1169 ≈
		/// 19.08 and dpix = 15600/827 ≈ 18.86.
		/// </summary>
		private void ReDraw()
		{
			// PaperSize Width and Height are in hundredths of an inch.
			double current_paper_width = 0;
			double current_paper_height = 0;
			// PaperSize gives portrait dimensions, so landscape swaps them.
			if (printDocument.DefaultPageSettings.Landscape)
			{
				// 横方向
				current_paper_width = printDocument.DefaultPageSettings.PaperSize.Height;
				current_paper_height = printDocument.DefaultPageSettings.PaperSize.Width;
			}
			else
			{
				// 縦方向
				current_paper_width = printDocument.DefaultPageSettings.PaperSize.Width;
				current_paper_height = printDocument.DefaultPageSettings.PaperSize.Height;
			}

			double paper_ratio = current_paper_width / current_paper_height;
			double box_ratio = (double)pictureBox1.ClientSize.Width / pictureBox1.ClientSize.Height;

			if (paper_ratio < box_ratio)
			{
				// 縦を基準に書くサイズを決める→縦で外周2画素分引くのはパス
				paper_rect.Height = pictureBox1.ClientSize.Height;
				paper_rect.Width = (int)(paper_rect.Height * paper_ratio);
			}
			else
			{
				// 横:横を基準に書くサイズを決める→横で外周2画素分引くのはパス
				paper_rect.Width = pictureBox1.ClientSize.Width;
				paper_rect.Height = (int)(paper_rect.Width / paper_ratio);
			}

			// 外周2画素分引く
			paper_rect.X = 2;
			paper_rect.Y = 2;
			paper_rect.Width -= 4;
			paper_rect.Height -= 4;

			// pictureBox中での用紙サイズに相当するDPIを計算
			// 用紙サイズ(mm)を用紙サイズ(pixel)で割って25.4をかける
			dpiy = (paper_rect.Height * 100) / current_paper_height;
			dpix = (paper_rect.Width * 100) / current_paper_width;


			// In landscape, PrintableArea is read as portrait: its Left and Width land on the
			// preview's Y and Height, and its Top and Height land on X and Width.
			if (printDocument.DefaultPageSettings.Landscape)
			{
				// 横方向ならPrintableAreaをソースと出力で入れ替えて
				printable_rect.Y = paper_rect.Y + ToPixel(printDocument.DefaultPageSettings.PrintableArea.Left, dpix);
				printable_rect.X = paper_rect.X + ToPixel(printDocument.DefaultPageSettings.PrintableArea.Top, dpiy);
				printable_rect.Height = ToPixel(printDocument.DefaultPageSettings.PrintableArea.Width, dpix);
				printable_rect.Width = ToPixel(printDocument.DefaultPageSettings.PrintableArea.Height, dpiy);
			}
			else
			{
				// 縦方向なら素直にあてはめ
				printable_rect.X = paper_rect.X + ToPixel(printDocument.DefaultPageSettings.PrintableArea.Left, dpix);
				printable_rect.Y = paper_rect.Y + ToPixel(printDocument.DefaultPageSettings.PrintableArea.Top, dpiy);
				printable_rect.Width = ToPixel(printDocument.DefaultPageSettings.PrintableArea.Width, dpix);
				printable_rect.Height = ToPixel(printDocument.DefaultPageSettings.PrintableArea.Height, dpiy);
			}

			// Refresh repaints at once, which runs Draw through the Paint handler.
			AdjustImageRectangle();	// 印刷するイメージの矩形を調整する

			Refresh();
		}

		/// <summary>
		/// Keeps image_rect inside printable_rect after a layout change. For example, with
		/// printable X=10 and Width=100 (Right 110) and an image at X=50 with Width 80, the width
		/// becomes 110-50-1 = 59.
		/// </summary>
		private void AdjustImageRectangle()
		{
			// Width is zero only before the first layout, so the initial size is built once and
			// later layouts keep the user's placement.
			if (image_rect.Width <= 0)
			{
				// イメージ矩形が空なら、メタファイルの大きさに応じた矩形が作られる
				// 複合までにはPrintableAreaからはみ出しているケースがありえる
				InitImageRectangle();
			}

			// Only the top-left corner is tested; if it is off the area, the image moves to the
			// printable corner with its size unchanged, and the next checks trim it.
			if (!OnThePrintableArea(image_rect.X, image_rect.Y))
			{
				// 矩形左上がPrintableAreaからはずれていたら、矩形位置をPrintableAreaの左上に寄せる
				image_rect.X = printable_rect.X;
				image_rect.Y = printable_rect.Y;
			}

			if (!OnThePrintableArea(image_rect.Right, image_rect.Y))
			{
				// 矩形右端がPrintableAreaからはずれていたら、矩形幅をPrintableAreaの右端に合わせる
				image_rect.Width = printable_rect.Right - image_rect.X - 1;
			}

			if (!OnThePrintableArea(image_rect.X, image_rect.Bottom))
			{
				// 矩形下端がPrintableAreaからはずれていたら、矩形高さをPrintableAreaの下端に合わせる
				image_rect.Height = printable_rect.Bottom - image_rect.Y - 1;
			}
		}
		/// <summary>
		/// Bounds divided by the header DPI gives inches, which are scaled to preview pixels. For
		/// example, 960 / 96 = 10 in, times 18.86 gives 188 px. The origin (0,0) lies outside the
		/// inset paper, so AdjustImageRectangle then moves the image to the printable corner.
		/// </summary>
		private void InitImageRectangle()
		{
			// イメージをpictureBoxに表示している解像度dpix,dpiyに応じて描画する大きさを計算
			image_rect.X = 0;
			image_rect.Y = 0;
			image_rect.Width = (int)((double)metafileHeader.Bounds.Width / metafileHeader.DpiX * dpix);
			image_rect.Height = (int)((double)metafileHeader.Bounds.Height / metafileHeader.DpiY * dpiy);
		}
		/// <summary>
		/// Draws the paper in black, the printable area in blue, and the image with a green frame.
		/// The status text converts pixels to mm; its margins are measured from the paper edges,
		/// not from the printable area.
		/// </summary>
		private void Draw(Graphics g)
		{
			g.Clear(pictureBox1.BackColor);
			g.DrawRectangle(Pens.Black, paper_rect);
			g.DrawRectangle(Pens.Blue, printable_rect);
			g.DrawImage(ChartMetafile, image_rect);
			g.DrawRectangle(Pens.Green, image_rect);
			toolStripStatusLabel1.Text
				= "画像(" + mm(image_rect.Width, dpix) + "x" + mm(image_rect.Height, dpiy) + "mm)"
				+ " 余白(mm) 左：" + mm(image_rect.X - paper_rect.X, dpix) + " 上：" + mm(image_rect.Y - paper_rect.Y, dpiy)
				+ " 右：" + mm(paper_rect.Right - image_rect.Right, dpix) + " 下：" + mm(paper_rect.Bottom - image_rect.Bottom, dpiy);
		}

		private void pictureBox1_Paint(object sender, PaintEventArgs e)
		{
			Draw(e.Graphics);
		}

		private void pictureBox1_Resize(object sender, EventArgs e)
		{
			ReDraw();
		}

		private void pictureBox1_MouseDown(object sender, MouseEventArgs e)
		{
			// The press point seeds recent_x and recent_y, from which MouseMove computes deltas.
			if (e.Button != MouseButtons.Left)
				return;

			recent_x = e.X;
			recent_y = e.Y;
			// Move mode needs a press inside the image, edges included. Resize mode needs a press
			// within the grab band of at least one edge.
			if (radioButton_move.Checked)
			{
				if (OnTheImage(e.X, e.Y))
				{
					drag = true;
					dragMode = DragMode.MOVE;
				}
			}
			else
			{
				grabSide = GetGrabSide(e.X, e.Y);
				if (grabSide != GrabSide.NON)
				{
					drag = true;
					dragMode = DragMode.RESIZE;
				}
			}
		}

		private void pictureBox1_MouseUp(object sender, MouseEventArgs e)
		{
			if (e.Button != MouseButtons.Left)
				return;

			drag = false;
		}

		private void pictureBox1_MouseMove(object sender, MouseEventArgs e)
		{

			if (e.Button != MouseButtons.Left)
				return;

			if (!drag)
				return;

			// The deltas are taken against the previous position before recent_x and recent_y are
			// updated; updating first would make every delta zero.
			if (dragMode == DragMode.MOVE)
			{
				MoveImage(e.X, e.Y);
			}
			else if (dragMode == DragMode.RESIZE)
			{
				ResizeImage(e.X, e.Y);
			}
			recent_x = e.X;
			recent_y = e.Y;
			Refresh();
		}

		/// <summary>
		/// One horizontal and one vertical side can combine; for example, a press near the top-left
		/// corner gives LEFT|TOP = 3.
		/// </summary>
		[FlagsAttribute]
		private enum GrabSide { NON = 0, LEFT = 1, TOP = 2, RIGHT = 4, BOTTOM = 8 };
		private enum DragMode { MOVE, RESIZE };

		// 指定した座標がイメージ矩形上の外径に対してどっち側にあるか？
		private GrabSide GetGrabSide(int x, int y)
		{
			// Left is tested before right and top before bottom, so on an image narrower than the
			// band, the left or top edge wins.
			GrabSide hori = GrabSide.NON;
			GrabSide vert = GrabSide.NON;
			if (IsGrasping(x, image_rect.X)) { hori = GrabSide.LEFT; }
			else if (IsGrasping(x, image_rect.Right)) { hori = GrabSide.RIGHT; }
			if (IsGrasping(y, image_rect.Y)) { vert = GrabSide.TOP; }
			else if (IsGrasping(y, image_rect.Bottom)) { vert = GrabSide.BOTTOM; }
			return hori | vert;
		}

		//
		// 座標がイメージ矩形線上にあるか判定する
		//
		private bool IsGrasping(int pos, int side)
		{
			// With MINIMAL_WIDTH 5, a side at 100 is grabbed for positions 96 through 104.
			if ((pos >= (side - MINIMAL_WIDTH + 1)) &&
			 (pos <= (side + MINIMAL_WIDTH - 1)))
			{
				return true;
			}
			return false;
		}

		/// <summary>
		/// Each axis shifts by the drag delta and is clamped only on the side it moves toward, so
		/// the size never changes.
		/// </summary>
		private void MoveImage(int x, int y)
		{
			int dx = x - recent_x;
			int dy = y - recent_y;
			image_rect.X += dx;
			if (dx > 0)
			{
				if (image_rect.Right > printable_rect.Right)
				{
					image_rect.X -= (image_rect.Right - printable_rect.Right);
				}
			}
			else if (dx < 0)
			{
				if (image_rect.X < printable_rect.X)
				{
					image_rect.X = printable_rect.X;
				}
			}
			image_rect.Y += dy;
			if (dy > 0)
			{
				if (image_rect.Bottom > printable_rect.Bottom)
				{
					image_rect.Y -= (image_rect.Bottom - printable_rect.Bottom);
				}
			}
			else if (dy < 0)
			{
				if (image_rect.Y < printable_rect.Y)
				{
					image_rect.Y = printable_rect.Y;
				}
			}
		}

		private void ResizeImage(int x, int y)
		{
			int dx = x - recent_x;
			int dy = y - recent_y;

			// Moving the left edge shifts X against Width, which keeps the right edge fixed. For
			// example, with X=50 and W=20 (right 70), dx=+30 gives X=80 and W=-10; the clamp sets
			// X=65 and W=5. A leftward drag stops at printable_rect.X.
			if ((grabSide & GrabSide.LEFT) == GrabSide.LEFT)
			{
				// X方向
				int recent_right = image_rect.Right;
				image_rect.X += dx;
				image_rect.Width -= dx;
				if (dx > 0)
				{
					if (image_rect.X > recent_right - MINIMAL_WIDTH)
					{
						image_rect.Width += image_rect.X - (recent_right - MINIMAL_WIDTH);
						image_rect.X = recent_right - MINIMAL_WIDTH;
					}
				}
				else if (dx < 0)
				{
					if (image_rect.X < printable_rect.X)
					{
						image_rect.Width += image_rect.X - printable_rect.X;
						image_rect.X = printable_rect.X;
					}
				}
			}
			else if ((grabSide & GrabSide.RIGHT) == GrabSide.RIGHT)
			{
				// X方向
				image_rect.Width += dx;
				// Growth is cut back at printable_rect.Right; shrinking stops at a width of
				// MINIMAL_WIDTH.
				if (dx > 0)
				{
					if (image_rect.Right > printable_rect.Right)
					{
						image_rect.Width -= image_rect.Right - printable_rect.Right;
					}

				}
				else if (dx < 0)
				{
					if (image_rect.Right < image_rect.Left + MINIMAL_WIDTH)
					{
						image_rect.Width -= image_rect.Right - (image_rect.Left + MINIMAL_WIDTH);
					}

				}
			}

			// The vertical edges mirror the horizontal logic and are handled on their own, so a
			// corner grab resizes both axes.
			if ((grabSide & GrabSide.TOP) == GrabSide.TOP)
			{
				// Y方向
				int recent_bottom = image_rect.Bottom;
				image_rect.Y += dy;
				image_rect.Height -= dy;
				if (dy > 0)
				{
					if (image_rect.Y > recent_bottom - MINIMAL_WIDTH)
					{
						image_rect.Height += image_rect.Y - (recent_bottom - MINIMAL_WIDTH);
						image_rect.Y = recent_bottom - MINIMAL_WIDTH;
					}
				}
				else if (dy < 0)
				{
					if (image_rect.Y < printable_rect.Top)
					{
						image_rect.Height += image_rect.Y - printable_rect.Top;
						image_rect.Y = printable_rect.Top;
					}
				}
			}
			else if ((grabSide & GrabSide.BOTTOM) == GrabSide.BOTTOM)
			{
				// Y方向
				image_rect.Height += dy;
				if (dy > 0)
				{
					if (image_rect.Bottom > printable_rect.Bottom)
					{
						image_rect.Height -= image_rect.Bottom - printable_rect.Bottom;
					}
				}
				else if (dy < 0)
				{
					if (image_rect.Bottom < image_rect.Top + MINIMAL_WIDTH)
					{
						image_rect.Height -= image_rect.Bottom - (image_rect.Top + MINIMAL_WIDTH);
					}
				}
			}
		}

		/// <summary>
		/// Hundredths of an inch times pixels per inch / 100, truncated. For example, 25 * 18.86 /
		/// 100 = 4.7 becomes 4.
		/// </summary>
		private int ToPixel(float f, double dpi)
		{
			return (int)(f * dpi / 100);
		}

		/// <summary>
		/// Right and Bottom count as inside, unlike Rectangle.Contains.
		/// </summary>
		private bool OnTheArea(Rectangle rect, int x, int y)
		{
			if (x < rect.Left) return false;
			if (x > rect.Right) return false;
			if (y < rect.Top) return false;
			if (y > rect.Bottom) return false;
			return true;
		}

		private bool OnThePrintableArea(int x, int y)
		{
			return OnTheArea(printable_rect, x, y);
		}

		private bool OnTheImage(int x, int y)
		{
			return OnTheArea(image_rect, x, y);
		}

		/// <summary>
		/// Pixels / ppi gives inches, and * 25.4 gives mm, rounded to whole mm. For example, 156 px
		/// at 18.86 is 210 mm.
		/// </summary>
		private string mm(int pixels, double dpi)
		{
			return (pixels / dpi * 25.4).ToString("#0");
		}
	}
}
