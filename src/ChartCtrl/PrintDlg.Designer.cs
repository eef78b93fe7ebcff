namespace ChartCtrl
{
    partial class PrintDlg
    {
        /// <summary>
        /// 必要なデザイナ変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージ リソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region コンポーネント デザイナで生成されたコード

        /// <summary>
        /// デザイナ サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディタで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.checkBox_colorPrint = new System.Windows.Forms.CheckBox();
            this.comboBox_printer = new System.Windows.Forms.ComboBox();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.radioButton_resize = new System.Windows.Forms.RadioButton();
            this.radioButton_move = new System.Windows.Forms.RadioButton();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.radioButton_LayoutHorizontal = new System.Windows.Forms.RadioButton();
            this.radioButton_LayoutVertical = new System.Windows.Forms.RadioButton();
            this.comboBox_PaperSize = new System.Windows.Forms.ComboBox();
            this.statusStrip1 = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.PrintToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.panel1.SuspendLayout();
            this.groupBox3.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.statusStrip1.SuspendLayout();
            this.menuStrip1.SuspendLayout();
            this.SuspendLayout();
            // 
            // pictureBox1
            // 
            this.pictureBox1.BackColor = System.Drawing.SystemColors.ControlLightLight;
            this.pictureBox1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pictureBox1.Location = new System.Drawing.Point(0, 24);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(242, 227);
            this.pictureBox1.TabIndex = 0;
            this.pictureBox1.TabStop = false;
            this.pictureBox1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.pictureBox1_MouseDown);
            this.pictureBox1.MouseMove += new System.Windows.Forms.MouseEventHandler(this.pictureBox1_MouseMove);
            this.pictureBox1.Paint += new System.Windows.Forms.PaintEventHandler(this.pictureBox1_Paint);
            this.pictureBox1.Resize += new System.EventHandler(this.pictureBox1_Resize);
            this.pictureBox1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.pictureBox1_MouseUp);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.checkBox_colorPrint);
            this.panel1.Controls.Add(this.comboBox_printer);
            this.panel1.Controls.Add(this.groupBox3);
            this.panel1.Controls.Add(this.groupBox2);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel1.Font = new System.Drawing.Font("MS UI Gothic", 7F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.panel1.Location = new System.Drawing.Point(242, 24);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(170, 227);
            this.panel1.TabIndex = 1;
            // 
            // checkBox_colorPrint
            // 
            this.checkBox_colorPrint.AutoSize = true;
            this.checkBox_colorPrint.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.checkBox_colorPrint.Location = new System.Drawing.Point(23, 40);
            this.checkBox_colorPrint.Name = "checkBox_colorPrint";
            this.checkBox_colorPrint.Size = new System.Drawing.Size(75, 16);
            this.checkBox_colorPrint.TabIndex = 6;
            this.checkBox_colorPrint.Text = "カラー印刷";
            this.checkBox_colorPrint.UseVisualStyleBackColor = true;
            // 
            // comboBox_printer
            // 
            this.comboBox_printer.Font = new System.Drawing.Font("MS UI Gothic", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.comboBox_printer.FormattingEnabled = true;
            this.comboBox_printer.Location = new System.Drawing.Point(3, 14);
            this.comboBox_printer.Name = "comboBox_printer";
            this.comboBox_printer.Size = new System.Drawing.Size(164, 19);
            this.comboBox_printer.TabIndex = 5;
            this.comboBox_printer.SelectedIndexChanged += new System.EventHandler(this.comboBox_printer_SelectedIndexChanged);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.radioButton_resize);
            this.groupBox3.Controls.Add(this.radioButton_move);
            this.groupBox3.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.groupBox3.Location = new System.Drawing.Point(12, 187);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(146, 37);
            this.groupBox3.TabIndex = 4;
            this.groupBox3.TabStop = false;
            // 
            // radioButton_resize
            // 
            this.radioButton_resize.AutoSize = true;
            this.radioButton_resize.Location = new System.Drawing.Point(77, 15);
            this.radioButton_resize.Name = "radioButton_resize";
            this.radioButton_resize.Size = new System.Drawing.Size(52, 16);
            this.radioButton_resize.TabIndex = 1;
            this.radioButton_resize.TabStop = true;
            this.radioButton_resize.Text = "サイズ";
            this.radioButton_resize.UseVisualStyleBackColor = true;
            // 
            // radioButton_move
            // 
            this.radioButton_move.AutoSize = true;
            this.radioButton_move.Location = new System.Drawing.Point(6, 16);
            this.radioButton_move.Name = "radioButton_move";
            this.radioButton_move.Size = new System.Drawing.Size(47, 16);
            this.radioButton_move.TabIndex = 0;
            this.radioButton_move.TabStop = true;
            this.radioButton_move.Text = "位置";
            this.radioButton_move.UseVisualStyleBackColor = true;
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.radioButton_LayoutHorizontal);
            this.groupBox2.Controls.Add(this.radioButton_LayoutVertical);
            this.groupBox2.Controls.Add(this.comboBox_PaperSize);
            this.groupBox2.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.groupBox2.Location = new System.Drawing.Point(3, 77);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(164, 89);
            this.groupBox2.TabIndex = 3;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "用紙：";
            // 
            // radioButton_LayoutHorizontal
            // 
            this.radioButton_LayoutHorizontal.AutoSize = true;
            this.radioButton_LayoutHorizontal.Location = new System.Drawing.Point(20, 66);
            this.radioButton_LayoutHorizontal.Name = "radioButton_LayoutHorizontal";
            this.radioButton_LayoutHorizontal.Size = new System.Drawing.Size(35, 16);
            this.radioButton_LayoutHorizontal.TabIndex = 3;
            this.radioButton_LayoutHorizontal.Text = "横";
            this.radioButton_LayoutHorizontal.UseVisualStyleBackColor = true;
            // 
            // radioButton_LayoutVertical
            // 
            this.radioButton_LayoutVertical.AutoSize = true;
            this.radioButton_LayoutVertical.Location = new System.Drawing.Point(20, 44);
            this.radioButton_LayoutVertical.Name = "radioButton_LayoutVertical";
            this.radioButton_LayoutVertical.Size = new System.Drawing.Size(35, 16);
            this.radioButton_LayoutVertical.TabIndex = 2;
            this.radioButton_LayoutVertical.Text = "縦";
            this.radioButton_LayoutVertical.UseVisualStyleBackColor = true;
            this.radioButton_LayoutVertical.CheckedChanged += new System.EventHandler(this.radioButton_LayoutVertical_CheckedChanged);
            // 
            // comboBox_PaperSize
            // 
            this.comboBox_PaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox_PaperSize.Font = new System.Drawing.Font("MS UI Gothic", 8F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            this.comboBox_PaperSize.FormattingEnabled = true;
            this.comboBox_PaperSize.Location = new System.Drawing.Point(6, 18);
            this.comboBox_PaperSize.Name = "comboBox_PaperSize";
            this.comboBox_PaperSize.Size = new System.Drawing.Size(152, 19);
            this.comboBox_PaperSize.TabIndex = 1;
            this.comboBox_PaperSize.SelectedIndexChanged += new System.EventHandler(this.comboBox_PaperSize_SelectedIndexChanged);
            // 
            // statusStrip1
            // 
            this.statusStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel1});
            this.statusStrip1.Location = new System.Drawing.Point(0, 251);
            this.statusStrip1.Name = "statusStrip1";
            this.statusStrip1.Size = new System.Drawing.Size(412, 22);
            this.statusStrip1.TabIndex = 2;
            this.statusStrip1.Text = "statusStrip1";
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            this.toolStripStatusLabel1.Size = new System.Drawing.Size(114, 17);
            this.toolStripStatusLabel1.Text = "toolStripStatusLabel1";
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.PrintToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(412, 24);
            this.menuStrip1.TabIndex = 3;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // PrintToolStripMenuItem
            // 
            this.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem";
            this.PrintToolStripMenuItem.Size = new System.Drawing.Size(41, 20);
            this.PrintToolStripMenuItem.Text = "印刷";
            this.PrintToolStripMenuItem.Click += new System.EventHandler(this.PrintToolStripMenuItem_Click);
            // 
            // PrintDlg
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(412, 273);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.statusStrip1);
            this.Controls.Add(this.menuStrip1);
            this.MainMenuStrip = this.menuStrip1;
            this.Name = "PrintDlg";
            this.Text = "チャートの印刷";
            this.Load += new System.EventHandler(this.PrintDlg_Load);
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.statusStrip1.ResumeLayout(false);
            this.statusStrip1.PerformLayout();
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.StatusStrip statusStrip1;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.ToolStripMenuItem PrintToolStripMenuItem;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.ComboBox comboBox_PaperSize;
        private System.Windows.Forms.RadioButton radioButton_LayoutHorizontal;
        private System.Windows.Forms.RadioButton radioButton_LayoutVertical;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.RadioButton radioButton_resize;
        private System.Windows.Forms.RadioButton radioButton_move;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        private System.Windows.Forms.ComboBox comboBox_printer;
		private System.Windows.Forms.CheckBox checkBox_colorPrint;
		private System.Drawing.Imaging.Metafile ChartMetafile;
		private System.Drawing.Printing.PrintDocument printDocument;
		private bool loaded;
		private double dpix;
		private double dpiy;
		private System.Drawing.Imaging.MetafileHeader metafileHeader;
		private int recent_x;
		private int recent_y;
		private bool drag;
		private DragMode dragMode;
		private GrabSide grabSide;
	}
}
