Partial Class FormScreen
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Pen1 As CandleChart.CPen = New CandleChart.CPen
        Dim Pen2 As CandleChart.CPen = New CandleChart.CPen
        Dim Pen3 As CandleChart.CPen = New CandleChart.CPen
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LabelNewsText = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1Scroll5 = New System.Windows.Forms.Label
        Me.Label1Scroll4 = New System.Windows.Forms.Label
        Me.Label1Scroll3 = New System.Windows.Forms.Label
        Me.Label1Scroll2 = New System.Windows.Forms.Label
        Me.Label1Scroll1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.PanelFinanceName = New System.Windows.Forms.Panel
        Me.LabelFinanceName = New System.Windows.Forms.Label
        Me.PanelTorihikiNe = New System.Windows.Forms.Panel
        Me.LabelTorihikiNe = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PanelZenHi = New System.Windows.Forms.Panel
        Me.LabelZenHi = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PanelZenOwari = New System.Windows.Forms.Panel
        Me.LabelZenOwari = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PanelDekidaka = New System.Windows.Forms.Panel
        Me.LabelDekidaka = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.PanelJikaSougaku = New System.Windows.Forms.Panel
        Me.LabelJikaSougaku = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.PanelHajimeNe = New System.Windows.Forms.Panel
        Me.LabelHajimeNe = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.PanelTakaNe = New System.Windows.Forms.Panel
        Me.LabelTakaNe = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.PanelYasuNe = New System.Windows.Forms.Panel
        Me.LabelYasuNe = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.PanelUriKehai = New System.Windows.Forms.Panel
        Me.LabelUriKehai = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.PanelKaiKehai = New System.Windows.Forms.Panel
        Me.LabelKaiKehai = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.PanelHakkzumi = New System.Windows.Forms.Panel
        Me.LabelHakkzumi = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.PanelHaitouR = New System.Windows.Forms.Panel
        Me.LabelHaitouR = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.PanelOneKabuHaito = New System.Windows.Forms.Panel
        Me.LabelOneKabuHaito = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.PanelKabukaSyuekiR = New System.Windows.Forms.Panel
        Me.LabelKabukaSyuekiR = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.PanelOneKabuRieki = New System.Windows.Forms.Panel
        Me.LabelOneKabuRieki = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PanelJyunSisanBaiR = New System.Windows.Forms.Panel
        Me.LabelJyunSisanBaiR = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.PanelOneKabuKabunusi = New System.Windows.Forms.Panel
        Me.LabelOneKabuKabunusi = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.PanelKabunusiSihonHiR = New System.Windows.Forms.Panel
        Me.LabelKabunusiSihonHiR = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.PanelKabunusiShihonRiekiR = New System.Windows.Forms.Panel
        Me.LabelKabunusiShihonRiekiR = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.PanelSouSisanRiekiR = New System.Windows.Forms.Panel
        Me.LabelSouSisanRiekiR = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.PanelTyouseiOneKabueki = New System.Windows.Forms.Panel
        Me.LabelTyouseiOneKabueki = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.PanelTangenKabu = New System.Windows.Forms.Panel
        Me.LabelTangenKabu = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.PanelKessan = New System.Windows.Forms.Panel
        Me.LabelKessan = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.LabelNikkFlag = New System.Windows.Forms.Label
        Me.LabelTopixFlag = New System.Windows.Forms.Label
        Me.LabelTopixZenHi = New System.Windows.Forms.Label
        Me.LabelNikkZenHi = New System.Windows.Forms.Label
        Me.LabelTopixTorihikiNe = New System.Windows.Forms.Label
        Me.LabelNikkTorihikiNe = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.LabTime = New System.Windows.Forms.Label
        Me.LabDate = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDataGet = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDetailsSet = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemVersion = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemEnd = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.CandleChart = New CandleChart.CandleChart
        Me.WebBrowserPhoto = New System.Windows.Forms.WebBrowser
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.PanelFinanceName.SuspendLayout()
        Me.PanelTorihikiNe.SuspendLayout()
        Me.PanelZenHi.SuspendLayout()
        Me.PanelZenOwari.SuspendLayout()
        Me.PanelDekidaka.SuspendLayout()
        Me.PanelJikaSougaku.SuspendLayout()
        Me.PanelHajimeNe.SuspendLayout()
        Me.PanelTakaNe.SuspendLayout()
        Me.PanelYasuNe.SuspendLayout()
        Me.PanelUriKehai.SuspendLayout()
        Me.PanelKaiKehai.SuspendLayout()
        Me.PanelHakkzumi.SuspendLayout()
        Me.PanelHaitouR.SuspendLayout()
        Me.PanelOneKabuHaito.SuspendLayout()
        Me.PanelKabukaSyuekiR.SuspendLayout()
        Me.PanelOneKabuRieki.SuspendLayout()
        Me.PanelJyunSisanBaiR.SuspendLayout()
        Me.PanelOneKabuKabunusi.SuspendLayout()
        Me.PanelKabunusiSihonHiR.SuspendLayout()
        Me.PanelKabunusiShihonRiekiR.SuspendLayout()
        Me.PanelSouSisanRiekiR.SuspendLayout()
        Me.PanelTyouseiOneKabueki.SuspendLayout()
        Me.PanelTangenKabu.SuspendLayout()
        Me.PanelKessan.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.LabelNewsText)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 381)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(690, 80)
        Me.Panel4.TabIndex = 12
        'LabelNewsText
        Me.LabelNewsText.AutoSize = True
        Me.LabelNewsText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelNewsText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 24.0!, System.Drawing.FontStyle.Bold)
        Me.LabelNewsText.Location = New System.Drawing.Point(-98, 24)
        Me.LabelNewsText.Name = "LabelNewsText"
        Me.LabelNewsText.Size = New System.Drawing.Size(108, 33)
        Me.LabelNewsText.TabIndex = 10
        Me.LabelNewsText.Text = "Label6"
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.Label1Scroll5)
        Me.Panel1.Controls.Add(Me.Label1Scroll4)
        Me.Panel1.Controls.Add(Me.Label1Scroll3)
        Me.Panel1.Controls.Add(Me.Label1Scroll2)
        Me.Panel1.Controls.Add(Me.Label1Scroll1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 66)
        Me.Panel1.TabIndex = 13
        'Label1Scroll5
        Me.Label1Scroll5.AutoSize = True
        Me.Label1Scroll5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Scroll5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Scroll5.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1Scroll5.Location = New System.Drawing.Point(-210, 21)
        Me.Label1Scroll5.Name = "Label1Scroll5"
        Me.Label1Scroll5.Size = New System.Drawing.Size(216, 27)
        Me.Label1Scroll5.TabIndex = 7
        Me.Label1Scroll5.Text = "武田薬品　▼100"
        'Label1Scroll4
        Me.Label1Scroll4.AutoSize = True
        Me.Label1Scroll4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Scroll4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Scroll4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1Scroll4.Location = New System.Drawing.Point(-432, 21)
        Me.Label1Scroll4.Name = "Label1Scroll4"
        Me.Label1Scroll4.Size = New System.Drawing.Size(216, 27)
        Me.Label1Scroll4.TabIndex = 7
        Me.Label1Scroll4.Text = "武田薬品　▼100"
        'Label1Scroll3
        Me.Label1Scroll3.AutoSize = True
        Me.Label1Scroll3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Scroll3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Scroll3.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1Scroll3.Location = New System.Drawing.Point(-656, 21)
        Me.Label1Scroll3.Name = "Label1Scroll3"
        Me.Label1Scroll3.Size = New System.Drawing.Size(216, 27)
        Me.Label1Scroll3.TabIndex = 7
        Me.Label1Scroll3.Text = "武田薬品　▼100"
        'Label1Scroll2
        Me.Label1Scroll2.AutoSize = True
        Me.Label1Scroll2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Scroll2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Scroll2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label1Scroll2.Location = New System.Drawing.Point(-878, 21)
        Me.Label1Scroll2.Name = "Label1Scroll2"
        Me.Label1Scroll2.Size = New System.Drawing.Size(216, 27)
        Me.Label1Scroll2.TabIndex = 7
        Me.Label1Scroll2.Text = "武田薬品　▼100"
        'Label1Scroll1
        Me.Label1Scroll1.AutoSize = True
        Me.Label1Scroll1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1Scroll1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1Scroll1.ForeColor = System.Drawing.Color.Lime
        Me.Label1Scroll1.Location = New System.Drawing.Point(-1100, 21)
        Me.Label1Scroll1.Name = "Label1Scroll1"
        Me.Label1Scroll1.Size = New System.Drawing.Size(216, 27)
        Me.Label1Scroll1.TabIndex = 7
        Me.Label1Scroll1.Text = "武田薬品　▲100"
        'Panel2
        Me.Panel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(424, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(266, 315)
        Me.Panel2.TabIndex = 14
        'FlowLayoutPanel1
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Gray
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelFinanceName)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelTorihikiNe)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelZenHi)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelZenOwari)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelDekidaka)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelJikaSougaku)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelHajimeNe)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelTakaNe)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelYasuNe)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelUriKehai)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelKaiKehai)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelHakkzumi)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelHaitouR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelOneKabuHaito)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelKabukaSyuekiR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelOneKabuRieki)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelJyunSisanBaiR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelOneKabuKabunusi)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelKabunusiSihonHiR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelKabunusiShihonRiekiR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelSouSisanRiekiR)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelTyouseiOneKabueki)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelTangenKabu)
        Me.FlowLayoutPanel1.Controls.Add(Me.PanelKessan)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 214)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(266, 101)
        Me.FlowLayoutPanel1.TabIndex = 20
        'PanelFinanceName
        Me.PanelFinanceName.Controls.Add(Me.LabelFinanceName)
        Me.PanelFinanceName.Location = New System.Drawing.Point(8, 8)
        Me.PanelFinanceName.Name = "PanelFinanceName"
        Me.PanelFinanceName.Size = New System.Drawing.Size(246, 34)
        Me.PanelFinanceName.TabIndex = 0
        'LabelFinanceName
        Me.LabelFinanceName.AutoSize = True
        Me.LabelFinanceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFinanceName.Location = New System.Drawing.Point(5, 7)
        Me.LabelFinanceName.Name = "LabelFinanceName"
        Me.LabelFinanceName.Size = New System.Drawing.Size(43, 20)
        Me.LabelFinanceName.TabIndex = 0
        Me.LabelFinanceName.Text = "銘柄"
        'PanelTorihikiNe
        Me.PanelTorihikiNe.Controls.Add(Me.LabelTorihikiNe)
        Me.PanelTorihikiNe.Controls.Add(Me.Label7)
        Me.PanelTorihikiNe.Location = New System.Drawing.Point(8, 48)
        Me.PanelTorihikiNe.Name = "PanelTorihikiNe"
        Me.PanelTorihikiNe.Size = New System.Drawing.Size(246, 34)
        Me.PanelTorihikiNe.TabIndex = 0
        'LabelTorihikiNe
        Me.LabelTorihikiNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTorihikiNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTorihikiNe.Location = New System.Drawing.Point(93, 5)
        Me.LabelTorihikiNe.Name = "LabelTorihikiNe"
        Me.LabelTorihikiNe.Size = New System.Drawing.Size(150, 25)
        Me.LabelTorihikiNe.TabIndex = 0
        Me.LabelTorihikiNe.Text = " "
        Me.LabelTorihikiNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "取引値"
        'PanelZenHi
        Me.PanelZenHi.Controls.Add(Me.LabelZenHi)
        Me.PanelZenHi.Controls.Add(Me.Label8)
        Me.PanelZenHi.Location = New System.Drawing.Point(260, 8)
        Me.PanelZenHi.Name = "PanelZenHi"
        Me.PanelZenHi.Size = New System.Drawing.Size(246, 34)
        Me.PanelZenHi.TabIndex = 0
        'LabelZenHi
        Me.LabelZenHi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelZenHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZenHi.Location = New System.Drawing.Point(88, 5)
        Me.LabelZenHi.Name = "LabelZenHi"
        Me.LabelZenHi.Size = New System.Drawing.Size(155, 25)
        Me.LabelZenHi.TabIndex = 0
        Me.LabelZenHi.Text = " "
        Me.LabelZenHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "前日比"
        'PanelZenOwari
        Me.PanelZenOwari.Controls.Add(Me.LabelZenOwari)
        Me.PanelZenOwari.Controls.Add(Me.Label10)
        Me.PanelZenOwari.Location = New System.Drawing.Point(260, 48)
        Me.PanelZenOwari.Name = "PanelZenOwari"
        Me.PanelZenOwari.Size = New System.Drawing.Size(246, 34)
        Me.PanelZenOwari.TabIndex = 0
        'LabelZenOwari
        Me.LabelZenOwari.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelZenOwari.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelZenOwari.Location = New System.Drawing.Point(88, 5)
        Me.LabelZenOwari.Name = "LabelZenOwari"
        Me.LabelZenOwari.Size = New System.Drawing.Size(155, 25)
        Me.LabelZenOwari.TabIndex = 0
        Me.LabelZenOwari.Text = " "
        Me.LabelZenOwari.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "前日終値"
        'PanelDekidaka
        Me.PanelDekidaka.Controls.Add(Me.LabelDekidaka)
        Me.PanelDekidaka.Controls.Add(Me.Label29)
        Me.PanelDekidaka.Location = New System.Drawing.Point(512, 8)
        Me.PanelDekidaka.Name = "PanelDekidaka"
        Me.PanelDekidaka.Size = New System.Drawing.Size(246, 34)
        Me.PanelDekidaka.TabIndex = 0
        'LabelDekidaka
        Me.LabelDekidaka.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDekidaka.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDekidaka.Location = New System.Drawing.Point(122, 5)
        Me.LabelDekidaka.Name = "LabelDekidaka"
        Me.LabelDekidaka.Size = New System.Drawing.Size(121, 25)
        Me.LabelDekidaka.TabIndex = 0
        Me.LabelDekidaka.Text = " "
        Me.LabelDekidaka.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 9)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 20)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "出来高"
        'PanelJikaSougaku
        Me.PanelJikaSougaku.Controls.Add(Me.LabelJikaSougaku)
        Me.PanelJikaSougaku.Controls.Add(Me.Label28)
        Me.PanelJikaSougaku.Location = New System.Drawing.Point(512, 48)
        Me.PanelJikaSougaku.Name = "PanelJikaSougaku"
        Me.PanelJikaSougaku.Size = New System.Drawing.Size(246, 34)
        Me.PanelJikaSougaku.TabIndex = 0
        'LabelJikaSougaku
        Me.LabelJikaSougaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelJikaSougaku.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelJikaSougaku.Location = New System.Drawing.Point(127, 5)
        Me.LabelJikaSougaku.Name = "LabelJikaSougaku"
        Me.LabelJikaSougaku.Size = New System.Drawing.Size(116, 25)
        Me.LabelJikaSougaku.TabIndex = 0
        Me.LabelJikaSougaku.Text = " "
        Me.LabelJikaSougaku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(5, 9)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 20)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "時価総額"
        'PanelHajimeNe
        Me.PanelHajimeNe.Controls.Add(Me.LabelHajimeNe)
        Me.PanelHajimeNe.Controls.Add(Me.Label27)
        Me.PanelHajimeNe.Location = New System.Drawing.Point(764, 8)
        Me.PanelHajimeNe.Name = "PanelHajimeNe"
        Me.PanelHajimeNe.Size = New System.Drawing.Size(246, 34)
        Me.PanelHajimeNe.TabIndex = 0
        'LabelHajimeNe
        Me.LabelHajimeNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelHajimeNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHajimeNe.Location = New System.Drawing.Point(132, 5)
        Me.LabelHajimeNe.Name = "LabelHajimeNe"
        Me.LabelHajimeNe.Size = New System.Drawing.Size(111, 25)
        Me.LabelHajimeNe.TabIndex = 0
        Me.LabelHajimeNe.Text = " "
        Me.LabelHajimeNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(5, 9)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 20)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "始値"
        'PanelTakaNe
        Me.PanelTakaNe.Controls.Add(Me.LabelTakaNe)
        Me.PanelTakaNe.Controls.Add(Me.Label26)
        Me.PanelTakaNe.Location = New System.Drawing.Point(764, 48)
        Me.PanelTakaNe.Name = "PanelTakaNe"
        Me.PanelTakaNe.Size = New System.Drawing.Size(246, 34)
        Me.PanelTakaNe.TabIndex = 0
        'LabelTakaNe
        Me.LabelTakaNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTakaNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTakaNe.Location = New System.Drawing.Point(139, 5)
        Me.LabelTakaNe.Name = "LabelTakaNe"
        Me.LabelTakaNe.Size = New System.Drawing.Size(104, 25)
        Me.LabelTakaNe.TabIndex = 0
        Me.LabelTakaNe.Text = " "
        Me.LabelTakaNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(5, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 20)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "高値"
        'PanelYasuNe
        Me.PanelYasuNe.Controls.Add(Me.LabelYasuNe)
        Me.PanelYasuNe.Controls.Add(Me.Label25)
        Me.PanelYasuNe.Location = New System.Drawing.Point(1016, 8)
        Me.PanelYasuNe.Name = "PanelYasuNe"
        Me.PanelYasuNe.Size = New System.Drawing.Size(246, 34)
        Me.PanelYasuNe.TabIndex = 0
        'LabelYasuNe
        Me.LabelYasuNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelYasuNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelYasuNe.Location = New System.Drawing.Point(122, 5)
        Me.LabelYasuNe.Name = "LabelYasuNe"
        Me.LabelYasuNe.Size = New System.Drawing.Size(121, 25)
        Me.LabelYasuNe.TabIndex = 0
        Me.LabelYasuNe.Text = " "
        Me.LabelYasuNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(5, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 20)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "安値"
        'PanelUriKehai
        Me.PanelUriKehai.Controls.Add(Me.LabelUriKehai)
        Me.PanelUriKehai.Controls.Add(Me.Label24)
        Me.PanelUriKehai.Location = New System.Drawing.Point(1016, 48)
        Me.PanelUriKehai.Name = "PanelUriKehai"
        Me.PanelUriKehai.Size = New System.Drawing.Size(246, 34)
        Me.PanelUriKehai.TabIndex = 0
        'LabelUriKehai
        Me.LabelUriKehai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUriKehai.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUriKehai.Location = New System.Drawing.Point(127, 5)
        Me.LabelUriKehai.Name = "LabelUriKehai"
        Me.LabelUriKehai.Size = New System.Drawing.Size(116, 25)
        Me.LabelUriKehai.TabIndex = 0
        Me.LabelUriKehai.Text = " "
        Me.LabelUriKehai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(5, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 20)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "売気配"
        'PanelKaiKehai
        Me.PanelKaiKehai.Controls.Add(Me.LabelKaiKehai)
        Me.PanelKaiKehai.Controls.Add(Me.Label23)
        Me.PanelKaiKehai.Location = New System.Drawing.Point(1268, 8)
        Me.PanelKaiKehai.Name = "PanelKaiKehai"
        Me.PanelKaiKehai.Size = New System.Drawing.Size(246, 34)
        Me.PanelKaiKehai.TabIndex = 0
        'LabelKaiKehai
        Me.LabelKaiKehai.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKaiKehai.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKaiKehai.Location = New System.Drawing.Point(132, 5)
        Me.LabelKaiKehai.Name = "LabelKaiKehai"
        Me.LabelKaiKehai.Size = New System.Drawing.Size(111, 25)
        Me.LabelKaiKehai.TabIndex = 0
        Me.LabelKaiKehai.Text = " "
        Me.LabelKaiKehai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(5, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 20)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "買気配"
        'PanelHakkzumi
        Me.PanelHakkzumi.Controls.Add(Me.LabelHakkzumi)
        Me.PanelHakkzumi.Controls.Add(Me.Label22)
        Me.PanelHakkzumi.Location = New System.Drawing.Point(1268, 48)
        Me.PanelHakkzumi.Name = "PanelHakkzumi"
        Me.PanelHakkzumi.Size = New System.Drawing.Size(246, 34)
        Me.PanelHakkzumi.TabIndex = 0
        'LabelHakkzumi
        Me.LabelHakkzumi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelHakkzumi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHakkzumi.Location = New System.Drawing.Point(139, 5)
        Me.LabelHakkzumi.Name = "LabelHakkzumi"
        Me.LabelHakkzumi.Size = New System.Drawing.Size(104, 25)
        Me.LabelHakkzumi.TabIndex = 0
        Me.LabelHakkzumi.Text = " "
        Me.LabelHakkzumi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "発行済株式数"
        'PanelHaitouR
        Me.PanelHaitouR.Controls.Add(Me.LabelHaitouR)
        Me.PanelHaitouR.Controls.Add(Me.Label21)
        Me.PanelHaitouR.Location = New System.Drawing.Point(1520, 8)
        Me.PanelHaitouR.Name = "PanelHaitouR"
        Me.PanelHaitouR.Size = New System.Drawing.Size(246, 34)
        Me.PanelHaitouR.TabIndex = 0
        'LabelHaitouR
        Me.LabelHaitouR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelHaitouR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHaitouR.Location = New System.Drawing.Point(122, 5)
        Me.LabelHaitouR.Name = "LabelHaitouR"
        Me.LabelHaitouR.Size = New System.Drawing.Size(121, 25)
        Me.LabelHaitouR.TabIndex = 0
        Me.LabelHaitouR.Text = " "
        Me.LabelHaitouR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 20)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "配当利回り"
        'PanelOneKabuHaito
        Me.PanelOneKabuHaito.Controls.Add(Me.LabelOneKabuHaito)
        Me.PanelOneKabuHaito.Controls.Add(Me.Label20)
        Me.PanelOneKabuHaito.Location = New System.Drawing.Point(1520, 48)
        Me.PanelOneKabuHaito.Name = "PanelOneKabuHaito"
        Me.PanelOneKabuHaito.Size = New System.Drawing.Size(246, 34)
        Me.PanelOneKabuHaito.TabIndex = 0
        'LabelOneKabuHaito
        Me.LabelOneKabuHaito.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelOneKabuHaito.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOneKabuHaito.Location = New System.Drawing.Point(127, 5)
        Me.LabelOneKabuHaito.Name = "LabelOneKabuHaito"
        Me.LabelOneKabuHaito.Size = New System.Drawing.Size(116, 25)
        Me.LabelOneKabuHaito.TabIndex = 0
        Me.LabelOneKabuHaito.Text = " "
        Me.LabelOneKabuHaito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(5, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 20)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "1株配当"
        'PanelKabukaSyuekiR
        Me.PanelKabukaSyuekiR.Controls.Add(Me.LabelKabukaSyuekiR)
        Me.PanelKabukaSyuekiR.Controls.Add(Me.Label19)
        Me.PanelKabukaSyuekiR.Location = New System.Drawing.Point(1772, 8)
        Me.PanelKabukaSyuekiR.Name = "PanelKabukaSyuekiR"
        Me.PanelKabukaSyuekiR.Size = New System.Drawing.Size(246, 34)
        Me.PanelKabukaSyuekiR.TabIndex = 0
        'LabelKabukaSyuekiR
        Me.LabelKabukaSyuekiR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKabukaSyuekiR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKabukaSyuekiR.Location = New System.Drawing.Point(132, 5)
        Me.LabelKabukaSyuekiR.Name = "LabelKabukaSyuekiR"
        Me.LabelKabukaSyuekiR.Size = New System.Drawing.Size(111, 25)
        Me.LabelKabukaSyuekiR.TabIndex = 0
        Me.LabelKabukaSyuekiR.Text = " "
        Me.LabelKabukaSyuekiR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 20)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "株価収益率"
        'PanelOneKabuRieki
        Me.PanelOneKabuRieki.Controls.Add(Me.LabelOneKabuRieki)
        Me.PanelOneKabuRieki.Controls.Add(Me.Label18)
        Me.PanelOneKabuRieki.Location = New System.Drawing.Point(1772, 48)
        Me.PanelOneKabuRieki.Name = "PanelOneKabuRieki"
        Me.PanelOneKabuRieki.Size = New System.Drawing.Size(246, 34)
        Me.PanelOneKabuRieki.TabIndex = 0
        'LabelOneKabuRieki
        Me.LabelOneKabuRieki.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelOneKabuRieki.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOneKabuRieki.Location = New System.Drawing.Point(139, 5)
        Me.LabelOneKabuRieki.Name = "LabelOneKabuRieki"
        Me.LabelOneKabuRieki.Size = New System.Drawing.Size(104, 25)
        Me.LabelOneKabuRieki.TabIndex = 0
        Me.LabelOneKabuRieki.Text = " "
        Me.LabelOneKabuRieki.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(5, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 20)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "1株利益"
        'PanelJyunSisanBaiR
        Me.PanelJyunSisanBaiR.Controls.Add(Me.LabelJyunSisanBaiR)
        Me.PanelJyunSisanBaiR.Controls.Add(Me.Label17)
        Me.PanelJyunSisanBaiR.Location = New System.Drawing.Point(2024, 8)
        Me.PanelJyunSisanBaiR.Name = "PanelJyunSisanBaiR"
        Me.PanelJyunSisanBaiR.Size = New System.Drawing.Size(246, 34)
        Me.PanelJyunSisanBaiR.TabIndex = 0
        'LabelJyunSisanBaiR
        Me.LabelJyunSisanBaiR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelJyunSisanBaiR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelJyunSisanBaiR.Location = New System.Drawing.Point(122, 5)
        Me.LabelJyunSisanBaiR.Name = "LabelJyunSisanBaiR"
        Me.LabelJyunSisanBaiR.Size = New System.Drawing.Size(121, 25)
        Me.LabelJyunSisanBaiR.TabIndex = 0
        Me.LabelJyunSisanBaiR.Text = " "
        Me.LabelJyunSisanBaiR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "純資産倍率"
        'PanelOneKabuKabunusi
        Me.PanelOneKabuKabunusi.Controls.Add(Me.LabelOneKabuKabunusi)
        Me.PanelOneKabuKabunusi.Controls.Add(Me.Label16)
        Me.PanelOneKabuKabunusi.Location = New System.Drawing.Point(2024, 48)
        Me.PanelOneKabuKabunusi.Name = "PanelOneKabuKabunusi"
        Me.PanelOneKabuKabunusi.Size = New System.Drawing.Size(246, 34)
        Me.PanelOneKabuKabunusi.TabIndex = 0
        'LabelOneKabuKabunusi
        Me.LabelOneKabuKabunusi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelOneKabuKabunusi.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOneKabuKabunusi.Location = New System.Drawing.Point(127, 5)
        Me.LabelOneKabuKabunusi.Name = "LabelOneKabuKabunusi"
        Me.LabelOneKabuKabunusi.Size = New System.Drawing.Size(116, 25)
        Me.LabelOneKabuKabunusi.TabIndex = 0
        Me.LabelOneKabuKabunusi.Text = " "
        Me.LabelOneKabuKabunusi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "1株株主資本"
        'PanelKabunusiSihonHiR
        Me.PanelKabunusiSihonHiR.Controls.Add(Me.LabelKabunusiSihonHiR)
        Me.PanelKabunusiSihonHiR.Controls.Add(Me.Label15)
        Me.PanelKabunusiSihonHiR.Location = New System.Drawing.Point(2276, 8)
        Me.PanelKabunusiSihonHiR.Name = "PanelKabunusiSihonHiR"
        Me.PanelKabunusiSihonHiR.Size = New System.Drawing.Size(246, 34)
        Me.PanelKabunusiSihonHiR.TabIndex = 0
        'LabelKabunusiSihonHiR
        Me.LabelKabunusiSihonHiR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKabunusiSihonHiR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKabunusiSihonHiR.Location = New System.Drawing.Point(132, 5)
        Me.LabelKabunusiSihonHiR.Name = "LabelKabunusiSihonHiR"
        Me.LabelKabunusiSihonHiR.Size = New System.Drawing.Size(111, 25)
        Me.LabelKabunusiSihonHiR.TabIndex = 0
        Me.LabelKabunusiSihonHiR.Text = " "
        Me.LabelKabunusiSihonHiR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "株主資本比率"
        'PanelKabunusiShihonRiekiR
        Me.PanelKabunusiShihonRiekiR.Controls.Add(Me.LabelKabunusiShihonRiekiR)
        Me.PanelKabunusiShihonRiekiR.Controls.Add(Me.Label14)
        Me.PanelKabunusiShihonRiekiR.Location = New System.Drawing.Point(2276, 48)
        Me.PanelKabunusiShihonRiekiR.Name = "PanelKabunusiShihonRiekiR"
        Me.PanelKabunusiShihonRiekiR.Size = New System.Drawing.Size(246, 34)
        Me.PanelKabunusiShihonRiekiR.TabIndex = 0
        'LabelKabunusiShihonRiekiR
        Me.LabelKabunusiShihonRiekiR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKabunusiShihonRiekiR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKabunusiShihonRiekiR.Location = New System.Drawing.Point(139, 5)
        Me.LabelKabunusiShihonRiekiR.Name = "LabelKabunusiShihonRiekiR"
        Me.LabelKabunusiShihonRiekiR.Size = New System.Drawing.Size(104, 25)
        Me.LabelKabunusiShihonRiekiR.TabIndex = 0
        Me.LabelKabunusiShihonRiekiR.Text = " "
        Me.LabelKabunusiShihonRiekiR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(5, 9)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "株主資本利益率"
        'PanelSouSisanRiekiR
        Me.PanelSouSisanRiekiR.Controls.Add(Me.LabelSouSisanRiekiR)
        Me.PanelSouSisanRiekiR.Controls.Add(Me.Label13)
        Me.PanelSouSisanRiekiR.Location = New System.Drawing.Point(2528, 8)
        Me.PanelSouSisanRiekiR.Name = "PanelSouSisanRiekiR"
        Me.PanelSouSisanRiekiR.Size = New System.Drawing.Size(246, 34)
        Me.PanelSouSisanRiekiR.TabIndex = 0
        'LabelSouSisanRiekiR
        Me.LabelSouSisanRiekiR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSouSisanRiekiR.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSouSisanRiekiR.Location = New System.Drawing.Point(122, 5)
        Me.LabelSouSisanRiekiR.Name = "LabelSouSisanRiekiR"
        Me.LabelSouSisanRiekiR.Size = New System.Drawing.Size(121, 25)
        Me.LabelSouSisanRiekiR.TabIndex = 0
        Me.LabelSouSisanRiekiR.Text = " "
        Me.LabelSouSisanRiekiR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(5, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(111, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "総資産利益率"
        'PanelTyouseiOneKabueki
        Me.PanelTyouseiOneKabueki.Controls.Add(Me.LabelTyouseiOneKabueki)
        Me.PanelTyouseiOneKabueki.Controls.Add(Me.Label12)
        Me.PanelTyouseiOneKabueki.Location = New System.Drawing.Point(2528, 48)
        Me.PanelTyouseiOneKabueki.Name = "PanelTyouseiOneKabueki"
        Me.PanelTyouseiOneKabueki.Size = New System.Drawing.Size(246, 34)
        Me.PanelTyouseiOneKabueki.TabIndex = 0
        'LabelTyouseiOneKabueki
        Me.LabelTyouseiOneKabueki.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTyouseiOneKabueki.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTyouseiOneKabueki.Location = New System.Drawing.Point(88, 5)
        Me.LabelTyouseiOneKabueki.Name = "LabelTyouseiOneKabueki"
        Me.LabelTyouseiOneKabueki.Size = New System.Drawing.Size(155, 25)
        Me.LabelTyouseiOneKabueki.TabIndex = 0
        Me.LabelTyouseiOneKabueki.Text = " "
        Me.LabelTyouseiOneKabueki.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(5, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "調整1株益"
        'PanelTangenKabu
        Me.PanelTangenKabu.Controls.Add(Me.LabelTangenKabu)
        Me.PanelTangenKabu.Controls.Add(Me.Label9)
        Me.PanelTangenKabu.Location = New System.Drawing.Point(2780, 8)
        Me.PanelTangenKabu.Name = "PanelTangenKabu"
        Me.PanelTangenKabu.Size = New System.Drawing.Size(246, 34)
        Me.PanelTangenKabu.TabIndex = 0
        'LabelTangenKabu
        Me.LabelTangenKabu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTangenKabu.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTangenKabu.Location = New System.Drawing.Point(88, 5)
        Me.LabelTangenKabu.Name = "LabelTangenKabu"
        Me.LabelTangenKabu.Size = New System.Drawing.Size(155, 25)
        Me.LabelTangenKabu.TabIndex = 0
        Me.LabelTangenKabu.Text = " "
        Me.LabelTangenKabu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "単元株"
        'PanelKessan
        Me.PanelKessan.Controls.Add(Me.LabelKessan)
        Me.PanelKessan.Controls.Add(Me.Label11)
        Me.PanelKessan.Location = New System.Drawing.Point(2780, 48)
        Me.PanelKessan.Name = "PanelKessan"
        Me.PanelKessan.Size = New System.Drawing.Size(246, 34)
        Me.PanelKessan.TabIndex = 0
        'LabelKessan
        Me.LabelKessan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelKessan.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelKessan.Location = New System.Drawing.Point(88, 5)
        Me.LabelKessan.Name = "LabelKessan"
        Me.LabelKessan.Size = New System.Drawing.Size(155, 25)
        Me.LabelKessan.TabIndex = 0
        Me.LabelKessan.Text = " "
        Me.LabelKessan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "決算年月"
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.DimGray
        Me.Panel5.Controls.Add(Me.LabelNikkFlag)
        Me.Panel5.Controls.Add(Me.LabelTopixFlag)
        Me.Panel5.Controls.Add(Me.LabelTopixZenHi)
        Me.Panel5.Controls.Add(Me.LabelNikkZenHi)
        Me.Panel5.Controls.Add(Me.LabelTopixTorihikiNe)
        Me.Panel5.Controls.Add(Me.LabelNikkTorihikiNe)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 127)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(266, 87)
        Me.Panel5.TabIndex = 19
        'LabelNikkFlag
        Me.LabelNikkFlag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNikkFlag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNikkFlag.Location = New System.Drawing.Point(12, 52)
        Me.LabelNikkFlag.Name = "LabelNikkFlag"
        Me.LabelNikkFlag.Size = New System.Drawing.Size(30, 25)
        Me.LabelNikkFlag.TabIndex = 7
        Me.LabelNikkFlag.Text = " "
        Me.LabelNikkFlag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelTopixFlag
        Me.LabelTopixFlag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTopixFlag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTopixFlag.Location = New System.Drawing.Point(135, 52)
        Me.LabelTopixFlag.Name = "LabelTopixFlag"
        Me.LabelTopixFlag.Size = New System.Drawing.Size(30, 25)
        Me.LabelTopixFlag.TabIndex = 7
        Me.LabelTopixFlag.Text = " "
        Me.LabelTopixFlag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelTopixZenHi
        Me.LabelTopixZenHi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTopixZenHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTopixZenHi.Location = New System.Drawing.Point(158, 52)
        Me.LabelTopixZenHi.Name = "LabelTopixZenHi"
        Me.LabelTopixZenHi.Size = New System.Drawing.Size(96, 25)
        Me.LabelTopixZenHi.TabIndex = 7
        Me.LabelTopixZenHi.Text = " "
        Me.LabelTopixZenHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelNikkZenHi
        Me.LabelNikkZenHi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNikkZenHi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNikkZenHi.Location = New System.Drawing.Point(33, 52)
        Me.LabelNikkZenHi.Name = "LabelNikkZenHi"
        Me.LabelNikkZenHi.Size = New System.Drawing.Size(96, 25)
        Me.LabelNikkZenHi.TabIndex = 7
        Me.LabelNikkZenHi.Text = " "
        Me.LabelNikkZenHi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelTopixTorihikiNe
        Me.LabelTopixTorihikiNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTopixTorihikiNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTopixTorihikiNe.Location = New System.Drawing.Point(135, 27)
        Me.LabelTopixTorihikiNe.Name = "LabelTopixTorihikiNe"
        Me.LabelTopixTorihikiNe.Size = New System.Drawing.Size(119, 25)
        Me.LabelTopixTorihikiNe.TabIndex = 7
        Me.LabelTopixTorihikiNe.Text = "---"
        Me.LabelTopixTorihikiNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'LabelNikkTorihikiNe
        Me.LabelNikkTorihikiNe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelNikkTorihikiNe.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNikkTorihikiNe.Location = New System.Drawing.Point(8, 27)
        Me.LabelNikkTorihikiNe.Name = "LabelNikkTorihikiNe"
        Me.LabelNikkTorihikiNe.Size = New System.Drawing.Size(121, 25)
        Me.LabelNikkTorihikiNe.TabIndex = 7
        Me.LabelNikkTorihikiNe.Text = "---"
        Me.LabelNikkTorihikiNe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(136, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ＴＯＰＩＸ"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "日経平均"
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.Black
        Me.Panel3.Controls.Add(Me.LabTime)
        Me.Panel3.Controls.Add(Me.LabDate)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(266, 127)
        Me.Panel3.TabIndex = 0
        'LabTime
        Me.LabTime.AutoSize = True
        Me.LabTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabTime.ForeColor = System.Drawing.Color.DarkGray
        Me.LabTime.Location = New System.Drawing.Point(176, 82)
        Me.LabTime.Name = "LabTime"
        Me.LabTime.Size = New System.Drawing.Size(16, 24)
        Me.LabTime.TabIndex = 10
        Me.LabTime.Text = " "
        'LabDate
        Me.LabDate.AutoSize = True
        Me.LabDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDate.ForeColor = System.Drawing.Color.DarkGray
        Me.LabDate.Location = New System.Drawing.Point(14, 82)
        Me.LabDate.Name = "LabDate"
        Me.LabDate.Size = New System.Drawing.Size(16, 24)
        Me.LabDate.TabIndex = 12
        Me.LabDate.Text = " "
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(103, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "www.vendorhome.example"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkGray
        Me.Label3.Location = New System.Drawing.Point(14, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 24)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Telroro"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Estrangelo Edessa", 36.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(9, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(239, 49)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Yahoomberg"
        'Timer1
        Me.Timer1.Interval = 120
        'TimerDataGet
        Me.TimerDataGet.Interval = 600000
        'TimerDetailsSet
        Me.TimerDetailsSet.Interval = 1000
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemSetting, Me.ToolStripMenuItemUpdate, Me.ToolStripSeparator3, Me.ToolStripMenuItemAll, Me.ToolStripSeparator1, Me.ToolStripMenuItemHelp, Me.ToolStripMenuItemVersion, Me.ToolStripSeparator2, Me.ToolStripMenuItemEnd})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(218, 154)
        'ToolStripMenuItemSetting
        Me.ToolStripMenuItemSetting.Name = "ToolStripMenuItemSetting"
        Me.ToolStripMenuItemSetting.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemSetting.Text = "Yahoombergの設定..."
        'ToolStripMenuItemUpdate
        Me.ToolStripMenuItemUpdate.Name = "ToolStripMenuItemUpdate"
        Me.ToolStripMenuItemUpdate.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemUpdate.Text = "最新の情報を取得"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(214, 6)
        'ToolStripMenuItemAll
        Me.ToolStripMenuItemAll.CheckOnClick = True
        Me.ToolStripMenuItemAll.Name = "ToolStripMenuItemAll"
        Me.ToolStripMenuItemAll.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemAll.Text = "全画面表示"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(214, 6)
        'ToolStripMenuItemHelp
        Me.ToolStripMenuItemHelp.Name = "ToolStripMenuItemHelp"
        Me.ToolStripMenuItemHelp.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemHelp.Text = "オンラインヘルプ"
        'ToolStripMenuItemVersion
        Me.ToolStripMenuItemVersion.Name = "ToolStripMenuItemVersion"
        Me.ToolStripMenuItemVersion.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemVersion.Text = "Yahoombergのバージョン情報..."
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(214, 6)
        'ToolStripMenuItemEnd
        Me.ToolStripMenuItemEnd.Name = "ToolStripMenuItemEnd"
        Me.ToolStripMenuItemEnd.Size = New System.Drawing.Size(217, 22)
        Me.ToolStripMenuItemEnd.Text = "終了"
        'Panel7
        Me.Panel7.BackColor = System.Drawing.Color.Black
        Me.Panel7.Controls.Add(Me.CandleChart)
        Me.Panel7.Controls.Add(Me.WebBrowserPhoto)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(424, 315)
        Me.Panel7.TabIndex = 17
        'CandleChart
        Me.CandleChart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CandleChart.CandleBackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CandleChart.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CandleChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CandleChart.Font_emSize = CType(8, Short)
        Me.CandleChart.Location = New System.Drawing.Point(0, 0)
        Me.CandleChart.Name = "CandleChart"
        Pen1.Color = System.Drawing.Color.Red
        Pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Pen1.Width = 1.0!
        Me.CandleChart.PenAvg25 = Pen1
        Pen2.Color = System.Drawing.Color.Blue
        Pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Pen2.Width = 1.0!
        Me.CandleChart.PenAvg5 = Pen2
        Pen3.Color = System.Drawing.Color.Green
        Pen3.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Pen3.Width = 1.0!
        Me.CandleChart.PenAvg75 = Pen3
        Me.CandleChart.Size = New System.Drawing.Size(424, 315)
        Me.CandleChart.TabIndex = 18
        Me.CandleChart.TextColor = System.Drawing.Color.Black
        Me.CandleChart.Visible = False
        Me.CandleChart.VolumeBackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CandleChart.VolumeMaxHeight = 120
        'WebBrowserPhoto
        Me.WebBrowserPhoto.AllowWebBrowserDrop = False
        Me.WebBrowserPhoto.CausesValidation = False
        Me.WebBrowserPhoto.ContextMenuStrip = Me.ContextMenuStrip1
        Me.WebBrowserPhoto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowserPhoto.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowserPhoto.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowserPhoto.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowserPhoto.Name = "WebBrowserPhoto"
        Me.WebBrowserPhoto.ScrollBarsEnabled = False
        Me.WebBrowserPhoto.Size = New System.Drawing.Size(424, 315)
        Me.WebBrowserPhoto.TabIndex = 19
        Me.WebBrowserPhoto.WebBrowserShortcutsEnabled = False
        'FormScreen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 461)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.KeyPreview = True
        Me.Name = "FormScreen"
        Me.ShowIcon = False
        Me.Text = "Telroro Yahoomberg"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.PanelFinanceName.ResumeLayout(False)
        Me.PanelFinanceName.PerformLayout()
        Me.PanelTorihikiNe.ResumeLayout(False)
        Me.PanelTorihikiNe.PerformLayout()
        Me.PanelZenHi.ResumeLayout(False)
        Me.PanelZenHi.PerformLayout()
        Me.PanelZenOwari.ResumeLayout(False)
        Me.PanelZenOwari.PerformLayout()
        Me.PanelDekidaka.ResumeLayout(False)
        Me.PanelDekidaka.PerformLayout()
        Me.PanelJikaSougaku.ResumeLayout(False)
        Me.PanelJikaSougaku.PerformLayout()
        Me.PanelHajimeNe.ResumeLayout(False)
        Me.PanelHajimeNe.PerformLayout()
        Me.PanelTakaNe.ResumeLayout(False)
        Me.PanelTakaNe.PerformLayout()
        Me.PanelYasuNe.ResumeLayout(False)
        Me.PanelYasuNe.PerformLayout()
        Me.PanelUriKehai.ResumeLayout(False)
        Me.PanelUriKehai.PerformLayout()
        Me.PanelKaiKehai.ResumeLayout(False)
        Me.PanelKaiKehai.PerformLayout()
        Me.PanelHakkzumi.ResumeLayout(False)
        Me.PanelHakkzumi.PerformLayout()
        Me.PanelHaitouR.ResumeLayout(False)
        Me.PanelHaitouR.PerformLayout()
        Me.PanelOneKabuHaito.ResumeLayout(False)
        Me.PanelOneKabuHaito.PerformLayout()
        Me.PanelKabukaSyuekiR.ResumeLayout(False)
        Me.PanelKabukaSyuekiR.PerformLayout()
        Me.PanelOneKabuRieki.ResumeLayout(False)
        Me.PanelOneKabuRieki.PerformLayout()
        Me.PanelJyunSisanBaiR.ResumeLayout(False)
        Me.PanelJyunSisanBaiR.PerformLayout()
        Me.PanelOneKabuKabunusi.ResumeLayout(False)
        Me.PanelOneKabuKabunusi.PerformLayout()
        Me.PanelKabunusiSihonHiR.ResumeLayout(False)
        Me.PanelKabunusiSihonHiR.PerformLayout()
        Me.PanelKabunusiShihonRiekiR.ResumeLayout(False)
        Me.PanelKabunusiShihonRiekiR.PerformLayout()
        Me.PanelSouSisanRiekiR.ResumeLayout(False)
        Me.PanelSouSisanRiekiR.PerformLayout()
        Me.PanelTyouseiOneKabueki.ResumeLayout(False)
        Me.PanelTyouseiOneKabueki.PerformLayout()
        Me.PanelTangenKabu.ResumeLayout(False)
        Me.PanelTangenKabu.PerformLayout()
        Me.PanelKessan.ResumeLayout(False)
        Me.PanelKessan.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
