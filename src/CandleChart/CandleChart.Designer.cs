namespace CandleChart {
    partial class CandleChart {
        /// <summary>
        /// 必要なデザイナ変数
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップ
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region コンポーネント デザイナで生成されたコード
        private void InitializeComponent() {
            this.ccCandle = new ChartCtrl.ChartCtrl();
            this.ccVolume = new ChartCtrl.ChartCtrl();
            this.SuspendLayout();
            // 
            // ccCandle
            // 
            this.ccCandle.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ccCandle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.ccCandle.CrossLineCursorEnabled = true;
            this.ccCandle.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ccCandle.Location = new System.Drawing.Point(0, 0);
            this.ccCandle.LocInfoX = null;
            this.ccCandle.LocInfoY = null;
            this.ccCandle.Name = "ccCandle";
            this.ccCandle.RightMouseMenuEnabled = true;
            this.ccCandle.Size = new System.Drawing.Size(382, 210);
            this.ccCandle.TabIndex = 1;
            // 
            // ccVolume
            // 
            this.ccVolume.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.ccVolume.CrossLineCursorEnabled = true;
            this.ccVolume.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.ccVolume.Location = new System.Drawing.Point(0, 210);
            this.ccVolume.LocInfoX = null;
            this.ccVolume.LocInfoY = null;
            this.ccVolume.Name = "ccVolume";
            this.ccVolume.RightMouseMenuEnabled = true;
            this.ccVolume.Size = new System.Drawing.Size(382, 110);
            this.ccVolume.TabIndex = 0;
            // 
            // CandleChart
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.ccCandle);
            this.Controls.Add(this.ccVolume);
            this.Name = "CandleChart";
            this.Size = new System.Drawing.Size(382, 320);
            this.Load += new System.EventHandler(this.CandleChart_Load);
            this.Resize += new System.EventHandler(this.CandleChart_Resize);
            this.ResumeLayout(false);
        }
        #endregion

        private ChartCtrl.ChartCtrl ccVolume;
        private ChartCtrl.ChartCtrl ccCandle;
    }
}
