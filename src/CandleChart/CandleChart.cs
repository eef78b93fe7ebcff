/*
 * Draws a daily candlestick price chart above a volume bar chart, each on its own ChartCtrl
 * surface, which ResizeChart sizes whenever the control loads or resizes. DrawChart takes
 * KabukaData rows whose index 0 is plotted at the right (x = days), with older rows stepping left
 * by one unit and x = 0 left for price labels. DrawCandle must run before DrawVolume because it
 * sets PriceWidth, the left margin both surfaces share so their bars line up. Pens, brushes,
 * colours and emSize are read at each draw, so changes show on the next DrawChart call.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using ChartCtrl;

namespace CandleChart {
    [ToolboxBitmap(typeof(CandleChart), "CandleChart1.bmp")]
    [TypeConverter(typeof(CandleChartConverter))]
    public partial class CandleChart : UserControl {
        /// <summary>
        /// Left margin in pixels for price labels; zero until the first DrawCandle, which
        /// recomputes it from the highest price text, and DrawVolume reuses it unchanged.
        /// </summary>
        private int PriceWidth;

        public CandleChart() {
            InitializeComponent();
        }

        #region Form events
        private void CandleChart_Load(object sender, EventArgs e) {
            ResizeChart();
        }
        
        private void CandleChart_Resize(object sender, EventArgs e) {
            ResizeChart();
        }
        #endregion

        #region プロパティ
        /// <summary>
        /// ボリュームチャートの最大高さ [View Desinger Setting]
        /// </summary>
        public int VolumeMaxHeight {
            get {
                return volumeMaxHeight;
            }
            set {
                volumeMaxHeight = value;
            }
        }
        /// <summary>
        /// Read only by ResizeChart, so a new value takes effect at the next load or resize.
        /// </summary>
        private int volumeMaxHeight = 120;

        /// <summary>
        /// 相場情報名フォントサイズ [View Desinger Setting]
        /// </summary>
        public int Font_emSize {
            get {
                return emSize;
            }
            set {
                emSize = value;
            }
        }
        /// <summary>
        /// Point size used for every label and also for the character measurement that sizes
        /// PriceWidth and the date strip.
        /// </summary>
        private int emSize = 8;

        /// <summary>
        /// ローソクチャートのバック色 [View Desinger Setting]
        /// </summary>
        public Color CandleBackColor {
            get {
                return ccCandle.BackColor;
            }

            set {
                ccCandle.BackColor = value;
            }
        }

        /// <summary>
        /// ボリュームチャートのバック色 [View Desinger Setting]
        /// </summary>
        public Color VolumeBackColor {
            get {
                return ccVolume.BackColor;
            }

            set {
                ccVolume.BackColor = value;
            }
        }

        /// <summary>
        /// ５日線 [View Desinger Setting]
        /// </summary>
        public CPen  PenAvg5 {
            get {
                return penAvg5;
            }
            set {
                penAvg5 = value;
            }
        }
        /// <summary>
        /// Each CPen owns its Pen, so editing Color, DashStyle or Width in the designer restyles
        /// the line without replacing the object.
        /// </summary>
        private CPen penAvg5 = new CPen(Color.Blue, DashStyle.Dot, 1);
        
        /// <summary>
        /// ２５日線 [View Desinger Setting]
        /// </summary>
        public CPen PenAvg25 {
            get {
                return penAvg25;
            }
            set {
                penAvg25 = value;
            }
        }
        private CPen penAvg25 = new CPen(Color.Red, DashStyle.Dot, 1);
        
        /// <summary>
        /// ７５日線 [View Desinger Setting]
        /// </summary>
        public CPen PenAvg75 {
            get {
                return penAvg75;
            }
            set {
                penAvg75 = value;
            }
        }
        private CPen penAvg75 = new CPen(Color.Green, DashStyle.Dot, 1);

        /// <summary>
        /// テキストカラー [View Desinger Setting]
        /// </summary>
        public Color TextColor {
            get {
                return textColor;
            }
            set {
                textColor = value;
            }
        }
        private Color textColor = Color.Black;

        /// <summary>
        /// 軸描画のペン
        /// </summary>
        [Browsable(false)]
        public Pen AxisPen {
            get {
                return axisPen;
            }
            set {
                axisPen = value;
            }
        }
        /// <summary>
        /// Defaults to the shared system Pens.Black; DrawCandle copies only its Color into a new
        /// dashed pen rather than changing this one.
        /// </summary>
        private Pen axisPen = Pens.Black;

        /// <summary>
        /// volume描画のブラシ
        /// </summary>
        [Browsable(false)]
        public Brush  VolumeBarBrush {
            get {
                return volumeBarBrush;
            }
            set {
                volumeBarBrush = value;
            }
        }
        private Brush volumeBarBrush = new SolidBrush(Color.Black);

        /// <summary>
        /// ローソク足外線のペン
        /// </summary>
        [Browsable(false)]
        public Pen CandleBarPen {
            get {
                return candleBarPen;
            }
            set {
                candleBarPen = value;
            }
        }
        private Pen candleBarPen = Pens.Black;

        /// <summary>
        /// ローソク足プラス描画のブラシ
        /// </summary>
        [Browsable(false)]
        public Brush PosiBarBrush {
            get {
                return posiBarBrush;
            }
            set {
                posiBarBrush = value;
            }
        }
        private Brush posiBarBrush = new SolidBrush(Color.White);

        /// <summary>
        /// ローソク足マイナス描画のブラシ
        /// </summary>
        [Browsable(false)]
        public Brush NegaBarBrush {
            get {
                return negaBarBrush;
            }
            set {
                negaBarBrush = value;
            }
        }
        private Brush negaBarBrush = new SolidBrush(Color.Black);
        #endregion

        #region Methods
        /// <summary>
        /// チャートの描画
        /// </summary>
        /// <param name="kds"></param>
        /// <param name="days"></param>
        /// <param name="interval"></param>
        public void DrawChart(KabukaData[] kds, int days, int interval) {
            // kds needs at least days rows, newest first, and interval must be positive for the
            // date-label loop to advance.
            DrawCandle(kds, days, interval);
            DrawVolume(kds, days);
        }

        /// <summary>
        /// ユーザコントロールのサイズ変更時の処理
        /// </summary>
        private void ResizeChart() {
            // Example: Height 320 gives volH 106, under the default cap of 120, so volume 106 and
            // candle 214; Height 600 gives 200, capped to 120, leaving the candle 480.
            int volH = this.Height / 3;

            // Volのサイズは、volMaxHeightを最大
            ccVolume.Height = (volH > volumeMaxHeight ? volumeMaxHeight : volH);

            // Candle商面のサイズ設定
            ccCandle.Height = this.Height - ccVolume.Height;
        }

        /// <summary>
        /// ローソク足の描画
        /// </summary>
        /// <param name="kds"></param>
        /// <param name="days"></param>
        /// <param name="day_interval"></param>
        private void DrawCandle(KabukaData[] kds, int days, int day_interval) {
            // 最高値と最安値の抽出
            int highs = int.MinValue;
            // The range covers the averages as well as each day's extremes, so the moving-average
            // lines stay inside the plotted area. A negative average marks one not available and
            // does not lower the range.
            int lows = int.MaxValue;
            for (int i = 0; i < days; i++) {
                if (highs < kds[i].takane) {
                    highs = kds[i].takane;
                }
                if (highs < kds[i].ave5) {
                    // Averages are truncated to int here, so an average of 1234.7 widens the range
                    // only to 1234.
                    highs = (int)kds[i].ave5;
                }
                if (highs < kds[i].ave25) {
                    highs = (int)kds[i].ave25;
                }
                if (highs < kds[i].ave75) {
                    highs = (int)kds[i].ave75;
                }
                if (lows > kds[i].yasune) {
                    lows = kds[i].yasune;
                }
                if (kds[i].ave5 >= 0 && lows > kds[i].ave5) {
                    lows = (int)kds[i].ave5;
                }
                if (kds[i].ave25 >= 0 && lows > kds[i].ave25) {
                    lows = (int)kds[i].ave25;
                }
                if (kds[i].ave75 >= 0 && lows > kds[i].ave75) {
                    lows = (int)kds[i].ave75;
                }
            }

            SizeF dpi = DPI();
            SizeF em = CharSize(dpi,emSize);
            // Reserves four and a half character heights below the plot for the rotated yy/MM/dd
            // date labels.
            int tmYPix = (int)(em.Height * 4.5f);
            string t = highs.ToString("#,##0");
            // Half a character width per character of the highest price text, plus one width; for
            // highs 12345 the text 12,345 has 6 characters, giving em.Width * 4.
            PriceWidth = (int)(em.Width * ((t.Length + 2f) / 2f));

            // 描画領域の割り当て
            Rectangle allocArea = new Rectangle(
                                    PriceWidth,                     // centerに描画するのでPricewidth足しとく
                                    0, 
                                    ccCandle.Width - PriceWidth, 
                                    ccCandle.Height - tmYPix);      // 日付表示領域を確保

            // The x range 0 to days + 1 places candles at 1..days with one unit of room on the
            // right and keeps x = 0 free for centred price labels; the top is raised by MaxAdjust.
            ccCandle.BeginDrawing(allocArea,
                0, days + 1,    //X軸左は0開始にしたいが、PriceWidth足す関係上+1する
                lows,MaxAdjust(lows,highs));

            // 座標軸描画
            ccCandle.Axis(axisPen, 0, lows, day_interval, 0, 3);

            // 時系列を描画
            double x = days;
            // Labels every day_interval-th row, starting from the newest at x = days, placed at y
            // = lows and rotated by -90 degrees.
            for (int i = 0; i < days; i+=day_interval) {
                ccCandle.DrawString(AlignString.RightCenter, TextColor, FontFamily.GenericSansSerif, emSize, FontStyle.Regular, 
                                            x, lows, kds[i].date, -90);
                x -= day_interval;
            }

            // A new pen carries the dotted 2-on, 3-off pattern, leaving axisPen, which may be a
            // shared system pen, untouched; it is disposed once the guide lines are drawn.
            Pen gp = new Pen(axisPen.Color);
            gp.DashPattern = new float[] {2.0f,3.0f};

            // 価格を描画
            ccCandle.DrawString(AlignString.Center,TextColor,FontFamily.GenericSansSerif,emSize,FontStyle.Bold,0,lows,lows.ToString("#,##0"));
            // The low gets only a label, while the high also gets a dotted line across the full
            // width.
            ccCandle.DrawString(AlignString.Center,TextColor,FontFamily.GenericSansSerif,emSize,FontStyle.Bold,0,highs,highs.ToString("#,##0"));
            ccCandle.DrawLine(gp,0,highs,days + 1,highs);

            // 価格補助線の描画
            int[] scales = PriceScales(lows,highs);
            foreach (int v in scales) {
                ccCandle.DrawString(AlignString.Center,TextColor,FontFamily.GenericSansSerif,emSize,FontStyle.Bold,0,v,v.ToString("#,##0"));
                ccCandle.DrawLine(gp, 0, v, days + 1, v);
            }
            gp.Dispose();

            x = days;
            // One candle per row, newest at x = days, stepping left to x = 1.
            for (int i=0; i<days; i++) {
                // ローソク足１本を描画
                Rousoku(x,kds[i]);
                // 次の足位置に
                x -= 1;
            }

            // ５日線
            List<PointF> ptlst = new List<PointF>();
            x = days;
            // Each average line stops at the first negative value, so only the newest unbroken run
            // of available averages is joined; older rows beyond that point are not drawn.
            for (int i = 0; i < days; i++) {
                if (kds[i].ave5 < 0) {
                    break;
                }
                ptlst.Add(new PointF((float)x, (float)kds[i].ave5));
                x -= 1;
            }
            if(ptlst.Count>0) {
                ccCandle.DrawLines(penAvg5.Pen, ptlst.ToArray());
            }

            // ２５日線
            ptlst.Clear();
            x = days;
            for (int i = 0; i < days; i++) {
                if (kds[i].ave25 < 0) {
                    break;
                }
                ptlst.Add(new PointF((float)x, (float)kds[i].ave25));
                x -= 1;
            }
            if(ptlst.Count>0) {
                ccCandle.DrawLines(penAvg25.Pen, ptlst.ToArray());
            }

            // ７５日線
            ptlst.Clear();
            x = days;
            for (int i = 0; i < days; i++) {
                if (kds[i].ave75 < 0) {
                    break;
                }
                ptlst.Add(new PointF((float)x, (float)kds[i].ave75));
                x -= 1;
            }
            if (ptlst.Count > 0) {
                ccCandle.DrawLines(penAvg75.Pen, ptlst.ToArray());
            }

            ccCandle.EndDrawing();
        }

        /// <summary>
        /// Volumeの描画
        /// </summary>
        /// <param name="kds"></param>
        /// <param name="days"></param>
        private void DrawVolume(KabukaData[] kds, int days) {
            // 最大値を抽出
            int max = int.MinValue;
            for (int i = 0; i < days; i++) {
                if (max < kds[i].dekidaka) {
                    max = kds[i].dekidaka;
                }
            }

            // 描画領域の割り当て
            Rectangle allocArea = new Rectangle(
                                    PriceWidth,                     // centerに描画するのでPricewidth足しとく
                                    0, 
                                    ccVolume.Width - PriceWidth, 
                                    ccVolume.Height);

            // The volume scale starts at 0 and tops out at the largest volume, with the same x
            // range and margin as the candles so each bar sits under its candle.
            ccVolume.BeginDrawing(allocArea,
                0, days + 1, 0, max );

            // Vol
            double x = days;
            for (int i = 0; i < days; i++) {
                // Bars are 0.8 units wide and rise from the bottom edge; candle bodies use 0.6.
                ccVolume.DrawBar(VolumeBarBrush, BarOrigin.Bottom, x, kds[i].dekidaka, 0.8);
                x -= 1;
            }

            // Singleの場合、株単位。それより上では千株単位で値設定
            string sigStr = "株";
            // Only the label is rescaled, since the bars above already used raw volumes: a max of
            // 2,500,000 is labelled 2,500 with the 千株 unit, while exactly 1,000,000 stays in 株.
            if (max > 1000000) {
                max /= 1000;
                sigStr = "千株";
            }

            // This font exists only to measure the unit string's height and is disposed straight
            // away.
            Font sFont = new Font(FontFamily.GenericSansSerif, emSize);
            SizeF sSize = ccVolume.MeasereString(sigStr, sFont);
            sFont.Dispose();
            RectangleF r = ccVolume.DataClientRect;
            // Both labels are anchored at the data area's corner, with the unit string stacked one
            // measured text height above the maximum value.
            ccVolume.DrawString(AlignString.LeftBottom, TextColor, emSize, FontStyle.Bold, r.X, r.Y, max.ToString("#,##0"));
            ccVolume.DrawString(AlignString.LeftBottom,TextColor,emSize,FontStyle.Bold,r.X,r.Y - sSize.Height, sigStr);

            ccVolume.EndDrawing();
        }

        /// <summary>
        /// ローソク１表示
        /// </summary>
        /// <param name="x"></param>
        /// <param name="kd"></param>
        private void Rousoku(double x, KabukaData kd) {
            // 安値と高値を結ぶ
            ccCandle.DrawLine(Pens.Black, x, kd.yasune, x, kd.takane);

            // Only a strictly higher close picks posiBarBrush; a close equal to the open, such as
            // 100 and 100, falls to negaBarBrush.
            if (kd.owarine > kd.hatune) {
                // 終値が始値より高い(白抜き)
                ccCandle.VerticalBar(x, kd.hatune, kd.owarine, 0.6, candleBarPen, posiBarBrush );
            } else {
                // 終値が始値より低い(黒抜き)
                ccCandle.VerticalBar(x, kd.hatune, kd.owarine, 0.6,candleBarPen, negaBarBrush );
            }
        }

        /// <summary>
        /// 画面dpi取得
        /// </summary>
        /// <returns></returns>
        private SizeF DPI() {
            // The surface is opened over its client area with a placeholder 0..100 range only to
            // read DpiX and DpiY, then closed before the real drawing begins.
            ccCandle.BeginDrawing(ccCandle.ClientRectangle,0,100,0,100);
            SizeF dpi = new SizeF((float)ccCandle.DpiX,(float)ccCandle.DpiY);
            ccCandle.EndDrawing();
            return dpi;
        }

        /// <summary>
        /// 文字サイズ取得
        /// </summary>
        /// <param name="dpi"></param>
        /// <param name="emSize"></param>
        /// <returns></returns>
        private SizeF CharSize(SizeF dpi, int emSize) {
            // Converts points (1/72 inch) to pixels and adds one; emSize 8 at 96 dpi gives (768 +
            // 72) / 72 = 11.67.
            return new SizeF(((emSize*dpi.Width) + 72f)/72f,((emSize*dpi.Height) + 72f)/72f);
        }

        /// <summary>
        /// 最大値を描画下端調整
        /// 最大値を描画上端に持ってくると形が歪に見えるので、その調整。
        /// </summary>
        /// <param name="min"></param>
        /// <param name="max"></param>
        /// <returns></returns>
        private int MaxAdjust(int min,int max) {
            // Adds 5% of the range plus one; lows 1000 and highs 1200 give 1200 + 10 + 1 = 1211.
            return max + (int)((max - min) * 0.05) + 1;
        }

        /// <summary>
        /// 価格スケール
        /// 補助線を描画する座標を返す。
        /// </summary>
        /// <param name="min"></param>
        /// <param name="max"></param>
        /// <returns></returns>
        private int[] PriceScales(int min, int max) {
            // Returns prices for dotted guide lines strictly between low and high; for min 1000
            // and max 1200 the pitch is 1, the spacing grows to 40, and the result is 1040, 1080,
            // 1120, 1160.
            int rangeAll = max - min;
            if (rangeAll < 2) {
                // 2以下はLinePitchをその場で計算できないので描画しない
                return new int[] { };
            }

            int[] scale;
            // Ranges of 2 to 4 mark every integer in between; min 10 and max 13 give 11 and 12.
            if (rangeAll < 5) {
                scale = new int[rangeAll - 1];
                for (int i = 0; i < rangeAll - 1; i++) {
                    scale[i] = min + i + 1;
                }
                return scale;
            }

            // 表示する補助線の数は、4～5本
            int lp = PricePitch(max);

            // 目盛りを打つ最初の座標
            int x = min / lp * lp;

            // 最初の線間隔。(ピッチは超えるが、直下値になる)
            int spacing = lp;
            // Finds the smallest multiple of the pitch for which five spacings from the
            // rounded-down start reach max, keeping the line count low.
            while(true) {
                if(x + spacing * 5 >= max) {
                    break;
                }
                spacing += lp;
            }

            // 表示の目盛り開始地点
            int scalePos = x + spacing;
            // 目盛り開始地点が最小値から線間隔の半分以内の位置だったら、１つあとにずらす
            if (scalePos - min < spacing / 2) {
                scalePos += spacing;
            }

            // 最大値はあまり数が少ないと表示がさみしくなるので番外にしておく
            List<int> ords = new List<int>();
            // Stops before a line would land within half a spacing of max, since the high already
            // has its own labelled line.
            while(true) {
                // 表示する目盛り数を決める（最大値から線間隔の半分以内に目盛りを打つときは、打たない)
                if (scalePos > max - spacing / 2) {
                    break;
                }
                ords.Add(scalePos);
                scalePos += spacing;
            }

            return ords.ToArray();
        }

        /// <summary>
        /// 株価のライン数
        /// </summary>
        /// <param name="v"></param>
        /// <returns></returns>
        private int PricePitch(int v) {
            // The pitch follows the magnitude of the high price, not the range; max 25000 gives
            // 10, so spacings are multiples of 10.
            if (v <= 2000) {
                return 1;
            }
            if (v <= 3000) {
                return 5;
            }
            if (v <= 30000) {
                return 10;
            }
            if (v <= 50000) {
                return 50;
            }
            if (v <= 100000) {
                return 100;
            }
            if (v <= 1000000) {
                return 1000;
            }
            if (v <= 20000000) {
                return 10000;
            }
            if (v <= 30000000) {
                return 50000;
            }
            return 100000;
        }
        #endregion
    }
    
    #region Candleコンバータ
    class CandleChartConverter : ExpandableObjectConverter {
        // Designer上のプロパティ欄に表示することを許可
        public override bool  GetPropertiesSupported(ITypeDescriptorContext context) {
            return true;
        }

        // プロパティ欄の指定のプロパティソート
        public override PropertyDescriptorCollection GetProperties(ITypeDescriptorContext context, object value, Attribute[] attributes) {
            // Sort puts the three average pens first in this order, followed by the remaining
            // properties sorted by name.
            PropertyDescriptorCollection pdc = TypeDescriptor.GetProperties(value,attributes,true);
            return pdc.Sort(new string[] { 
                "PenAvg5", "PenAvg25" ,"PenAvg75"
            });
        }
    }
    #endregion
}
