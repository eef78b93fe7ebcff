Imports System.ComponentModel
Imports System.Drawing

Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfig
	Inherits System.Windows.Forms.Form

	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.ButtonCancel = New System.Windows.Forms.Button
		Me.ButtonOK = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.CheckBoxFinanceName = New System.Windows.Forms.CheckBox
		Me.CheckBoxTyouseiOneKabueki = New System.Windows.Forms.CheckBox
		Me.CheckBoxJyunSisanBaiR = New System.Windows.Forms.CheckBox
		Me.CheckBoxHakkzumi = New System.Windows.Forms.CheckBox
		Me.CheckBoxSouSisanRiekiR = New System.Windows.Forms.CheckBox
		Me.CheckBoxHajimeNe = New System.Windows.Forms.CheckBox
		Me.CheckBoxKabunusiShihonRiekiR = New System.Windows.Forms.CheckBox
		Me.CheckBoxOneKabuRieki = New System.Windows.Forms.CheckBox
		Me.CheckBoxKabukaSyuekiR = New System.Windows.Forms.CheckBox
		Me.CheckBoxTangenKabu = New System.Windows.Forms.CheckBox
		Me.CheckBoxKaiKehai = New System.Windows.Forms.CheckBox
		Me.CheckBoxKabunusiSihonHiR = New System.Windows.Forms.CheckBox
		Me.CheckBoxUriKehai = New System.Windows.Forms.CheckBox
		Me.CheckBoxOneKabuHaito = New System.Windows.Forms.CheckBox
		Me.CheckBoxKessan = New System.Windows.Forms.CheckBox
		Me.CheckBoxJikaSougaku = New System.Windows.Forms.CheckBox
		Me.CheckBoxOneKabuKabunusi = New System.Windows.Forms.CheckBox
		Me.CheckBoxYasuNe = New System.Windows.Forms.CheckBox
		Me.CheckBoxHaitouR = New System.Windows.Forms.CheckBox
		Me.CheckBoxDekidaka = New System.Windows.Forms.CheckBox
		Me.CheckBoxTakaNe = New System.Windows.Forms.CheckBox
		Me.CheckBoxZenOwari = New System.Windows.Forms.CheckBox
		Me.CheckBoxZenHi = New System.Windows.Forms.CheckBox
		Me.CheckBoxTorihikiNe = New System.Windows.Forms.CheckBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.ListBoxSelect1 = New System.Windows.Forms.ListBox
		Me.ButtonUnSelect1 = New System.Windows.Forms.Button
		Me.ButtonSelect1 = New System.Windows.Forms.Button
		Me.TextBoxSearch = New System.Windows.Forms.TextBox
		Me.ButtonSearch = New System.Windows.Forms.Button
		Me.ListBoxSearch = New System.Windows.Forms.ListBox
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
		Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.CheckBoxChart = New System.Windows.Forms.CheckBox
		Me.RadioButtonTerm180 = New System.Windows.Forms.RadioButton
		Me.RadioButtonTerm90 = New System.Windows.Forms.RadioButton
		Me.RadioButtonTerm30 = New System.Windows.Forms.RadioButton
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.CheckBoxNewsPbus = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPloc = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPsci = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPspo = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPent = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPcint = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsPdom = New System.Windows.Forms.CheckBox
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.CheckBoxNewsToki = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTkyu = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTsik = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTchu = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTkin = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTtok = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsThor = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTsin = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTkan = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTtoh = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsThok = New System.Windows.Forms.CheckBox
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.CheckBoxNewsTind = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTbiz = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTbusall = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTbrf = New System.Windows.Forms.CheckBox
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.CheckBoxNewsTkr = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTcn = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTint = New System.Windows.Forms.CheckBox
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.CheckBoxNewsTpeo = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTsoci = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTpol = New System.Windows.Forms.CheckBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.CheckBoxNewsTsci = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTspo = New System.Windows.Forms.CheckBox
		Me.CheckBoxNewsTent = New System.Windows.Forms.CheckBox
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.SuspendLayout()
		'
		'ButtonCancel
		'
		Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.ButtonCancel.Location = New System.Drawing.Point(690, 451)
		Me.ButtonCancel.Name = "ButtonCancel"
		Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
		Me.ButtonCancel.TabIndex = 68
		Me.ButtonCancel.Text = "Cancel"
		Me.ButtonCancel.UseVisualStyleBackColor = True
		'
		'ButtonOK
		'
		Me.ButtonOK.Location = New System.Drawing.Point(609, 451)
		Me.ButtonOK.Name = "ButtonOK"
		Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
		Me.ButtonOK.TabIndex = 67
		Me.ButtonOK.Text = "OK"
		Me.ButtonOK.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.CheckBoxFinanceName)
		Me.GroupBox1.Controls.Add(Me.CheckBoxTyouseiOneKabueki)
		Me.GroupBox1.Controls.Add(Me.CheckBoxJyunSisanBaiR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxHakkzumi)
		Me.GroupBox1.Controls.Add(Me.CheckBoxSouSisanRiekiR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxHajimeNe)
		Me.GroupBox1.Controls.Add(Me.CheckBoxKabunusiShihonRiekiR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxOneKabuRieki)
		Me.GroupBox1.Controls.Add(Me.CheckBoxKabukaSyuekiR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxTangenKabu)
		Me.GroupBox1.Controls.Add(Me.CheckBoxKaiKehai)
		Me.GroupBox1.Controls.Add(Me.CheckBoxKabunusiSihonHiR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxUriKehai)
		Me.GroupBox1.Controls.Add(Me.CheckBoxOneKabuHaito)
		Me.GroupBox1.Controls.Add(Me.CheckBoxKessan)
		Me.GroupBox1.Controls.Add(Me.CheckBoxJikaSougaku)
		Me.GroupBox1.Controls.Add(Me.CheckBoxOneKabuKabunusi)
		Me.GroupBox1.Controls.Add(Me.CheckBoxYasuNe)
		Me.GroupBox1.Controls.Add(Me.CheckBoxHaitouR)
		Me.GroupBox1.Controls.Add(Me.CheckBoxDekidaka)
		Me.GroupBox1.Controls.Add(Me.CheckBoxTakaNe)
		Me.GroupBox1.Controls.Add(Me.CheckBoxZenOwari)
		Me.GroupBox1.Controls.Add(Me.CheckBoxZenHi)
		Me.GroupBox1.Controls.Add(Me.CheckBoxTorihikiNe)
		Me.GroupBox1.Location = New System.Drawing.Point(12, 294)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(532, 151)
		Me.GroupBox1.TabIndex = 5
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "詳細表示"
		'
		'CheckBoxFinanceName
		'
		Me.CheckBoxFinanceName.AutoSize = True
		Me.CheckBoxFinanceName.Checked = True
		Me.CheckBoxFinanceName.CheckState = System.Windows.Forms.CheckState.Checked
		Me.CheckBoxFinanceName.Enabled = False
		Me.CheckBoxFinanceName.Location = New System.Drawing.Point(15, 18)
		Me.CheckBoxFinanceName.Name = "CheckBoxFinanceName"
		Me.CheckBoxFinanceName.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxFinanceName.TabIndex = 19
		Me.CheckBoxFinanceName.Text = "銘柄"
		Me.CheckBoxFinanceName.UseVisualStyleBackColor = True
		'
		'CheckBoxTyouseiOneKabueki
		'
		Me.CheckBoxTyouseiOneKabueki.AutoSize = True
		Me.CheckBoxTyouseiOneKabueki.Location = New System.Drawing.Point(15, 128)
		Me.CheckBoxTyouseiOneKabueki.Name = "CheckBoxTyouseiOneKabueki"
		Me.CheckBoxTyouseiOneKabueki.Size = New System.Drawing.Size(80, 16)
		Me.CheckBoxTyouseiOneKabueki.TabIndex = 40
		Me.CheckBoxTyouseiOneKabueki.Text = "調整１株益"
		Me.CheckBoxTyouseiOneKabueki.UseVisualStyleBackColor = True
		'
		'CheckBoxJyunSisanBaiR
		'
		Me.CheckBoxJyunSisanBaiR.AutoSize = True
		Me.CheckBoxJyunSisanBaiR.Location = New System.Drawing.Point(15, 106)
		Me.CheckBoxJyunSisanBaiR.Name = "CheckBoxJyunSisanBaiR"
		Me.CheckBoxJyunSisanBaiR.Size = New System.Drawing.Size(84, 16)
		Me.CheckBoxJyunSisanBaiR.TabIndex = 35
		Me.CheckBoxJyunSisanBaiR.Text = "純資産倍率"
		Me.CheckBoxJyunSisanBaiR.UseVisualStyleBackColor = True
		'
		'CheckBoxHakkzumi
		'
		Me.CheckBoxHakkzumi.AutoSize = True
		Me.CheckBoxHakkzumi.Location = New System.Drawing.Point(15, 84)
		Me.CheckBoxHakkzumi.Name = "CheckBoxHakkzumi"
		Me.CheckBoxHakkzumi.Size = New System.Drawing.Size(96, 16)
		Me.CheckBoxHakkzumi.TabIndex = 30
		Me.CheckBoxHakkzumi.Text = "発行済株式数"
		Me.CheckBoxHakkzumi.UseVisualStyleBackColor = True
		'
		'CheckBoxSouSisanRiekiR
		'
		Me.CheckBoxSouSisanRiekiR.AutoSize = True
		Me.CheckBoxSouSisanRiekiR.Location = New System.Drawing.Point(433, 106)
		Me.CheckBoxSouSisanRiekiR.Name = "CheckBoxSouSisanRiekiR"
		Me.CheckBoxSouSisanRiekiR.Size = New System.Drawing.Size(96, 16)
		Me.CheckBoxSouSisanRiekiR.TabIndex = 39
		Me.CheckBoxSouSisanRiekiR.Text = "総資産利益率"
		Me.CheckBoxSouSisanRiekiR.UseVisualStyleBackColor = True
		'
		'CheckBoxHajimeNe
		'
		Me.CheckBoxHajimeNe.AutoSize = True
		Me.CheckBoxHajimeNe.Location = New System.Drawing.Point(15, 62)
		Me.CheckBoxHajimeNe.Name = "CheckBoxHajimeNe"
		Me.CheckBoxHajimeNe.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxHajimeNe.TabIndex = 25
		Me.CheckBoxHajimeNe.Text = "始値"
		Me.CheckBoxHajimeNe.UseVisualStyleBackColor = True
		'
		'CheckBoxKabunusiShihonRiekiR
		'
		Me.CheckBoxKabunusiShihonRiekiR.AutoSize = True
		Me.CheckBoxKabunusiShihonRiekiR.Location = New System.Drawing.Point(319, 106)
		Me.CheckBoxKabunusiShihonRiekiR.Name = "CheckBoxKabunusiShihonRiekiR"
		Me.CheckBoxKabunusiShihonRiekiR.Size = New System.Drawing.Size(108, 16)
		Me.CheckBoxKabunusiShihonRiekiR.TabIndex = 38
		Me.CheckBoxKabunusiShihonRiekiR.Text = "株主資本利益率"
		Me.CheckBoxKabunusiShihonRiekiR.UseVisualStyleBackColor = True
		'
		'CheckBoxOneKabuRieki
		'
		Me.CheckBoxOneKabuRieki.AutoSize = True
		Me.CheckBoxOneKabuRieki.Location = New System.Drawing.Point(433, 84)
		Me.CheckBoxOneKabuRieki.Name = "CheckBoxOneKabuRieki"
		Me.CheckBoxOneKabuRieki.Size = New System.Drawing.Size(68, 16)
		Me.CheckBoxOneKabuRieki.TabIndex = 34
		Me.CheckBoxOneKabuRieki.Text = "１株利益"
		Me.CheckBoxOneKabuRieki.UseVisualStyleBackColor = True
		'
		'CheckBoxKabukaSyuekiR
		'
		Me.CheckBoxKabukaSyuekiR.AutoSize = True
		Me.CheckBoxKabukaSyuekiR.Location = New System.Drawing.Point(319, 84)
		Me.CheckBoxKabukaSyuekiR.Name = "CheckBoxKabukaSyuekiR"
		Me.CheckBoxKabukaSyuekiR.Size = New System.Drawing.Size(84, 16)
		Me.CheckBoxKabukaSyuekiR.TabIndex = 33
		Me.CheckBoxKabukaSyuekiR.Text = "株価収益率"
		Me.CheckBoxKabukaSyuekiR.UseVisualStyleBackColor = True
		'
		'CheckBoxTangenKabu
		'
		Me.CheckBoxTangenKabu.AutoSize = True
		Me.CheckBoxTangenKabu.Location = New System.Drawing.Point(217, 128)
		Me.CheckBoxTangenKabu.Name = "CheckBoxTangenKabu"
		Me.CheckBoxTangenKabu.Size = New System.Drawing.Size(72, 16)
		Me.CheckBoxTangenKabu.TabIndex = 42
		Me.CheckBoxTangenKabu.Text = "単元株数"
		Me.CheckBoxTangenKabu.UseVisualStyleBackColor = True
		'
		'CheckBoxKaiKehai
		'
		Me.CheckBoxKaiKehai.AutoSize = True
		Me.CheckBoxKaiKehai.Location = New System.Drawing.Point(433, 62)
		Me.CheckBoxKaiKehai.Name = "CheckBoxKaiKehai"
		Me.CheckBoxKaiKehai.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxKaiKehai.TabIndex = 29
		Me.CheckBoxKaiKehai.Text = "買気配"
		Me.CheckBoxKaiKehai.UseVisualStyleBackColor = True
		'
		'CheckBoxKabunusiSihonHiR
		'
		Me.CheckBoxKabunusiSihonHiR.AutoSize = True
		Me.CheckBoxKabunusiSihonHiR.Location = New System.Drawing.Point(217, 106)
		Me.CheckBoxKabunusiSihonHiR.Name = "CheckBoxKabunusiSihonHiR"
		Me.CheckBoxKabunusiSihonHiR.Size = New System.Drawing.Size(96, 16)
		Me.CheckBoxKabunusiSihonHiR.TabIndex = 37
		Me.CheckBoxKabunusiSihonHiR.Text = "株主資本比率"
		Me.CheckBoxKabunusiSihonHiR.UseVisualStyleBackColor = True
		'
		'CheckBoxUriKehai
		'
		Me.CheckBoxUriKehai.AutoSize = True
		Me.CheckBoxUriKehai.Location = New System.Drawing.Point(319, 62)
		Me.CheckBoxUriKehai.Name = "CheckBoxUriKehai"
		Me.CheckBoxUriKehai.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxUriKehai.TabIndex = 28
		Me.CheckBoxUriKehai.Text = "売気配"
		Me.CheckBoxUriKehai.UseVisualStyleBackColor = True
		'
		'CheckBoxOneKabuHaito
		'
		Me.CheckBoxOneKabuHaito.AutoSize = True
		Me.CheckBoxOneKabuHaito.Location = New System.Drawing.Point(217, 84)
		Me.CheckBoxOneKabuHaito.Name = "CheckBoxOneKabuHaito"
		Me.CheckBoxOneKabuHaito.Size = New System.Drawing.Size(68, 16)
		Me.CheckBoxOneKabuHaito.TabIndex = 32
		Me.CheckBoxOneKabuHaito.Text = "１株配当"
		Me.CheckBoxOneKabuHaito.UseVisualStyleBackColor = True
		'
		'CheckBoxKessan
		'
		Me.CheckBoxKessan.AutoSize = True
		Me.CheckBoxKessan.Location = New System.Drawing.Point(119, 128)
		Me.CheckBoxKessan.Name = "CheckBoxKessan"
		Me.CheckBoxKessan.Size = New System.Drawing.Size(84, 16)
		Me.CheckBoxKessan.TabIndex = 41
		Me.CheckBoxKessan.Text = "決算年月日"
		Me.CheckBoxKessan.UseVisualStyleBackColor = True
		'
		'CheckBoxJikaSougaku
		'
		Me.CheckBoxJikaSougaku.AutoSize = True
		Me.CheckBoxJikaSougaku.Location = New System.Drawing.Point(433, 40)
		Me.CheckBoxJikaSougaku.Name = "CheckBoxJikaSougaku"
		Me.CheckBoxJikaSougaku.Size = New System.Drawing.Size(72, 16)
		Me.CheckBoxJikaSougaku.TabIndex = 24
		Me.CheckBoxJikaSougaku.Text = "時価総額"
		Me.CheckBoxJikaSougaku.UseVisualStyleBackColor = True
		'
		'CheckBoxOneKabuKabunusi
		'
		Me.CheckBoxOneKabuKabunusi.AutoSize = True
		Me.CheckBoxOneKabuKabunusi.Location = New System.Drawing.Point(119, 106)
		Me.CheckBoxOneKabuKabunusi.Name = "CheckBoxOneKabuKabunusi"
		Me.CheckBoxOneKabuKabunusi.Size = New System.Drawing.Size(92, 16)
		Me.CheckBoxOneKabuKabunusi.TabIndex = 36
		Me.CheckBoxOneKabuKabunusi.Text = "１株株主資本"
		Me.CheckBoxOneKabuKabunusi.UseVisualStyleBackColor = True
		'
		'CheckBoxYasuNe
		'
		Me.CheckBoxYasuNe.AutoSize = True
		Me.CheckBoxYasuNe.Location = New System.Drawing.Point(217, 62)
		Me.CheckBoxYasuNe.Name = "CheckBoxYasuNe"
		Me.CheckBoxYasuNe.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxYasuNe.TabIndex = 27
		Me.CheckBoxYasuNe.Text = "安値"
		Me.CheckBoxYasuNe.UseVisualStyleBackColor = True
		'
		'CheckBoxHaitouR
		'
		Me.CheckBoxHaitouR.AutoSize = True
		Me.CheckBoxHaitouR.Location = New System.Drawing.Point(119, 84)
		Me.CheckBoxHaitouR.Name = "CheckBoxHaitouR"
		Me.CheckBoxHaitouR.Size = New System.Drawing.Size(80, 16)
		Me.CheckBoxHaitouR.TabIndex = 31
		Me.CheckBoxHaitouR.Text = "配当利回り"
		Me.CheckBoxHaitouR.UseVisualStyleBackColor = True
		'
		'CheckBoxDekidaka
		'
		Me.CheckBoxDekidaka.AutoSize = True
		Me.CheckBoxDekidaka.Location = New System.Drawing.Point(319, 40)
		Me.CheckBoxDekidaka.Name = "CheckBoxDekidaka"
		Me.CheckBoxDekidaka.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxDekidaka.TabIndex = 23
		Me.CheckBoxDekidaka.Text = "出来高"
		Me.CheckBoxDekidaka.UseVisualStyleBackColor = True
		'
		'CheckBoxTakaNe
		'
		Me.CheckBoxTakaNe.AutoSize = True
		Me.CheckBoxTakaNe.Location = New System.Drawing.Point(119, 62)
		Me.CheckBoxTakaNe.Name = "CheckBoxTakaNe"
		Me.CheckBoxTakaNe.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxTakaNe.TabIndex = 26
		Me.CheckBoxTakaNe.Text = "高値"
		Me.CheckBoxTakaNe.UseVisualStyleBackColor = True
		'
		'CheckBoxZenOwari
		'
		Me.CheckBoxZenOwari.AutoSize = True
		Me.CheckBoxZenOwari.Location = New System.Drawing.Point(217, 40)
		Me.CheckBoxZenOwari.Name = "CheckBoxZenOwari"
		Me.CheckBoxZenOwari.Size = New System.Drawing.Size(72, 16)
		Me.CheckBoxZenOwari.TabIndex = 22
		Me.CheckBoxZenOwari.Text = "前日終値"
		Me.CheckBoxZenOwari.UseVisualStyleBackColor = True
		'
		'CheckBoxZenHi
		'
		Me.CheckBoxZenHi.AutoSize = True
		Me.CheckBoxZenHi.Location = New System.Drawing.Point(119, 40)
		Me.CheckBoxZenHi.Name = "CheckBoxZenHi"
		Me.CheckBoxZenHi.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxZenHi.TabIndex = 21
		Me.CheckBoxZenHi.Text = "前日比"
		Me.CheckBoxZenHi.UseVisualStyleBackColor = True
		'
		'CheckBoxTorihikiNe
		'
		Me.CheckBoxTorihikiNe.AutoSize = True
		Me.CheckBoxTorihikiNe.Location = New System.Drawing.Point(15, 40)
		Me.CheckBoxTorihikiNe.Name = "CheckBoxTorihikiNe"
		Me.CheckBoxTorihikiNe.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxTorihikiNe.TabIndex = 20
		Me.CheckBoxTorihikiNe.Text = "取引値"
		Me.CheckBoxTorihikiNe.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.Label5)
		Me.GroupBox2.Controls.Add(Me.ListBoxSelect1)
		Me.GroupBox2.Controls.Add(Me.ButtonUnSelect1)
		Me.GroupBox2.Controls.Add(Me.ButtonSelect1)
		Me.GroupBox2.Controls.Add(Me.TextBoxSearch)
		Me.GroupBox2.Controls.Add(Me.ButtonSearch)
		Me.GroupBox2.Controls.Add(Me.ListBoxSearch)
		Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(403, 223)
		Me.GroupBox2.TabIndex = 1
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "表示銘柄"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(17, 18)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(78, 12)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "コード又は銘柄"
		'
		'ListBoxSelect1
		'
		Me.ListBoxSelect1.FormattingEnabled = True
		Me.ListBoxSelect1.ItemHeight = 12
		Me.ListBoxSelect1.Location = New System.Drawing.Point(222, 58)
		Me.ListBoxSelect1.Name = "ListBoxSelect1"
		Me.ListBoxSelect1.Size = New System.Drawing.Size(165, 148)
		Me.ListBoxSelect1.TabIndex = 5
		'
		'ButtonUnSelect1
		'
		Me.ButtonUnSelect1.Location = New System.Drawing.Point(190, 125)
		Me.ButtonUnSelect1.Name = "ButtonUnSelect1"
		Me.ButtonUnSelect1.Size = New System.Drawing.Size(26, 23)
		Me.ButtonUnSelect1.TabIndex = 4
		Me.ButtonUnSelect1.Text = "←"
		Me.ButtonUnSelect1.UseVisualStyleBackColor = True
		'
		'ButtonSelect1
		'
		Me.ButtonSelect1.Location = New System.Drawing.Point(190, 94)
		Me.ButtonSelect1.Name = "ButtonSelect1"
		Me.ButtonSelect1.Size = New System.Drawing.Size(26, 23)
		Me.ButtonSelect1.TabIndex = 3
		Me.ButtonSelect1.Text = "→"
		Me.ButtonSelect1.UseVisualStyleBackColor = True
		'
		'TextBoxSearch
		'
		Me.TextBoxSearch.Location = New System.Drawing.Point(19, 33)
		Me.TextBoxSearch.Name = "TextBoxSearch"
		Me.TextBoxSearch.Size = New System.Drawing.Size(122, 19)
		Me.TextBoxSearch.TabIndex = 0
		'
		'ButtonSearch
		'
		Me.ButtonSearch.Location = New System.Drawing.Point(147, 31)
		Me.ButtonSearch.Name = "ButtonSearch"
		Me.ButtonSearch.Size = New System.Drawing.Size(37, 23)
		Me.ButtonSearch.TabIndex = 1
		Me.ButtonSearch.Text = "検索"
		Me.ButtonSearch.UseVisualStyleBackColor = True
		'
		'ListBoxSearch
		'
		Me.ListBoxSearch.FormattingEnabled = True
		Me.ListBoxSearch.ItemHeight = 12
		Me.ListBoxSearch.Location = New System.Drawing.Point(19, 58)
		Me.ListBoxSearch.Name = "ListBoxSearch"
		Me.ListBoxSearch.Size = New System.Drawing.Size(165, 148)
		Me.ListBoxSearch.TabIndex = 2
		'
		'GroupBox3
		'
		Me.GroupBox3.Controls.Add(Me.Label3)
		Me.GroupBox3.Controls.Add(Me.Label2)
		Me.GroupBox3.Controls.Add(Me.Label1)
		Me.GroupBox3.Controls.Add(Me.NumericUpDown2)
		Me.GroupBox3.Controls.Add(Me.NumericUpDown1)
		Me.GroupBox3.Location = New System.Drawing.Point(12, 241)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(252, 47)
		Me.GroupBox3.TabIndex = 3
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "スピード"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(121, 23)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(17, 12)
		Me.Label3.TabIndex = 10
		Me.Label3.Text = "秒"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(13, 23)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(60, 12)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "写真・グラフ"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(152, 23)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(51, 12)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "スクロール"
		'
		'NumericUpDown2
		'
		Me.NumericUpDown2.Location = New System.Drawing.Point(206, 21)
		Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDown2.Name = "NumericUpDown2"
		Me.NumericUpDown2.Size = New System.Drawing.Size(40, 19)
		Me.NumericUpDown2.TabIndex = 14
		Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'NumericUpDown1
		'
		Me.NumericUpDown1.Location = New System.Drawing.Point(79, 21)
		Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.NumericUpDown1.Name = "NumericUpDown1"
		Me.NumericUpDown1.Size = New System.Drawing.Size(40, 19)
		Me.NumericUpDown1.TabIndex = 13
		Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'GroupBox4
		'
		Me.GroupBox4.Controls.Add(Me.CheckBoxChart)
		Me.GroupBox4.Controls.Add(Me.RadioButtonTerm180)
		Me.GroupBox4.Controls.Add(Me.RadioButtonTerm90)
		Me.GroupBox4.Controls.Add(Me.RadioButtonTerm30)
		Me.GroupBox4.Location = New System.Drawing.Point(270, 241)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(274, 47)
		Me.GroupBox4.TabIndex = 4
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "グラフ期間"
		'
		'CheckBoxChart
		'
		Me.CheckBoxChart.AutoSize = True
		Me.CheckBoxChart.Location = New System.Drawing.Point(14, 22)
		Me.CheckBoxChart.Name = "CheckBoxChart"
		Me.CheckBoxChart.Size = New System.Drawing.Size(73, 16)
		Me.CheckBoxChart.TabIndex = 15
		Me.CheckBoxChart.Text = "グラフ表示"
		Me.CheckBoxChart.UseVisualStyleBackColor = True
		'
		'RadioButtonTerm180
		'
		Me.RadioButtonTerm180.AutoSize = True
		Me.RadioButtonTerm180.Location = New System.Drawing.Point(205, 21)
		Me.RadioButtonTerm180.Name = "RadioButtonTerm180"
		Me.RadioButtonTerm180.Size = New System.Drawing.Size(53, 16)
		Me.RadioButtonTerm180.TabIndex = 18
		Me.RadioButtonTerm180.TabStop = True
		Me.RadioButtonTerm180.Text = "180日"
		Me.RadioButtonTerm180.UseVisualStyleBackColor = True
		'
		'RadioButtonTerm90
		'
		Me.RadioButtonTerm90.AutoSize = True
		Me.RadioButtonTerm90.Location = New System.Drawing.Point(152, 21)
		Me.RadioButtonTerm90.Name = "RadioButtonTerm90"
		Me.RadioButtonTerm90.Size = New System.Drawing.Size(47, 16)
		Me.RadioButtonTerm90.TabIndex = 17
		Me.RadioButtonTerm90.TabStop = True
		Me.RadioButtonTerm90.Text = "90日"
		Me.RadioButtonTerm90.UseVisualStyleBackColor = True
		'
		'RadioButtonTerm30
		'
		Me.RadioButtonTerm30.AutoSize = True
		Me.RadioButtonTerm30.Location = New System.Drawing.Point(93, 21)
		Me.RadioButtonTerm30.Name = "RadioButtonTerm30"
		Me.RadioButtonTerm30.Size = New System.Drawing.Size(47, 16)
		Me.RadioButtonTerm30.TabIndex = 16
		Me.RadioButtonTerm30.TabStop = True
		Me.RadioButtonTerm30.Text = "30日"
		Me.RadioButtonTerm30.UseVisualStyleBackColor = True
		'
		'GroupBox5
		'
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPbus)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPloc)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPsci)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPspo)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPent)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPcint)
		Me.GroupBox5.Controls.Add(Me.CheckBoxNewsPdom)
		Me.GroupBox5.Location = New System.Drawing.Point(421, 12)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(123, 223)
		Me.GroupBox5.TabIndex = 2
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "写真ニュース"
		'
		'CheckBoxNewsPbus
		'
		Me.CheckBoxNewsPbus.AutoSize = True
		Me.CheckBoxNewsPbus.Location = New System.Drawing.Point(14, 83)
		Me.CheckBoxNewsPbus.Name = "CheckBoxNewsPbus"
		Me.CheckBoxNewsPbus.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsPbus.TabIndex = 8
		Me.CheckBoxNewsPbus.Text = "経済"
		Me.CheckBoxNewsPbus.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPloc
		'
		Me.CheckBoxNewsPloc.AutoSize = True
		Me.CheckBoxNewsPloc.Location = New System.Drawing.Point(14, 187)
		Me.CheckBoxNewsPloc.Name = "CheckBoxNewsPloc"
		Me.CheckBoxNewsPloc.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsPloc.TabIndex = 12
		Me.CheckBoxNewsPloc.Text = "地域"
		Me.CheckBoxNewsPloc.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPsci
		'
		Me.CheckBoxNewsPsci.AutoSize = True
		Me.CheckBoxNewsPsci.Location = New System.Drawing.Point(14, 161)
		Me.CheckBoxNewsPsci.Name = "CheckBoxNewsPsci"
		Me.CheckBoxNewsPsci.Size = New System.Drawing.Size(76, 16)
		Me.CheckBoxNewsPsci.TabIndex = 11
		Me.CheckBoxNewsPsci.Text = "コンピュータ"
		Me.CheckBoxNewsPsci.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPspo
		'
		Me.CheckBoxNewsPspo.AutoSize = True
		Me.CheckBoxNewsPspo.Location = New System.Drawing.Point(14, 135)
		Me.CheckBoxNewsPspo.Name = "CheckBoxNewsPspo"
		Me.CheckBoxNewsPspo.Size = New System.Drawing.Size(62, 16)
		Me.CheckBoxNewsPspo.TabIndex = 10
		Me.CheckBoxNewsPspo.Text = "スポーツ"
		Me.CheckBoxNewsPspo.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPent
		'
		Me.CheckBoxNewsPent.AutoSize = True
		Me.CheckBoxNewsPent.Location = New System.Drawing.Point(14, 109)
		Me.CheckBoxNewsPent.Name = "CheckBoxNewsPent"
		Me.CheckBoxNewsPent.Size = New System.Drawing.Size(103, 16)
		Me.CheckBoxNewsPent.TabIndex = 9
		Me.CheckBoxNewsPent.Text = "エンターテイメント"
		Me.CheckBoxNewsPent.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPcint
		'
		Me.CheckBoxNewsPcint.AutoSize = True
		Me.CheckBoxNewsPcint.Location = New System.Drawing.Point(14, 57)
		Me.CheckBoxNewsPcint.Name = "CheckBoxNewsPcint"
		Me.CheckBoxNewsPcint.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsPcint.TabIndex = 7
		Me.CheckBoxNewsPcint.Text = "海外"
		Me.CheckBoxNewsPcint.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsPdom
		'
		Me.CheckBoxNewsPdom.AutoSize = True
		Me.CheckBoxNewsPdom.Location = New System.Drawing.Point(14, 31)
		Me.CheckBoxNewsPdom.Name = "CheckBoxNewsPdom"
		Me.CheckBoxNewsPdom.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsPdom.TabIndex = 6
		Me.CheckBoxNewsPdom.Text = "国内"
		Me.CheckBoxNewsPdom.UseVisualStyleBackColor = True
		'
		'GroupBox6
		'
		Me.GroupBox6.Controls.Add(Me.GroupBox10)
		Me.GroupBox6.Controls.Add(Me.GroupBox9)
		Me.GroupBox6.Controls.Add(Me.GroupBox8)
		Me.GroupBox6.Controls.Add(Me.GroupBox7)
		Me.GroupBox6.Controls.Add(Me.Label11)
		Me.GroupBox6.Controls.Add(Me.Label10)
		Me.GroupBox6.Controls.Add(Me.CheckBoxNewsTsci)
		Me.GroupBox6.Controls.Add(Me.CheckBoxNewsTspo)
		Me.GroupBox6.Controls.Add(Me.CheckBoxNewsTent)
		Me.GroupBox6.Location = New System.Drawing.Point(550, 12)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(215, 433)
		Me.GroupBox6.TabIndex = 6
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "テキストニュース"
		'
		'GroupBox10
		'
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsToki)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTkyu)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTsik)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTchu)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTkin)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTtok)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsThor)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTsin)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTkan)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsTtoh)
		Me.GroupBox10.Controls.Add(Me.CheckBoxNewsThok)
		Me.GroupBox10.Location = New System.Drawing.Point(6, 303)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(203, 115)
		Me.GroupBox10.TabIndex = 7
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "地域"
		'
		'CheckBoxNewsToki
		'
		Me.CheckBoxNewsToki.AutoSize = True
		Me.CheckBoxNewsToki.Location = New System.Drawing.Point(84, 84)
		Me.CheckBoxNewsToki.Name = "CheckBoxNewsToki"
		Me.CheckBoxNewsToki.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsToki.TabIndex = 66
		Me.CheckBoxNewsToki.Text = "沖縄"
		Me.CheckBoxNewsToki.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTkyu
		'
		Me.CheckBoxNewsTkyu.AutoSize = True
		Me.CheckBoxNewsTkyu.Location = New System.Drawing.Point(6, 84)
		Me.CheckBoxNewsTkyu.Name = "CheckBoxNewsTkyu"
		Me.CheckBoxNewsTkyu.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTkyu.TabIndex = 65
		Me.CheckBoxNewsTkyu.Text = "九州"
		Me.CheckBoxNewsTkyu.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTsik
		'
		Me.CheckBoxNewsTsik.AutoSize = True
		Me.CheckBoxNewsTsik.Location = New System.Drawing.Point(153, 62)
		Me.CheckBoxNewsTsik.Name = "CheckBoxNewsTsik"
		Me.CheckBoxNewsTsik.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTsik.TabIndex = 64
		Me.CheckBoxNewsTsik.Text = "四国"
		Me.CheckBoxNewsTsik.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTchu
		'
		Me.CheckBoxNewsTchu.AutoSize = True
		Me.CheckBoxNewsTchu.Location = New System.Drawing.Point(84, 62)
		Me.CheckBoxNewsTchu.Name = "CheckBoxNewsTchu"
		Me.CheckBoxNewsTchu.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTchu.TabIndex = 63
		Me.CheckBoxNewsTchu.Text = "中国"
		Me.CheckBoxNewsTchu.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTkin
		'
		Me.CheckBoxNewsTkin.AutoSize = True
		Me.CheckBoxNewsTkin.Location = New System.Drawing.Point(6, 62)
		Me.CheckBoxNewsTkin.Name = "CheckBoxNewsTkin"
		Me.CheckBoxNewsTkin.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTkin.TabIndex = 62
		Me.CheckBoxNewsTkin.Text = "近畿"
		Me.CheckBoxNewsTkin.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTtok
		'
		Me.CheckBoxNewsTtok.AutoSize = True
		Me.CheckBoxNewsTtok.Location = New System.Drawing.Point(153, 40)
		Me.CheckBoxNewsTtok.Name = "CheckBoxNewsTtok"
		Me.CheckBoxNewsTtok.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTtok.TabIndex = 61
		Me.CheckBoxNewsTtok.Text = "東海"
		Me.CheckBoxNewsTtok.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsThor
		'
		Me.CheckBoxNewsThor.AutoSize = True
		Me.CheckBoxNewsThor.Location = New System.Drawing.Point(84, 40)
		Me.CheckBoxNewsThor.Name = "CheckBoxNewsThor"
		Me.CheckBoxNewsThor.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsThor.TabIndex = 60
		Me.CheckBoxNewsThor.Text = "北陸"
		Me.CheckBoxNewsThor.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTsin
		'
		Me.CheckBoxNewsTsin.AutoSize = True
		Me.CheckBoxNewsTsin.Location = New System.Drawing.Point(6, 40)
		Me.CheckBoxNewsTsin.Name = "CheckBoxNewsTsin"
		Me.CheckBoxNewsTsin.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTsin.TabIndex = 59
		Me.CheckBoxNewsTsin.Text = "信越"
		Me.CheckBoxNewsTsin.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTkan
		'
		Me.CheckBoxNewsTkan.AutoSize = True
		Me.CheckBoxNewsTkan.Location = New System.Drawing.Point(153, 18)
		Me.CheckBoxNewsTkan.Name = "CheckBoxNewsTkan"
		Me.CheckBoxNewsTkan.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTkan.TabIndex = 58
		Me.CheckBoxNewsTkan.Text = "関東"
		Me.CheckBoxNewsTkan.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTtoh
		'
		Me.CheckBoxNewsTtoh.AutoSize = True
		Me.CheckBoxNewsTtoh.Location = New System.Drawing.Point(84, 18)
		Me.CheckBoxNewsTtoh.Name = "CheckBoxNewsTtoh"
		Me.CheckBoxNewsTtoh.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTtoh.TabIndex = 57
		Me.CheckBoxNewsTtoh.Text = "東北"
		Me.CheckBoxNewsTtoh.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsThok
		'
		Me.CheckBoxNewsThok.AutoSize = True
		Me.CheckBoxNewsThok.Location = New System.Drawing.Point(6, 18)
		Me.CheckBoxNewsThok.Name = "CheckBoxNewsThok"
		Me.CheckBoxNewsThok.Size = New System.Drawing.Size(60, 16)
		Me.CheckBoxNewsThok.TabIndex = 56
		Me.CheckBoxNewsThok.Text = "北海道"
		Me.CheckBoxNewsThok.UseVisualStyleBackColor = True
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.CheckBoxNewsTind)
		Me.GroupBox9.Controls.Add(Me.CheckBoxNewsTbiz)
		Me.GroupBox9.Controls.Add(Me.CheckBoxNewsTbusall)
		Me.GroupBox9.Controls.Add(Me.CheckBoxNewsTbrf)
		Me.GroupBox9.Location = New System.Drawing.Point(6, 139)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(203, 64)
		Me.GroupBox9.TabIndex = 3
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "経済"
		'
		'CheckBoxNewsTind
		'
		Me.CheckBoxNewsTind.AutoSize = True
		Me.CheckBoxNewsTind.Location = New System.Drawing.Point(153, 40)
		Me.CheckBoxNewsTind.Name = "CheckBoxNewsTind"
		Me.CheckBoxNewsTind.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTind.TabIndex = 52
		Me.CheckBoxNewsTind.Text = "産業"
		Me.CheckBoxNewsTind.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTbiz
		'
		Me.CheckBoxNewsTbiz.AutoSize = True
		Me.CheckBoxNewsTbiz.Location = New System.Drawing.Point(84, 40)
		Me.CheckBoxNewsTbiz.Name = "CheckBoxNewsTbiz"
		Me.CheckBoxNewsTbiz.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTbiz.TabIndex = 51
		Me.CheckBoxNewsTbiz.Text = "株式"
		Me.CheckBoxNewsTbiz.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTbusall
		'
		Me.CheckBoxNewsTbusall.AutoSize = True
		Me.CheckBoxNewsTbusall.Location = New System.Drawing.Point(6, 18)
		Me.CheckBoxNewsTbusall.Name = "CheckBoxNewsTbusall"
		Me.CheckBoxNewsTbusall.Size = New System.Drawing.Size(72, 16)
		Me.CheckBoxNewsTbusall.TabIndex = 49
		Me.CheckBoxNewsTbusall.Text = "経済総合"
		Me.CheckBoxNewsTbusall.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTbrf
		'
		Me.CheckBoxNewsTbrf.AutoSize = True
		Me.CheckBoxNewsTbrf.Location = New System.Drawing.Point(6, 40)
		Me.CheckBoxNewsTbrf.Name = "CheckBoxNewsTbrf"
		Me.CheckBoxNewsTbrf.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTbrf.TabIndex = 50
		Me.CheckBoxNewsTbrf.Text = "市場"
		Me.CheckBoxNewsTbrf.UseVisualStyleBackColor = True
		'
		'GroupBox8
		'
		Me.GroupBox8.Controls.Add(Me.CheckBoxNewsTkr)
		Me.GroupBox8.Controls.Add(Me.CheckBoxNewsTcn)
		Me.GroupBox8.Controls.Add(Me.CheckBoxNewsTint)
		Me.GroupBox8.Location = New System.Drawing.Point(6, 82)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(203, 44)
		Me.GroupBox8.TabIndex = 2
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "海外"
		'
		'CheckBoxNewsTkr
		'
		Me.CheckBoxNewsTkr.AutoSize = True
		Me.CheckBoxNewsTkr.Location = New System.Drawing.Point(153, 18)
		Me.CheckBoxNewsTkr.Name = "CheckBoxNewsTkr"
		Me.CheckBoxNewsTkr.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTkr.TabIndex = 48
		Me.CheckBoxNewsTkr.Text = "韓国"
		Me.CheckBoxNewsTkr.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTcn
		'
		Me.CheckBoxNewsTcn.AutoSize = True
		Me.CheckBoxNewsTcn.Location = New System.Drawing.Point(84, 18)
		Me.CheckBoxNewsTcn.Name = "CheckBoxNewsTcn"
		Me.CheckBoxNewsTcn.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTcn.TabIndex = 47
		Me.CheckBoxNewsTcn.Text = "中国"
		Me.CheckBoxNewsTcn.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTint
		'
		Me.CheckBoxNewsTint.AutoSize = True
		Me.CheckBoxNewsTint.Location = New System.Drawing.Point(6, 18)
		Me.CheckBoxNewsTint.Name = "CheckBoxNewsTint"
		Me.CheckBoxNewsTint.Size = New System.Drawing.Size(72, 16)
		Me.CheckBoxNewsTint.TabIndex = 46
		Me.CheckBoxNewsTint.Text = "海外総合"
		Me.CheckBoxNewsTint.UseVisualStyleBackColor = True
		'
		'GroupBox7
		'
		Me.GroupBox7.Controls.Add(Me.CheckBoxNewsTpeo)
		Me.GroupBox7.Controls.Add(Me.CheckBoxNewsTsoci)
		Me.GroupBox7.Controls.Add(Me.CheckBoxNewsTpol)
		Me.GroupBox7.Location = New System.Drawing.Point(6, 18)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(203, 51)
		Me.GroupBox7.TabIndex = 1
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "国内"
		'
		'CheckBoxNewsTpeo
		'
		Me.CheckBoxNewsTpeo.AutoSize = True
		Me.CheckBoxNewsTpeo.Location = New System.Drawing.Point(153, 22)
		Me.CheckBoxNewsTpeo.Name = "CheckBoxNewsTpeo"
		Me.CheckBoxNewsTpeo.Size = New System.Drawing.Size(36, 16)
		Me.CheckBoxNewsTpeo.TabIndex = 45
		Me.CheckBoxNewsTpeo.Text = "人"
		Me.CheckBoxNewsTpeo.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTsoci
		'
		Me.CheckBoxNewsTsoci.AutoSize = True
		Me.CheckBoxNewsTsoci.Location = New System.Drawing.Point(84, 22)
		Me.CheckBoxNewsTsoci.Name = "CheckBoxNewsTsoci"
		Me.CheckBoxNewsTsoci.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTsoci.TabIndex = 44
		Me.CheckBoxNewsTsoci.Text = "社会"
		Me.CheckBoxNewsTsoci.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTpol
		'
		Me.CheckBoxNewsTpol.AutoSize = True
		Me.CheckBoxNewsTpol.Location = New System.Drawing.Point(6, 22)
		Me.CheckBoxNewsTpol.Name = "CheckBoxNewsTpol"
		Me.CheckBoxNewsTpol.Size = New System.Drawing.Size(48, 16)
		Me.CheckBoxNewsTpol.TabIndex = 43
		Me.CheckBoxNewsTpol.Text = "政治"
		Me.CheckBoxNewsTpol.UseVisualStyleBackColor = True
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(11, 189)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(0, 12)
		Me.Label11.TabIndex = 1
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(11, 89)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(0, 12)
		Me.Label10.TabIndex = 1
		'
		'CheckBoxNewsTsci
		'
		Me.CheckBoxNewsTsci.AutoSize = True
		Me.CheckBoxNewsTsci.Location = New System.Drawing.Point(12, 274)
		Me.CheckBoxNewsTsci.Name = "CheckBoxNewsTsci"
		Me.CheckBoxNewsTsci.Size = New System.Drawing.Size(76, 16)
		Me.CheckBoxNewsTsci.TabIndex = 6
		Me.CheckBoxNewsTsci.Text = "コンピュータ"
		Me.CheckBoxNewsTsci.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTspo
		'
		Me.CheckBoxNewsTspo.AutoSize = True
		Me.CheckBoxNewsTspo.Location = New System.Drawing.Point(12, 245)
		Me.CheckBoxNewsTspo.Name = "CheckBoxNewsTspo"
		Me.CheckBoxNewsTspo.Size = New System.Drawing.Size(62, 16)
		Me.CheckBoxNewsTspo.TabIndex = 5
		Me.CheckBoxNewsTspo.Text = "スポーツ"
		Me.CheckBoxNewsTspo.UseVisualStyleBackColor = True
		'
		'CheckBoxNewsTent
		'
		Me.CheckBoxNewsTent.AutoSize = True
		Me.CheckBoxNewsTent.Location = New System.Drawing.Point(12, 216)
		Me.CheckBoxNewsTent.Name = "CheckBoxNewsTent"
		Me.CheckBoxNewsTent.Size = New System.Drawing.Size(103, 16)
		Me.CheckBoxNewsTent.TabIndex = 4
		Me.CheckBoxNewsTent.Text = "エンターテイメント"
		Me.CheckBoxNewsTent.UseVisualStyleBackColor = True
		'
		'FormConfig
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.ButtonCancel
		Me.ClientSize = New System.Drawing.Size(780, 483)
		Me.Controls.Add(Me.GroupBox6)
		Me.Controls.Add(Me.GroupBox5)
		Me.Controls.Add(Me.GroupBox3)
		Me.Controls.Add(Me.GroupBox4)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.ButtonOK)
		Me.Controls.Add(Me.ButtonCancel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormConfig"
		Me.ShowIcon = False
		Me.Text = "Yahoombergの設定"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		Me.GroupBox6.PerformLayout()
		Me.GroupBox10.ResumeLayout(False)
		Me.GroupBox10.PerformLayout()
		Me.GroupBox9.ResumeLayout(False)
		Me.GroupBox9.PerformLayout()
		Me.GroupBox8.ResumeLayout(False)
		Me.GroupBox8.PerformLayout()
		Me.GroupBox7.ResumeLayout(False)
		Me.GroupBox7.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ButtonCancel As System.Windows.Forms.Button
	Friend WithEvents ButtonOK As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBoxFinanceName As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxTyouseiOneKabueki As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxJyunSisanBaiR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxHakkzumi As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxSouSisanRiekiR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxHajimeNe As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxKabunusiShihonRiekiR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxOneKabuRieki As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxKabukaSyuekiR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxTangenKabu As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxKaiKehai As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxKabunusiSihonHiR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxUriKehai As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxOneKabuHaito As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxKessan As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxJikaSougaku As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxOneKabuKabunusi As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxYasuNe As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxHaitouR As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxDekidaka As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxTakaNe As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxZenOwari As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxZenHi As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxTorihikiNe As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Friend WithEvents ListBoxSelect1 As System.Windows.Forms.ListBox
	Friend WithEvents ButtonUnSelect1 As System.Windows.Forms.Button
	Friend WithEvents ButtonSelect1 As System.Windows.Forms.Button
	Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
	Friend WithEvents ButtonSearch As System.Windows.Forms.Button
	Friend WithEvents ListBoxSearch As System.Windows.Forms.ListBox
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
	Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
	Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
	Friend WithEvents RadioButtonTerm180 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButtonTerm90 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButtonTerm30 As System.Windows.Forms.RadioButton
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBoxNewsPbus As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPloc As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPsci As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPspo As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPent As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPcint As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsPdom As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents CheckBoxNewsTsci As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTspo As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTent As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBoxNewsTpeo As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTsoci As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTpol As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBoxNewsTind As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTbiz As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTbrf As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTkr As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTcn As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTint As System.Windows.Forms.CheckBox
	Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
	Friend WithEvents CheckBoxNewsToki As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTkyu As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTsik As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTchu As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTkin As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTtok As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsThor As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTsin As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTkan As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTtoh As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsThok As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxNewsTbusall As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxChart As System.Windows.Forms.CheckBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
